''' <summary>
''' A timer polls a card reader, and each read card is matched to its newest bill that has BillState
''' 1, belongs to the current chain and has a ReckonTime within the past hour. The matching bill is
''' shown in eight labels, and polling then stops. Escape or ButtonX1 closes the form. F1 or
''' ButtonX2, after confirmation, sets that bill back to BillState 0 with BillValue 0, then closes.
''' m_strBListNo links the display step to the revert step, and it is set only when a bill row
''' loads. The public fields report the outcome to the code that opened the form.
''' </summary>
Public Class frmParkOutReBack

    ''' <summary>
    ''' Set to True only after the UPDATE succeeds; together with m_strSelBListNo it tells the
    ''' opener which bill was reverted.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelBListNo As String
    ''' <summary>
    ''' "0" means no bill has been loaded; only RefreshParkBill replaces it.
    ''' </summary>
    Private m_strBListNo As String = "0"

    Private Sub frmParkOutReBack_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops polling so that no Tick runs after the form has closed.
        Timer1.Enabled = False
    End Sub


    Private Sub frmParkOutReBack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape behaves like ButtonX1, and F1 behaves like ButtonX2 but only while ButtonX2 is
        ' enabled.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            Call ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If ButtonX2.Enabled = True Then Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub


    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Any runtime error ends the handler silently, leaving the form open and both public
        ' fields unchanged.
        On Error GoTo err_proc
        ' Without a loaded bill there is no ListNo to update, so a toast asks the user to swipe a
        ' card first.
        If m_strBListNo = "" Or m_strBListNo = "0" Then
            Call ShowTostMessage(Me, "请先刷卡！", 1000, True)
            Exit Sub
        End If

        If MsgBox("确实要当前停车卡撤销出场吗？ ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' Reopens the bill by resetting its state and fee; ListNo is appended unquoted, so it
            ' must be numeric text.
            sqlstr = "UPDATE TR_Car_Order_List SET BillState=0,BillValue=0 WHERE ListNo=" & m_strBListNo
            If RunCommSql(sqlstr, True, False, False) = True Then
                ' The fields are set only when RunCommSql reports success; on failure the form
                ' simply stays open.
                m_strSelBListNo = m_strBListNo
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
err_proc:
        Err.Clear()
    End Sub

    Private Sub frmParkOutReBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Labels start empty and polling starts only after they are cleared.
        Call ClearControl()
        Timer1.Enabled = True
    End Sub

    Private Sub ClearControl()
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_proc
        Dim p_strCardNo As String
        Dim p_lngListNo As String

        ' A returned string of three characters or fewer is treated as no card present, and the
        ' tick does nothing.
        p_strCardNo = ReadCardNoFromCard(False)
        If Len(p_strCardNo) > 3 Then
            Call ClearControl()
            p_lngListNo = ""
            ' Max always yields one row, which is NULL when nothing matches, so the IsDBNull check
            ' below is the real not-found test; quotes in the card number are doubled.
            sqlstr = "SELECT Max(ListNo)AS ListNo FROM TR_Car_Order_List WHERE BillState=1 " & _
                   "And Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And ReckonTime>dateadd(hour,-1,GetDate()) And CardNo='" & Replace(Trim(p_strCardNo), "'", "''") & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("ListNo")) = False Then
                            p_lngListNo = Trim(mds.Tables(0).Rows(0)("ListNo").ToString())
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' When no bill matches, the timer keeps running and the next tick tries again.
            If p_lngListNo.Length > 0 Then
                Call RefreshParkBill(p_lngListNo)
            End If
        End If
        Exit Sub
err_proc:
        Err.Clear()
    End Sub
    Private Sub RefreshParkBill(ByVal p_strListNo As String)
        On Error GoTo err_proc
        Dim p_strTmpStr As String
        Dim p_dtTmpTimeA As DateTime
        Dim p_dtTmpTimeB As DateTime
        Dim p_dblBillValue As Double
        Dim p_lngDays As Long
        Dim p_lngMinutes As Long
        Dim p_lngHours As Long
        Dim p_lngTmpNum As Long
        Dim p_intTmpNum As Integer
        Dim p_intTmpNum2 As Integer

        ' EndTimeB carries the database server's current time, used as the end time for bills that
        ' are not yet in state 1.
        sqlstr = "SELECT *,GetDate()As EndTimeB FROM TR_Car_Order_List WHERE ListNo=" & p_strListNo
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Set as soon as a row exists, which makes the revert button able to act on
                    ' this bill.
                    m_strBListNo = p_strListNo
                    If IsDBNull(mds.Tables(0).Rows(0)("CardNo")) = False Then
                        LabelT1.Text = Trim(mds.Tables(0).Rows(0)("CardNo"))
                    End If
                    p_strTmpStr = " "
                    If IsDBNull(mds.Tables(0).Rows(0)("CardType")) = False Then
                        ' CardType 0, 1 and 2 map to three card-type names; any other value leaves
                        ' a single space.
                        p_intTmpNum = mds.Tables(0).Rows(0)("CardType")
                    Else
                        p_intTmpNum = 0
                    End If
                    Select Case p_intTmpNum
                        Case 0 : p_strTmpStr = "普通卡"
                        Case 1 : p_strTmpStr = "包月卡"
                        Case 2 : p_strTmpStr = "临时卡"
                    End Select
                    LabelT2.Text = p_strTmpStr
                    If IsDBNull(mds.Tables(0).Rows(0)("CarNo")) = False Then
                        LabelT3.Text = Trim(mds.Tables(0).Rows(0)("CarNo"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("BillState")) = False Then
                        p_intTmpNum2 = mds.Tables(0).Rows(0)("BillState")
                    Else
                        p_intTmpNum2 = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("StartTime")) = False Then
                        p_dtTmpTimeA = mds.Tables(0).Rows(0)("StartTime")
                        LabelT4.Text = p_dtTmpTimeA.ToString("yyyy-MM-dd HH:mm")
                    Else
                        p_dtTmpTimeA = "1900-01-01"
                    End If
                    ' A bill in state 1 uses its stored EndTime, and any other state measures up
                    ' to the server's current time.
                    If p_intTmpNum2 = 1 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("EndTime")) = False Then
                            p_dtTmpTimeB = mds.Tables(0).Rows(0)("EndTime")
                            LabelT5.Text = p_dtTmpTimeB.ToString("yyyy-MM-dd HH:mm")
                        Else
                            p_dtTmpTimeB = "1900-01-01"
                        End If
                    Else
                        If IsDBNull(mds.Tables(0).Rows(0)("EndTimeB")) = False Then
                            p_dtTmpTimeB = mds.Tables(0).Rows(0)("EndTimeB")
                            LabelT5.Text = p_dtTmpTimeB.ToString("yyyy-MM-dd HH:mm")
                        Else
                            p_dtTmpTimeB = "1900-01-01"
                        End If
                    End If
                    ' Example: 1500 minutes gives 25 hours and 0 minutes, then 1 day and 1 hour,
                    ' so the text shows days and hours and omits minutes. A duration under one
                    ' minute leaves the label empty.
                    p_lngTmpNum = DateDiff(DateInterval.Minute, p_dtTmpTimeA, p_dtTmpTimeB)
                    p_lngHours = Int(p_lngTmpNum / 60)
                    p_lngMinutes = p_lngTmpNum - p_lngHours * 60
                    p_lngDays = Int(p_lngHours / 24)
                    p_lngHours = p_lngHours - p_lngDays * 24
                    If p_lngDays > 0 Then
                        p_strTmpStr = Trim(p_lngDays.ToString) & "天"
                    Else
                        p_strTmpStr = ""
                    End If
                    If p_lngHours > 0 Then
                        p_strTmpStr = p_strTmpStr & Trim(p_lngHours.ToString) & "小时"
                    End If
                    If p_lngMinutes > 0 Then
                        p_strTmpStr = p_strTmpStr & Trim(p_lngMinutes.ToString) & "分钟"
                    End If
                    LabelT6.Text = p_strTmpStr
                    If IsDBNull(mds.Tables(0).Rows(0)("Sub_Hours")) = False Then
                        p_intTmpNum = mds.Tables(0).Rows(0)("Sub_Hours")
                    Else
                        p_intTmpNum = 0
                    End If
                    ' 999 shows the full-waiver text, 0 shows a blank, and any other value shows
                    ' the count followed by the hours unit.
                    If p_intTmpNum = 999 Then
                        p_strTmpStr = "全免"
                    ElseIf p_intTmpNum = 0 Then
                        p_strTmpStr = " "
                    Else
                        p_strTmpStr = Trim(p_intTmpNum.ToString) & "小时"
                    End If
                    LabelT7.Text = p_strTmpStr
                    ' The fee is shown only for bills in state 1.
                    If p_intTmpNum2 = 1 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("BillValue")) = False Then
                            p_dblBillValue = mds.Tables(0).Rows(0)("BillValue")
                            LabelT8.Text = Trim(p_dblBillValue.ToString)
                        End If
                    End If
                    ' Polling stops once a bill is displayed, so the shown bill stays until the
                    ' form closes.
                    Timer1.Enabled = False
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
' Errors are swallowed, so the labels may be left partly filled.
err_proc:
        Err.Clear()
    End Sub
End Class
