''' <summary>
''' Shows one day's date and price in two labels, tinted by price type, and turns the control's
''' background red while it has focus. RefreshText stores the day's values, fills and colours the
''' labels, enables the control and then calls RefreshSuit. ClearItem blanks the labels, paints them
''' cyan and disables the control. The focus handlers keep m_blnIsFocused current and repaint
''' through RefreshSuit, which uses Label1's colour as the unfocused background. Clicks,
''' double-clicks and mouse-downs on either label are re-raised as this control's own events, with
''' Me as the sender.
''' </summary>
Public Class RateItem

    ' 定义事件
    Public Event MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' The X and Y values are relative to whichever label was pressed, not to the whole control.
    ''' </summary>
    Public Event MyMouseDown(ByVal sender As Object, ByVal p_X As Integer, ByVal p_Y As Integer)
    Public Event MyDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    '变量
    Private m_blnIsFocused As Boolean = False

    '公共变量
    Public m_intItemID As Integer = 0
    Public m_datDate As Date
    Public m_fltPrice As Double
    Public m_intWeekDay As Integer
    ''' <summary>
    ''' RefreshText uses this value to choose colours: 1 gives dark sea green, 2 gives lime green,
    ''' and any other value gives deep sky blue.
    ''' </summary>
    Public m_intPriceType As Integer

    Private Sub RateItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        m_blnIsFocused = True
        RefreshSuit()

    End Sub

    Private Sub RateItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

        m_blnIsFocused = False
        RefreshSuit()

    End Sub

    Public Sub ClearItem()
        On Error GoTo L0

        ' The string is implicitly converted to a Date, so an empty cell still holds a real date
        ' value.
        m_datDate = "1900-01-01"
        m_fltPrice = 0
        m_intWeekDay = 0
        m_intPriceType = 0

        Me.Label1.Text = ""
        Me.Label2.Text = ""

        ' The labels are painted too, because RefreshSuit copies Label1's colour as the unfocused
        ' background.
        Me.Label1.BackColor = Color.Cyan
        Me.Label2.BackColor = Color.Cyan
        Me.BackColor = Color.Cyan

        Me.Enabled = False

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Public Sub RefreshText(ByVal p_datDay As Date, _
                           ByVal p_fltPrice As Double, _
                           ByVal p_intWeekDay As Integer, _
                           Optional ByVal p_intPriceType As Integer = 0)

        On Error GoTo L0

        m_datDate = p_datDay
        m_fltPrice = p_fltPrice
        m_intWeekDay = p_intWeekDay
        m_intPriceType = p_intPriceType

        ' For example, the first of March shows GetMonthString(3), while the second of March shows
        ' "2".
        If p_datDay.Day = 1 Then
            Me.Label1.Text = GetMonthString(p_datDay.Month)
        Else
            Me.Label1.Text = Trim(p_datDay.Day.ToString)
        End If

        Me.Label2.Text = Trim(m_fltPrice.ToString)

        If m_intPriceType = 1 Then
            Me.Label1.BackColor = Color.DarkSeaGreen
            Me.Label2.BackColor = Color.DarkSeaGreen
            ' This colours the control directly; the RefreshSuit call below restores the red
            ' if it is focused.
            Me.BackColor = Color.DarkSeaGreen

        ElseIf m_intPriceType = 2 Then
            Me.Label1.BackColor = Color.LimeGreen
            Me.Label2.BackColor = Color.LimeGreen
            Me.BackColor = Color.LimeGreen

        Else
            Me.Label1.BackColor = Color.DeepSkyBlue
            Me.Label2.BackColor = Color.DeepSkyBlue
            Me.BackColor = Color.DeepSkyBlue

        End If

        Me.Enabled = True
        RefreshSuit()

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Function GetMonthString(ByVal p_intMonth As Integer) As String
        On Error GoTo L0

        Dim strResult As String = ""

        Select Case p_intMonth
            Case 1 : Return "一月"
            Case 2 : Return "二月"
            Case 3 : Return "三月"
            Case 4 : Return "四月"
            Case 5 : Return "五月"
            Case 6 : Return "六月"
            Case 7 : Return "七月"
            Case 8 : Return "八月"
            Case 9 : Return "九月"
            Case 10 : Return "十月"
            Case 11 : Return "十一"
            Case 12 : Return "十二"
        End Select

        ' Any month outside 1 to 12 gives an empty string.
        Return strResult
L0:
        Err.Clear()

        Return strResult

    End Function

    Public Sub RefreshSuit()
        On Error GoTo L0

        If m_blnIsFocused Then
            Me.BackColor = Color.Red
        Else
            ' Whichever colour RefreshText or ClearItem last gave Label1 becomes the control's
            ' background.
            Me.BackColor = Me.Label1.BackColor
        End If

        Exit Sub
L0:
        Err.Clear()

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click, Label2.Click

        RaiseEvent MyClick(Me, e)

    End Sub

    Private Sub Label1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.DoubleClick, Label2.DoubleClick

        RaiseEvent MyDoubleClick(Me, e)

    End Sub

    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown, Label2.MouseDown
        On Error GoTo L0

        ' The event is raised before focus is taken, so handlers still see the previous focus
        ' state.
        RaiseEvent MyMouseDown(Me, e.X, e.Y)

        ' Me.Focus raises GotFocus, which sets the flag and paints the control red.
        If m_blnIsFocused = False Then Me.Focus()

        Exit Sub
L0:
        Err.Clear()

    End Sub

End Class
