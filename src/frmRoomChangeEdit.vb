''' <summary>
''' Dialog that shows a room's number, type and price and lets the user confirm or change the price
''' to apply. The caller sets the public fields before showing it. Load fills the labels and the
''' text box. Button1, F1 or Enter in the text box confirms, while Button2 or F5 opens a rate list
''' whose chosen price replaces the text box value. On confirm the price is stored in
''' m_fltSelRoomPrice and m_blnUpdateFlag becomes True before closing, so the caller reads both
''' after the dialog returns; Load resets both, so closing any other way leaves the flag False.
''' </summary>
Public Class frmRoomChangeEdit
    Public m_blnUpdateFlag As Boolean
    Public m_strRoomNo As String
    Public m_strRoomType As String
    Public m_fltRoomPrice As Double
    Public m_fltRoomPriceS As Double
    Public m_fltRoomPriceT As Double
    Public m_blnIsTimeRoom As Boolean
    Public m_fltSelRoomPrice As Double
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Disabling Button1 first makes repeated clicks or keypresses during processing exit here
        ' instead of running twice.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        Dim fltCValue As Double = 0
        Dim blnPriceIsValidFlag As Boolean = True

        If TextBox1.Enabled = True Then
            '手工定义了
            fltCValue = main_ParamList.StringToDouble(TextBox1.Text)

            If m_blnIsTimeRoom = True Then
                If fltCValue <> m_fltRoomPriceT Then

                End If
            Else
                If fltCValue <> m_fltRoomPriceS Then

                End If
            End If

            m_fltSelRoomPrice = fltCValue
        Else
            ' Both branches read TextBox1, so when editing is not permitted the default price
            ' shown by Load is still returned.
            m_fltSelRoomPrice = main_ParamList.StringToDouble(TextBox1.Text)
        End If

        If blnPriceIsValidFlag = True Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub frmRoomChangeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'F1
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
            Exit Sub
        End If
        'F5
        If e.KeyCode = Keys.F5 Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub frmRoomChangeEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle

        LabelT1.Text = Trim$(m_strRoomNo)
        LabelT2.Text = Trim$(m_strRoomType)
        ' Trim$ turns the Double price into its display string.
        LabelT3.Text = Trim$(m_fltRoomPrice)

        If m_blnIsTimeRoom = True Then
            ' The hourly flag selects m_fltRoomPriceT over the standard m_fltRoomPriceS as the
            ' starting price.
            TextBox1.Text = Trim$(m_fltRoomPriceT)
        Else
            TextBox1.Text = Trim$(m_fltRoomPriceS)
        End If

        ' These permission checks decide whether the price can be typed and whether the rate list
        ' can be opened.
        If GetUserLimits("men_bar344") = True Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If

        If GetUserLimits("men_bar345") = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If

        ' Focus is deferred to the first timer tick, and the tick disables the timer, so it runs
        ' once.
        Timer1.Enabled = True
        m_fltSelRoomPrice = 0
        m_blnUpdateFlag = False

        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_Handle
        Dim strMsg As String, xildlg As frmRoomRateSelList
        strMsg = ""

        xildlg = New frmRoomRateSelList
        ' The room type shown on this form is passed so the rate list can default to it.
        xildlg.m_strDefRoomType = Trim(LabelT2.Text)
        xildlg.ShowDialog()
        ' Only a confirmed selection in the rate list replaces the price; otherwise the typed
        ' value stays.
        If xildlg.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim$(xildlg.m_fltSelRatePrice)
        End If
        xildlg.Dispose()
        xildlg = Nothing
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Err_Handle

        Timer1.Enabled = False
        TextBox1.Focus()

        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub
End Class
