''' <summary>
''' A calendar-style cell control that shows one date and up to three bookings. Each booking sits in
''' a slot: index 0, 1 or 2 of the parallel arrays, shown by Label2, Label3 and Label4, while Label1
''' shows the date. The host first calls RefreshItemDay to set the date, room and enabled look and
''' to empty every slot, then calls RefreshText once for each booked slot; ClearItem blanks
''' everything. A mouse-down on a slot label records the selected slot, and RefreshSuit combines
''' that with the focus state to colour the control and place PanelA beside the selected slot.
''' Clicks, double clicks and mouse-downs are raised again as the control's own events, with Me as
''' sender.
''' </summary>
Public Class MeetItem
    Private m_blnIsFocused As Boolean = False
    Public m_intItemID As Integer = 0
    Public m_datDate As Date
    Public m_strRoomNo As String
    ''' <summary>
    ''' The five arrays are indexed by slot (0 to 2) and stay in step; RefreshText treats a slot
    ''' whose list number is 0 as empty.
    ''' </summary>
    Public m_lngBListNo(2) As Long
    Public m_strGuestName(2) As String
    Public m_strMTTitle(2) As String
    Public m_strOrderNo(2) As String
    Public m_intState(2) As Integer
    ''' <summary>
    ''' 0 means no slot selected; 1 to 3 mean slot index plus one (Label2 to Label4). RefreshSubID
    ''' writes it and RefreshSuit reads it.
    ''' </summary>
    Private m_intSelSubID As Integer = 0

    Public Event MyClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MyMouseDown(ByVal sender As Object, ByVal p_X As Integer, ByVal p_Y As Integer)
    ''' <summary>
    ''' MyDoubleClick0 comes from the date label, and MyDoubleClick1 to MyDoubleClick3 come from the
    ''' slot labels in order.
    ''' </summary>
    Public Event MyDoubleClick0(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MyDoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MyDoubleClick2(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event MyDoubleClick3(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Focus changes re-run RefreshSuit so the highlight colour and PanelA follow focus.
    ''' </summary>
    Private Sub MeetItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        m_blnIsFocused = True
        Call RefreshSuit()
    End Sub
    Private Sub MeetItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        m_blnIsFocused = False
        Call RefreshSuit()
    End Sub
    Public Sub ClearItem()
        ' Any runtime error jumps to the handler and is cleared without notice, so whatever was
        ' assigned before the failing line stays in place.
        On Error GoTo ErrHandle

        ' 1900-01-01 is the date value a cleared cell holds.
        m_datDate = CDate("1900-01-01")
        m_strRoomNo = ""
        For I As Integer = 0 To 2
            m_lngBListNo(I) = 0
            m_strGuestName(I) = ""
            m_strMTTitle(I) = ""
            m_strOrderNo(I) = ""
            m_intState(I) = 0
        Next

        ' Unlike RefreshItemDay, this blanks the slot captions instead of writing the slot names.
        ' Label1's colour, Enabled and the selected slot are left unchanged.
        Label1.Text = ""
        Label2.Text = ""
        Label3.Text = ""
        Label4.Text = ""

        Label2.BackColor = Color.Snow
        Label3.BackColor = Color.Snow
        Label4.BackColor = Color.Snow


        Me.BackColor = Color.PeachPuff

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Resets all three slots to empty, so any slot the caller does not refill afterwards with
    ''' RefreshText shows its placeholder caption.
    ''' </summary>
    Public Sub RefreshItemDay(ByVal p_datDay As Date, ByVal p_strRoomNo As String, ByVal p_blnEnabled As Boolean)
        On Error GoTo ErrHandle

        m_datDate = p_datDay
        m_strRoomNo = Trim(p_strRoomNo)

        Label1.Text = " " & m_datDate.ToString("yyyy-MM-dd")

        m_lngBListNo(0) = 0
        m_strGuestName(0) = ""
        m_strMTTitle(0) = ""
        m_strOrderNo(0) = ""
        m_intState(0) = 0

        m_lngBListNo(1) = 0
        m_strGuestName(1) = ""
        m_strMTTitle(1) = ""
        m_strOrderNo(1) = ""
        m_intState(1) = 0

        m_lngBListNo(2) = 0
        m_strGuestName(2) = ""
        m_strMTTitle(2) = ""
        m_strOrderNo(2) = ""
        m_intState(2) = 0

        Label2.Text = "上午"
        Label3.Text = "下午"
        Label4.Text = "晚上"

        Label2.BackColor = Color.Snow
        Label3.BackColor = Color.Snow
        Label4.BackColor = Color.Snow


        ' A disabled day gets grey tones and Enabled = False, so it receives no clicks until
        ' RefreshText sets Enabled back to True.
        If p_blnEnabled Then
            Me.BackColor = Color.PeachPuff
            Label1.BackColor = Color.Peru

            Label2.ForeColor = Color.Gray
            Label3.ForeColor = Color.Gray
            Label4.ForeColor = Color.Gray

            Me.Enabled = True
        Else
            Me.BackColor = Color.WhiteSmoke
            Label1.BackColor = Color.PaleTurquoise

            Label2.ForeColor = Color.DarkGray
            Label3.ForeColor = Color.DarkGray
            Label4.ForeColor = Color.DarkGray

            Me.Enabled = False
        End If

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    Public Sub RefreshText(ByVal p_intRuns As Integer,
                           ByVal p_lngBListNo As Long,
                           ByVal p_strGuestName As String,
                           ByVal p_strMTTitle As String,
                           ByVal p_strOrderNo As String,
                            ByVal p_intState As Integer)
        On Error GoTo ErrHandle

        ' An out-of-range slot index is ignored, so nothing is stored and no label changes.
        If p_intRuns < 0 Or p_intRuns > 2 Then Exit Sub

        m_lngBListNo(p_intRuns) = p_lngBListNo
        m_strGuestName(p_intRuns) = Trim(p_strGuestName)
        m_strMTTitle(p_intRuns) = Trim(p_strMTTitle)
        m_strOrderNo(p_intRuns) = Trim(p_strOrderNo)
        m_intState(p_intRuns) = p_intState

        ' Example: slot 1 with list number 42, state 2 and guest "Li" turns Label3 cyan with black
        ' text "下午: Li". The same slot with list number 0 shows the grey placeholder again, even
        ' though the guest name was still stored.
        Select Case p_intRuns
            Case 0
                If m_lngBListNo(0) = 0 Then
                    Label2.BackColor = Color.Snow
                    Label2.Text = "上午"
                    Label2.ForeColor = Color.Gray
                Else
                    ' State 1 gives light blue and state 2 gives cyan; any other state, 0
                    ' included, gives peach.
                    If p_intState = 1 Then
                        Label2.BackColor = Color.LightBlue
                    ElseIf p_intState = 2 Then
                        Label2.BackColor = Color.Cyan
                    Else
                        Label2.BackColor = Color.PeachPuff
                    End If
                    Label2.Text = "上午: " & Trim(m_strGuestName(0))
                    Label2.ForeColor = Color.Black
                End If
            Case 1
                If m_lngBListNo(1) = 0 Then
                    Label3.BackColor = Color.Snow
                    Label3.Text = "下午"
                    Label3.ForeColor = Color.Gray
                Else
                    If p_intState = 1 Then
                        Label3.BackColor = Color.LightBlue
                    ElseIf p_intState = 2 Then
                        Label3.BackColor = Color.Cyan
                    Else
                        Label3.BackColor = Color.PeachPuff
                    End If
                    Label3.Text = "下午: " & Trim(m_strGuestName(1))
                    Label3.ForeColor = Color.Black
                End If
            Case 2
                If m_lngBListNo(2) = 0 Then
                    Label4.BackColor = Color.Snow
                    Label4.Text = "晚上"
                    Label4.ForeColor = Color.Gray
                Else
                    If p_intState = 1 Then
                        Label4.BackColor = Color.LightBlue
                    ElseIf p_intState = 2 Then
                        Label4.BackColor = Color.Cyan
                    Else
                        Label4.BackColor = Color.PeachPuff
                    End If
                    Label4.Text = "晚上: " & Trim(m_strGuestName(2))
                    Label4.ForeColor = Color.Black
                End If
        End Select
        ' This runs for every valid slot, empty or not, so filling a slot on a day RefreshItemDay
        ' disabled makes the cell clickable again.
        Me.Enabled = True

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Maps 1 to 12 to the texts below; any other value leaves the empty string set first.
    ''' </summary>
    Private Function GetMonthString(ByVal p_intMonth As Integer) As String
        On Error GoTo ErrHandle

        GetMonthString = ""
        Select Case p_intMonth
            Case 1 : GetMonthString = "一月"
            Case 2 : GetMonthString = "二月"
            Case 3 : GetMonthString = "三月"
            Case 4 : GetMonthString = "四月"
            Case 5 : GetMonthString = "五月"
            Case 6 : GetMonthString = "六月"
            Case 7 : GetMonthString = "七月"
            Case 8 : GetMonthString = "八月"
            Case 9 : GetMonthString = "九月"
            Case 10 : GetMonthString = "十月"
            Case 11 : GetMonthString = "十一"
            Case 12 : GetMonthString = "十二"
        End Select

        Exit Function
ErrHandle:
        Err.Clear()
    End Function
    ''' <summary>
    ''' When unfocused, the background returns to peach and PanelA hides. When focused, the
    ''' background turns blue and PanelA moves to the top of the selected slot's label; with no slot
    ''' selected, PanelA hides and the blue background stays.
    ''' </summary>
    Public Sub RefreshSuit()
        On Error GoTo ErrHandle

        If m_blnIsFocused = True Then '获得焦点
            Me.BackColor = Color.DeepSkyBlue
            If m_intSelSubID = 1 Then
                PanelA.Top = Label2.Top
            ElseIf m_intSelSubID = 2 Then
                PanelA.Top = Label3.Top
            ElseIf m_intSelSubID = 3 Then
                PanelA.Top = Label4.Top
            Else
                PanelA.Visible = False
                Exit Sub
            End If
            PanelA.Visible = True
            ' Right-aligns the panel: for example, a client width of 200 and a panel width of 20
            ' give Left = 180.
            PanelA.Left = Me.ClientSize.Width - PanelA.Width
        Else
            Me.BackColor = Color.PeachPuff
            PanelA.Visible = False
        End If
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Clicking only raises MyClick and redraws; the selected slot is set in the mouse-down
    ''' handler, which fires before Click.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                    Label1.Click, Label2.Click, Label3.Click, Label4.Click, PanelL2.Click, _
                    PanelL3.Click
        On Error GoTo ErrHandle

        RaiseEvent MyClick(Me, e)
        Call RefreshSuit()

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    Private Sub Label1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.DoubleClick
        RaiseEvent MyDoubleClick0(Me, e)
    End Sub
    Private Sub Label2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.DoubleClick
        RaiseEvent MyDoubleClick1(Me, e)
    End Sub
    Private Sub Label3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.DoubleClick
        RaiseEvent MyDoubleClick2(Me, e)
    End Sub
    Private Sub Label4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.DoubleClick
        RaiseEvent MyDoubleClick3(Me, e)
    End Sub
    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
                    Label1.MouseDown, Label2.MouseDown, Label3.MouseDown, Label4.MouseDown, _
                    PanelL2.MouseDown, PanelL3.MouseDown
        On Error GoTo ErrHandle

        ' Focusing first lets GotFocus set m_blnIsFocused before RefreshSuit runs. The X and Y
        ' passed on are relative to the clicked child control, not to this control.
        If Not m_blnIsFocused Then Me.Focus()
        RaiseEvent MyMouseDown(Me, e.X, e.Y)
        ' A press on Label1, PanelL2 or PanelL3 sets the selection to 0, which hides PanelA.
        Call RefreshSubID(sender)
        Call RefreshSuit()

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
    Private Sub RefreshSubID(ByVal p_objLable As Object)
        On Error GoTo ErrHandle

        ' Name is read late-bound; if the sender has no Name, the error is swallowed and the
        ' previous selection stays.
        If p_objLable.Name = "Label2" Then
            m_intSelSubID = 1
        ElseIf p_objLable.Name = "Label3" Then
            m_intSelSubID = 2
        ElseIf p_objLable.Name = "Label4" Then
            m_intSelSubID = 3
        Else
            m_intSelSubID = 0
        End If

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
End Class
