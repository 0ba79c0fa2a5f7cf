' Lets an operator read a parking card, load that card's newest unsettled parking order and record
' an hour waiver against it. ButtonX2 (or F1) reads the card through frmParkReadCard and checks
' that the card exists for the current chain. It then puts the order's ListNo in m_strSelBListNo,
' and RefreshParkBill fills the labels and stores any earlier waiver in m_intOldSubHours. ButtonX3
' writes a waiver tied to a room picked through ButtonX4, ButtonX5 writes one with typed remarks
' and no room, and ButtonX6 selects an order from another list instead of a card. Both writes need
' a loaded order and a nonzero hour count in TextBox1, and they reset the form after success. Most
' handlers swallow any runtime error with On Error GoTo and Err.Clear.
Imports DevComponents.DotNetBar

Public Class frmParkSubHour
    ''' <summary>
    ''' ListNo of the loaded order, where "0" means none is loaded; both waiver writes refuse to run
    ''' while it is "0", and it is placed unquoted in their WHERE clause.
    ''' </summary>
    Private m_strSelBListNo As String = "0"
    ''' <summary>
    ''' Sub_Hours already stored on the loaded order, set by RefreshParkBill and reset to 0 by
    ''' ClearItem; a positive value makes both writes ask before overwriting, and 999 is worded as a
    ''' full waiver.
    ''' </summary>
    Private m_intOldSubHours As Integer = 0

    ''' <summary>
    ''' The KeyEventArgs is passed on as the click handlers' EventArgs; neither handler reads sender
    ''' or e.
    ''' </summary>
    Private Sub frmParkSubHour_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Guards run in a fixed order: a card must be loaded, an existing waiver must be confirmed,
    ''' the hour count must be nonzero and a room must be chosen; only then does a last confirmation
    ''' lead to the UPDATE.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo errProc

        Dim p_strCarRomNo As String
        Dim p_strCustomName As String
        Dim p_intHours As Integer

        If m_strSelBListNo = "0" Then
            MsgBox("请先读停车卡！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' Values 1 to 998 are shown as hours, and 999 gets the full-waiver wording.
        If m_intOldSubHours > 0 Then
            Dim strMsg As String
            If m_intOldSubHours = 999 Then
                strMsg = "该停车卡已经 完全免费，是否继续提交新的减免信息？"
            Else
                strMsg = "该停车卡已经减免 " & Trim(CStr(m_intOldSubHours)) & " 小时，是否继续提交新的减免信息？"
            End If
            If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' A result of 0 stops the submit, while 999 from CheckB9 passes through as the full-waiver
        ' code.
        p_intHours = main_ParamList.StringToLong(TextBox1.Text)
        If p_intHours = 0 Then
            MsgBox("请输入或选择要减免的小时！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Without a room the user is sent into the room picker, but this submit still ends, so a
        ' second click is needed after choosing.
        If m_strSelRoomBListNo = "0" Then
            MsgBox("请选择要减免的房间信息！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Call ButtonX4_Click(sender, e)
            Exit Sub
        End If


        ' The room number and customer name come from the labels that ButtonX4 filled, not from
        ' the order row.
        p_strCarRomNo = Trim(LabelR1.Text)
        p_strCustomName = Trim(LabelR2.Text)

        If MsgBox("确实要将该停车卡减免 " & Trim(CStr(p_intHours)) & " 小时吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' BillState=0 in the WHERE clause means an order settled since it was loaded is left
            ' unchanged; Sub_Time uses the database server's GetDate(), not the local clock.
            sqlstr = "UPDATE TR_Car_Order_List SET Sub_Hours=" & Trim(p_intHours.ToString) & ",Sub_BListNo=" & m_strSelRoomBListNo & ",Sub_RoomNo='" & Replace(p_strCarRomNo, "'", "''") & "',Sub_Man='" & Replace(p_strCustomName, "'", "''") & "',Sub_Time=GetDate(),Sub_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & m_strSelBListNo & " And BillState=0"
            If RunCommSql(sqlstr, True, False, False) Then
                ShowTostMessage(Me, "已提交减免信息！", 1500, True)
                ' Clearing everything and resetting the selected order means another waiver needs
                ' a fresh card read and a fresh room choice.
                Call ClearItem(True)
                m_strSelBListNo = "0"
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' m_strSelBListNo is reset to "0" before the card dialog opens, so a cancelled read or an
    ''' unknown card leaves no order selected.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo errProc

        Dim p_strCardRomNo As String = ""
        Dim p_blnOK As Boolean = False

        Dim p_strListNo As String = "0"
        Dim frmReadCard As frmParkReadCard

        m_strSelBListNo = p_strListNo

        frmReadCard = New frmParkReadCard
        frmReadCard.m_blnIsWriteCard = False
        frmReadCard.ShowDialog()

        ' The lookup in TR_Car_Card_List only proves that the card is registered for the current
        ' chain; the ListNo it returns is not used afterwards.
        If frmReadCard.m_blnUpdateFlag Then
            p_strCardRomNo = frmReadCard.m_strCardRomNo
            sqlstr = "SELECT ListNo From TR_Car_Card_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And CardNo='" & Replace(Trim(p_strCardRomNo), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                            p_blnOK = True
                        End If
                    End If
                End If
            End If
        End If

        ' The dialog is disposed only after its card number has been copied out.
        frmReadCard.Dispose()
        frmReadCard = Nothing

        If p_blnOK Then
            ' TOP 1 with ORDER BY ListNo DESC picks the highest-numbered unsettled order when
            ' several are open; for example, open orders 15 and 22 give 22.
            sqlstr = "SELECT TOP 1 ListNo FROM TR_Car_Order_List WHERE BillState=0 And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And CardNo='" & Replace(p_strCardRomNo, "'", "''") & "' ORDER BY ListNo DESC"
            If Not mds Is Nothing Then
                ' The dataset from the card lookup is cleared before the variable is reassigned.
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                            p_strListNo = Trim(CStr(mds.Tables(0).Rows(0)("ListNo")))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' When an order is found it is selected and shown. When none is found, the bill labels
            ' are cleared but a room picked earlier is kept. An unrecognised or cancelled card
            ' clears everything.
            If p_strListNo <> "0" Then
                m_strSelBListNo = p_strListNo
                Call RefreshParkBill(p_strListNo)
            Else
                Call ClearItem(False)
                MsgBox("该停车卡没有未结账的停车单！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            End If
        Else
            Call ClearItem(True)
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmParkSubHour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ClearItem(True)
    End Sub

    ''' <summary>
    ''' Blanks the eleven bill labels and forgets the old waiver; only with p_blnAll does it also
    ''' clear the room labels and the room ListNo. Callers pass False before showing a new bill, so
    ''' a room chosen first survives a card read.
    ''' </summary>
    Private Sub ClearItem(Optional ByVal p_blnAll As Boolean = True)
        On Error GoTo errProc


        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
        LabelT9.Text = ""
        LabelT10.Text = ""
        LabelT11.Text = ""
        m_intOldSubHours = 0
        If p_blnAll Then
            LabelR1.Text = ""
            LabelR2.Text = ""
            m_strSelRoomBListNo = "0"
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the labels from one order row; EndTimeB is selected as the server's GetDate(), so the
    ''' elapsed time is measured against the database clock.
    ''' </summary>
    Private Sub RefreshParkBill(ByVal p_strListNo As String)
        On Error GoTo errProc

        Dim p_strTmp As String
        Dim p_intCardTypeNo As Integer
        Dim p_dtmStartTime As Date
        Dim p_dtmEndTimeB As Date
        Dim p_lngMinutes As Long
        Dim p_lngTotalDays As Long
        Dim p_lngTotalHours As Long
        Dim p_lngTotalMinutes As Long
        Dim p_intSubHours As Integer

        ' Clearing first keeps a column that is null in the new row from showing the previous
        ' order's value.
        Call ClearItem(False)

        sqlstr = "SELECT *,GetDate() As EndTimeB FROM TR_Car_Order_List WHERE ListNo=" & p_strListNo
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CardNo")) Then
                        LabelT1.Text = Trim(CStr(mds.Tables(0).Rows(0)("CardNo")))
                    End If
                    p_strTmp = " "
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CardType")) Then
                        p_intCardTypeNo = CInt(mds.Tables(0).Rows(0)("CardType"))
                    Else
                        p_intCardTypeNo = 0
                    End If
                    ' Only codes 0, 1 and 2 get a name; any other code leaves the single space set
                    ' above.
                    Select Case p_intCardTypeNo
                        Case 0
                            p_strTmp = "普通卡"
                        Case 1
                            p_strTmp = "包月卡"
                        Case 2
                            p_strTmp = "临时卡"
                    End Select
                    LabelT2.Text = p_strTmp
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CarNo")) Then
                        LabelT3.Text = Trim(CStr(mds.Tables(0).Rows(0)("CarNo")))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("StartTime")) Then
                        p_dtmStartTime = CDate(mds.Tables(0).Rows(0)("StartTime"))
                        LabelT4.Text = p_dtmStartTime.ToString("yyyy-MM-dd HH:mm")
                    Else
                        ' A null start time becomes 1900-01-01, which makes the elapsed time very
                        ' large.
                        p_dtmStartTime = CDate("1900-01-01")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("EndTimeB")) Then
                        p_dtmEndTimeB = CDate(mds.Tables(0).Rows(0)("EndTimeB"))
                        LabelT5.Text = p_dtmEndTimeB.ToString("yyyy-MM-dd HH:mm")
                    Else
                        p_dtmEndTimeB = CDate("1900-01-01")
                    End If
                    ' Example: 1530 minutes gives 25 hours and 30 minutes, then 1 day and 1 hour,
                    ' shown as days, hours and minutes; zero parts are left out, so less than one
                    ' minute shows an empty string.
                    p_lngMinutes = DateDiff(DateInterval.Minute, p_dtmStartTime, p_dtmEndTimeB)
                    p_lngTotalHours = CLng(Int(p_lngMinutes / 60))
                    p_lngTotalMinutes = p_lngMinutes - (p_lngTotalHours * 60)
                    p_lngTotalDays = CLng(Int(p_lngTotalHours / 24))
                    p_lngTotalHours = p_lngTotalHours - (p_lngTotalDays * 24)
                    If p_lngTotalDays > 0 Then
                        p_strTmp = Trim(p_lngTotalDays.ToString) & "天"
                    Else
                        p_strTmp = ""
                    End If
                    If p_lngTotalHours > 0 Then
                        p_strTmp = p_strTmp & Trim(p_lngTotalHours.ToString) & "小时"
                    End If
                    If p_lngTotalMinutes > 0 Then
                        p_strTmp = p_strTmp & Trim(p_lngTotalMinutes.ToString) & "分钟"
                    End If
                    LabelT6.Text = p_strTmp

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_Hours")) Then
                        p_intSubHours = CInt(mds.Tables(0).Rows(0)("Sub_Hours"))
                    Else
                        p_intSubHours = 0
                    End If
                    ' 999 shows the full-waiver text and 0 shows a blank; the raw value is kept
                    ' for the overwrite confirmation in both writes.
                    If p_intSubHours = 999 Then
                        p_strTmp = "全免"
                    ElseIf p_intSubHours = 0 Then
                        p_strTmp = " "
                    Else
                        p_strTmp = Trim(p_intSubHours.ToString) & "小时"
                    End If
                    m_intOldSubHours = p_intSubHours
                    LabelT7.Text = p_strTmp

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_RoomNo")) Then
                        LabelT8.Text = CStr(mds.Tables(0).Rows(0)("Sub_RoomNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_Man")) Then
                        LabelT9.Text = CStr(mds.Tables(0).Rows(0)("Sub_Man"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_Time")) Then
                        p_dtmStartTime = CDate(mds.Tables(0).Rows(0)("Sub_Time"))
                        ' Sub_Time is shown only when its year is after 2001, so early placeholder
                        ' dates leave the label blank.
                        If p_dtmStartTime.Year > 2001 Then
                            LabelT10.Text = p_dtmStartTime.ToString("yyyy-MM-dd HH:mm")
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_User")) Then
                        LabelT11.Text = CStr(mds.Tables(0).Rows(0)("Sub_User"))
                    End If

                End If
            End If
            mds.Clear()
        End If


        Exit Sub
errProc:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Checking turns on typed entry with an empty box; unchecking disables the box but keeps what
    ''' was typed.
    ''' </summary>
    Private Sub CheckB0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB0.CheckedChanged
        On Error GoTo errProc

        If CheckB0.Checked Then
            TextBox1.Text = ""
            TextBox1.Enabled = True
            TextBox1.Focus()
        Else
            TextBox1.Enabled = False
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The handler ignores Checked, so it sets the box to 1 on both checking and unchecking;
    ''' CheckB2 to CheckB8 do the same with their own numbers.
    ''' </summary>
    Private Sub CheckB1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB1.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "1"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB2.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "2"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB3.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "3"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB4.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "4"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB5.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "5"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB6.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "6"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB7.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "7"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub CheckB8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB8.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "8"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' 999 is the value that the rest of the form treats as a full waiver.
    ''' </summary>
    Private Sub CheckB9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckB9.CheckedChanged
        On Error GoTo errProc

        TextBox1.Text = "999"
        TextBox1.Enabled = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' ListNo of the chosen room record, where "0" means none; ButtonX3 writes it unquoted into
    ''' Sub_BListNo.
    ''' </summary>
    Private m_strSelRoomBListNo As String = "0"
    ''' <summary>
    ''' Only a confirmed picker overwrites the room labels and ListNo; cancelling keeps the previous
    ''' choice.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo errProc

        Dim frmSel As frmParkRoomSelList

        frmSel = New frmParkRoomSelList
        frmSel.ShowDialog()
        If frmSel.m_blnUpdateFlag Then
            LabelR1.Text = Trim(frmSel.m_strSelRoomNo)
            LabelR2.Text = Trim(frmSel.m_strSelCustomName)
            m_strSelRoomBListNo = Trim(frmSel.m_strSelBListNo)
        End If
        frmSel.Dispose()
        frmSel = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same guards as ButtonX3 but needs no room. It asks frmParkSubByHand for remarks and
    ''' then writes Sub_BListNo=0, a fixed room text, an empty Sub_Man and the remarks.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo errProc

        Dim p_blnOK As Boolean
        Dim p_intHours As Integer
        Dim frmSubByHand As frmParkSubByHand
        Dim p_strRemarks As String

        If m_strSelBListNo = "0" Then
            MsgBox("请先读停车卡！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If m_intOldSubHours > 0 Then
            Dim strMsg As String
            If m_intOldSubHours = 999 Then
                strMsg = "该停车卡已经 完全免费，是否继续提交新的减免信息？"
            Else
                strMsg = "该停车卡已经减免 " & Trim(CStr(m_intOldSubHours)) & " 小时，是否继续提交新的减免信息？"
            End If
            If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        p_intHours = main_ParamList.StringToLong(TextBox1.Text)
        If p_intHours = 0 Then
            MsgBox("请输入或选择要减免的小时！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Nothing is written unless the remarks dialog is confirmed; empty remarks are allowed.
        p_blnOK = False
        p_strRemarks = ""
        frmSubByHand = New frmParkSubByHand
        frmSubByHand.ShowDialog()
        If frmSubByHand.m_blnUpdateFlag Then
            p_blnOK = True
            p_strRemarks = frmSubByHand.m_strRemarks
        End If
        frmSubByHand.Dispose()
        frmSubByHand = Nothing

        If p_blnOK Then
            sqlstr = "UPDATE TR_Car_Order_List SET Sub_Hours=" & Trim(p_intHours.ToString) & ",Sub_BListNo=0,Sub_RoomNo='临时',Sub_Man='',Sub_Time=GetDate(),Remarks='" & Replace(p_strRemarks, "'", "''") & "'"
            sqlstr = sqlstr & ",Sub_User='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & m_strSelBListNo & " And BillState=0"
            If RunCommSql(sqlstr, True, False, False) Then
                ShowTostMessage(Me, "已提交减免信息！", 1500, True)
                ' A full clear also drops any room that was picked before this hand-entered
                ' waiver.
                Call ClearItem(True)
                m_strSelBListNo = "0"
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Unlike ButtonX2, the current selection is not reset first, so a cancelled dialog leaves the
    ''' loaded order as it was.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo errProc
        Dim frmReBack As frmParkOutReBack
        Dim p_strSelBListNo As String = ""
        Dim p_strListNo As String

        frmReBack = New frmParkOutReBack
        frmReBack.ShowDialog()
        If frmReBack.m_blnUpdateFlag = True Then
            p_strSelBListNo = frmReBack.m_strSelBListNo
        End If
        frmReBack.Dispose()
        frmReBack = Nothing

        p_strListNo = p_strSelBListNo
        ' Any non-empty ListNo from the dialog is accepted as is and shown through
        ' RefreshParkBill.
        If p_strListNo.Length > 0 Then
            ' The returned bill is selected and displayed; this method writes nothing.
            m_strSelBListNo = p_strListNo
            Call RefreshParkBill(p_strListNo)
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
