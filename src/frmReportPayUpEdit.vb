''' <summary>
''' Displays a pay-up record's per-payment-type amounts and either submits a new pay-up or lets a
''' permitted user mark an existing one as checked, depending on m_blnIsNewFlag. The caller fills
''' the public fields before showing the form, and Load copies them into the labels. For a new
''' record, Button1 first runs JudgePayUpSameList. If that passes, it executes TR_SavePayUpList with
''' every amount group, sets m_blnUpdateFlag and closes. For an existing record, Button3 issues an
''' UPDATE on TR_PayUp_List. All methods share the module-level sqlstr and mds, so each query
''' overwrites the previous one.
''' </summary>
Public Class frmReportPayUpEdit
    ''' <summary>
    ''' Set to True only after a successful save or check, just before closing, so the caller can
    ''' read it afterwards to decide whether to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Concatenated unquoted into the check UPDATE's WHERE clause, so it must hold a plain numeric
    ''' list number.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Chooses the mode in Load: True means a new submission with countdown and confirm button,
    ''' False means viewing a stored record with an optional check button.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Load turns "&lt;所有&gt;" into an empty string, and Button1 then sends 1 to the procedure when
    ''' this is non-empty and 0 when it is empty.
    ''' </summary>
    Public m_strUserName As String
    Public m_datStartTime As Date
    Public m_datEndTime As Date
    Public m_strRunName As String
    ''' <summary>
    ''' Current amounts for each payment type; Load adds all nine together to produce the LabelV7
    ''' total that JudgePayUpSameList checks.
    ''' </summary>
    Public m_fltCashVal As Double
    Public m_fltCreditVal As Double
    Public m_fltVIPVal As Double
    Public m_fltHangVal As Double
    Public m_fltTicketVal As Double
    Public m_fltOtherVal As Double
    Public m_fltWXVal As Double
    Public m_fltALIVal As Double
    Public m_fltSMVal As Double
    ''' <summary>
    ''' The "Last" group is passed only to the stored procedure, in the same type order as the
    ''' current amounts.
    ''' </summary>
    Public m_fltCashValLast As Double
    Public m_fltCreditValLast As Double
    Public m_fltVIPValLast As Double
    Public m_fltHangValLast As Double
    Public m_fltTicketValLast As Double
    Public m_fltOtherValLast As Double
    Public m_fltWXValLast As Double
    Public m_fltALIValLast As Double
    Public m_fltSMValLast As Double
    ''' <summary>
    ''' The "In" group is likewise passed only to the procedure, after the "Last" group.
    ''' </summary>
    Public m_fltCashValIn As Double
    Public m_fltCreditValIn As Double
    Public m_fltVIPValIn As Double
    Public m_fltHangValIn As Double
    Public m_fltTicketValIn As Double
    Public m_fltOtherValIn As Double
    Public m_fltWXValIn As Double
    Public m_fltALIValIn As Double
    Public m_fltSMValIn As Double
    ''' <summary>
    ''' The check fields are used only in view mode; a check time whose year is 1900 is shown as
    ''' blank.
    ''' </summary>
    Public m_blnCheckFlag As Boolean
    Public m_datCheckTime As Date
    Public m_strCheckMan As String
    Public m_strRemarks As String

    ''' <summary>
    ''' Countdown value that is never reset, so each form instance gets a single confirmation
    ''' window.
    ''' </summary>
    Private m_intLeaveTimes As Integer = 10

    ''' <summary>
    ''' Each tick lowers the counter and redraws the label. Starting from 10, the label reads 0
    ''' after ten ticks, and the eleventh tick stops the timer and disables Button1, which also
    ''' blocks F1 in KeyDown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errProc
        If m_intLeaveTimes > 0 Then
            m_intLeaveTimes = m_intLeaveTimes - 1
            Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString) & " 秒"
        Else
            Timer1.Enabled = False
            Button1.Enabled = False
            Label13.Enabled = False
        End If

        Exit Sub
errProc:
        ' Errors are silently discarded here and in every other handler of this form.
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the form without setting m_blnUpdateFlag, so the caller sees no change.
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '执行交款确认
        Dim intReportPayUpTypeID As Integer
        On Error GoTo errProc
        ' The type ID decides whether JudgePayUpSameList compares the total against unassigned
        ' consumption rows; that comparison runs only when the ID is 0.
        intReportPayUpTypeID = main_ParamList.m_intReportPayUpTypeID

        ' Returns False on an amount mismatch, on a recent submission, or when an error occurs,
        ' because the function's default result is False.
        If JudgePayUpSameList() = False Then
            Exit Sub
        End If

        ' InitBasicItem always adds a blank entry first, so a Count above 1 means at least one
        ' shift was loaded and choosing one is required.
        If (ComboBox1.Items.Count > 1 AndAlso Trim(ComboBox1.Text).Length < 1) Then
            MsgBox("请选择当前交款班次！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        m_strRunName = Trim(ComboBox1.Text)

        ' The operator name sent to the procedure is the logged-in user, not m_strUserName;
        ' m_strUserName only decides the 1/0 flag.
        If m_strUserName.Length > 0 Then
            sqlstr = "EXECUTE TR_SavePayUpList '" & Trim(main_ParamList.m_strCurrentChainNo) & _
                "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(intReportPayUpTypeID.ToString) & ",1,'" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        Else
            sqlstr = "EXECUTE TR_SavePayUpList '" & Trim(main_ParamList.m_strCurrentChainNo) & _
                "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(intReportPayUpTypeID.ToString) & ",0,'" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        End If

        sqlstr = sqlstr & "','" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "',"

        ' Amounts go in the order Cash, Credit, VIP, Hang, Ticket, WX, ALI, SM, Other, with Other
        ' last in each group; this order must match the procedure's parameter order.
        sqlstr = sqlstr & Trim(m_fltCashVal.ToString) & "," & Trim(m_fltCreditVal.ToString) & "," & Trim(m_fltVIPVal.ToString) & ","

        sqlstr = sqlstr & Trim(m_fltHangVal.ToString) & "," & Trim(m_fltTicketVal.ToString) & "," & Trim(m_fltWXVal.ToString) & "," & Trim(m_fltALIVal.ToString) & "," & Trim(m_fltSMVal.ToString) & "," & Trim(m_fltOtherVal.ToString) & ","
        '上期结余

        sqlstr = sqlstr & Trim(m_fltCashValLast.ToString) & "," & Trim(m_fltCreditValLast.ToString) & "," & Trim(m_fltVIPValLast.ToString) & ","

        sqlstr = sqlstr & Trim(m_fltHangValLast.ToString) & "," & Trim(m_fltTicketValLast.ToString) & "," & Trim(m_fltWXValLast.ToString) & "," & Trim(m_fltALIValLast.ToString) & "," & Trim(m_fltSMValLast.ToString) & "," & Trim(m_fltOtherValLast.ToString) & ","
        '本期收入
        sqlstr = sqlstr & Trim(m_fltCashValIn.ToString) & "," & Trim(m_fltCreditValIn.ToString) & "," & Trim(m_fltVIPValIn.ToString) & ","

        ' Ends with an opening quote so the run name that follows becomes a string literal.
        sqlstr = sqlstr & Trim(m_fltHangValIn.ToString) & "," & Trim(m_fltTicketValIn.ToString) & "," & Trim(m_fltWXValIn.ToString) & "," & Trim(m_fltALIValIn.ToString) & "," & Trim(m_fltSMValIn.ToString) & "," & Trim(m_fltOtherValIn.ToString) & ",'"

        ' Single quotes in the run name and remarks are doubled so they do not end the SQL string
        ' early.
        sqlstr = sqlstr & Replace(Trim(m_strRunName), "'", "''") & "','" & Replace(Trim(TextBox1.Text), "'", "''") & "'"

        Debug.Print(sqlstr)
        ' On success, writes a log line giving the business-day range, then flags the update and
        ' closes; on failure, the form stays open for a retry.
        If RunCommSql(sqlstr, True, False, False) = True Then
            '写入日志
            WriteUsedInform("总台交款确认,营业日:" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "至" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss"))
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("提交交款确认失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Two gates run in turn. For type ID 0, the shown total must equal the unassigned consumption
    ''' sum, and a match returns True at once. Otherwise, no pay-up may exist for this chain within
    ''' the last ten minutes.
    ''' </summary>
    Private Function JudgePayUpSameList() As Boolean
        '判断是否已经交过款
        Dim intReportPayUpTypeID As Integer
        Dim sglMoneyAll, sglMoneySubList As Double
        Dim strUserName As String
        Dim datNow As Date
        Dim strOP As String
        Dim lngListNo As Long

        On Error GoTo errProc

        intReportPayUpTypeID = main_ParamList.m_intReportPayUpTypeID
        strUserName = Trim(m_strUserName)
        ' "<所有>" stands for all operators, so it is emptied and no TradeUser filter is added.
        If strUserName = "<所有>" Then strUserName = ""

        sglMoneySubList = 0

        If intReportPayUpTypeID = 0 Then
            ' Sums non-zero PayFor_Value for this chain's orders that are not credit, traded up to
            ' the end time, and not yet tied to a pay-up (PayUpListNo=0).
            sqlstr = "SELECT SUM(a.PayFor_Value)AS BookVal FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.Credit_Flag<>1 AND a.TradeTime<='" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.PayUpListNo=0 AND a.PayFor_Value<>0 "
            If strUserName.Length > 0 Then
                sqlstr = sqlstr & " AND a.TradeUser='" & Replace(strUserName, "'", "''") & "'"
            End If

            If Not (mds Is Nothing) Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("BookVal")) = False Then
                            sglMoneySubList = CDbl(mds.Tables(0).Rows(0)("BookVal"))
                        End If
                    End If
                End If
                mds.Clear()
            End If

            ' Both sides are rounded to 2 decimals before comparing; for example, a detail sum of
            ' 1200.004 and a shown total of 1200 both become 1200 and pass.
            sglMoneyAll = main_ParamList.StringToDouble(LabelV7.Text)
            sglMoneyAll = Math.Round(sglMoneyAll, 2)
            sglMoneySubList = Math.Round(sglMoneySubList, 2)
            If sglMoneyAll = sglMoneySubList Then
                Return True
            Else
                MsgBox("交款金额和交款明细不一致，请重新提交交款！" & vbCrLf & vbCrLf & "交款金额：" & Trim(sglMoneyAll.ToString) & vbCrLf & "明细金额：" & Trim(sglMoneySubList.ToString), MsgBoxStyle.Exclamation, "交款验证——提示")
                ' Leaves with the default False, which stops Button1 from submitting.
                Exit Function
            End If
        End If

        datNow = Now : lngListNo = 0 : strOP = ""
        sglMoneySubList = 0
        ' Uses the database clock (GetDate) and ignores the operator, so a pay-up by anyone at
        ' this chain blocks submission; only the first returned row is read.
        sqlstr = "SELECT ListNo,TradeTime,TradeMan,PayUp_Sum FROM TR_PayUp_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And TradeTime>DATEADD(minute,-10,GetDate())"
        '查看是否十分钟内已经保存过交款记录
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) = False Then
                        datNow = CDate(mds.Tables(0).Rows(0)("TradeTime"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) = False Then
                        strOP = CStr(mds.Tables(0).Rows(0)("TradeMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("PayUp_Sum")) = False Then
                        sglMoneySubList = CDbl(mds.Tables(0).Rows(0)("PayUp_Sum"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("ListNo")) = False Then
                        lngListNo = CLng(mds.Tables(0).Rows(0)("ListNo"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        sglMoneySubList = Math.Round(sglMoneySubList, 2)
        ' A missing or null ListNo leaves lngListNo at 0, which counts as no recent submission.
        If lngListNo = 0 Then
            Return True
        Else
            MsgBox("10分钟内已经提交过交款确认！请稍后再提交！上次提交时间如下：" & vbCrLf & vbCrLf & "提交时间：" & datNow.ToString("yyyy-MM-dd HH:mm") & vbCrLf & "提交人：" & strOP & vbCrLf & "交款金额：" & Trim(sglMoneySubList.ToString), MsgBoxStyle.Exclamation, "交款确认——提示")
            Exit Function
        End If

        Exit Function
errProc:
        Err.Clear()
    End Function

    Private Sub frmReportPayUpEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form; F1 confirms only while Button1 is still enabled, so the
            ' expired countdown also blocks the keyboard shortcut.
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmReportPayUpEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化状态
        On Error GoTo errProc
        m_strUserName = Trim(m_strUserName)
        If m_strUserName = "<所有>" Then m_strUserName = ""

        ' Every label is cleared first so that values left over from the designer never show in
        ' either mode.
        LabelT1.Text = "" : LabelT2.Text = "" : LabelT3.Text = "" : LabelT4.Text = ""
        LabelT5.Text = "" : LabelT6.Text = "" : LabelT7.Text = "" : LabelV1.Text = ""

        LabelV2.Text = "" : LabelV3.Text = "" : LabelV4.Text = "" : LabelV5.Text = ""
        LabelV6.Text = "" : LabelV7.Text = "" : LabelV8.Text = "" : LabelV9.Text = ""
        LabelVA.Text = ""

        If m_blnIsNewFlag = True Then
            LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            ' New mode shows the logged-in user as the operator, while view mode shows the stored
            ' m_strUserName.
            LabelT4.Text = Trim(main_ParamList.m_strUserName)
            LabelT5.Text = Trim(m_strRunName)
            LabelT6.Text = ""
            LabelT7.Text = ""
            LabelV1.Text = Trim(m_fltCashVal.ToString)
            LabelV2.Text = Trim(m_fltCreditVal.ToString)
            LabelV3.Text = Trim(m_fltVIPVal.ToString)
            LabelV4.Text = Trim(m_fltHangVal.ToString)
            LabelV5.Text = Trim(m_fltTicketVal.ToString)
            LabelV6.Text = Trim(m_fltOtherVal.ToString)
            LabelV8.Text = Trim(m_fltWXVal.ToString)
            LabelV9.Text = Trim(m_fltALIVal.ToString)
            LabelVA.Text = Trim(m_fltSMVal.ToString)
            ' For example, Cash 100, WX 50.5 and all others 0 give "150.5"; JudgePayUpSameList
            ' parses this text back into a number.
            LabelV7.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltWXVal + m_fltALIVal + m_fltSMVal + m_fltOtherVal).ToString)

            Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString) & " 秒"
            ' Starts the countdown that later disables confirmation.
            Timer1.Enabled = True
            Label13.Visible = True
            Button3.Visible = False

            Button1.Enabled = True
            ComboBox1.Enabled = True

            '初始化项目
            Call InitBasicItem()
        Else
            Timer1.Enabled = False
            Label13.Visible = False
            Button1.Enabled = False
            ' The check button is enabled only for unchecked records and shown only when the user
            ' holds the "men_bar494" right.
            If m_blnCheckFlag = False Then
                Button3.Enabled = True
            Else
                Button3.Enabled = False
            End If
            If (GetUserLimits("men_bar494")) Then
                Button3.Visible = True
            Else
                Button3.Visible = False
            End If
            LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT4.Text = Trim(m_strUserName)
            LabelT5.Text = Trim(m_strRunName)
            ' A year of 1900 marks a record that has not been checked.
            If m_datCheckTime.Year = 1900 Then
                LabelT6.Text = ""
            Else
                LabelT6.Text = m_datCheckTime.ToString("yyyy-MM-dd HH:mm:ss")
            End If
            LabelT7.Text = Trim(m_strCheckMan)
            LabelV1.Text = Trim(m_fltCashVal.ToString)
            LabelV2.Text = Trim(m_fltCreditVal.ToString)
            LabelV3.Text = Trim(m_fltVIPVal.ToString)
            LabelV4.Text = Trim(m_fltHangVal.ToString)
            LabelV5.Text = Trim(m_fltTicketVal.ToString)
            LabelV6.Text = Trim(m_fltOtherVal.ToString)
            LabelV8.Text = Trim(m_fltWXVal.ToString)
            LabelV9.Text = Trim(m_fltALIVal.ToString)
            LabelVA.Text = Trim(m_fltSMVal.ToString)
            LabelV7.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltWXVal + m_fltALIVal + m_fltSMVal + m_fltOtherVal).ToString)
            TextBox1.Text = Trim(m_strRemarks)

            ComboBox1.Text = m_strRunName
            ComboBox1.Enabled = False
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errProc

        ' Checking applies only to stored records; new mode hides this button anyway.
        If m_blnIsNewFlag = True Then Exit Sub

        If Button3.Enabled = True Then
            If MsgBox("确实要审核本次交款记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "审核——提示") = MsgBoxResult.Yes Then
                ' Records the check with the server's time and the logged-in user as checker.
                sqlstr = "UPDATE TR_PayUp_List SET CheckFlag=1,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo)
                If RunCommSql(sqlstr, True, False, False) = True Then
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        '初始化项目
        Dim strName, strType As String
        Dim intCount, i As Integer
        On Error GoTo errProc
        ' The leading blank entry lets the shift be cleared and makes the Count > 1 test in
        ' Button1 mean that real shifts exist.
        ComboBox1.Items.Add("")

        ' Loads shift names defined for this chain or shared with an empty Chain_No, sorted by
        ' OrderNo and then by name.
        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' Or Chain_No='')"
        sqlstr = sqlstr & " AND Item_Type='客房交款班次'"
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For i = 0 To (intCount - 1)
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                            strType = Trim(CStr(mds.Tables(0).Rows(i)("Item_Type")))
                        Else
                            strType = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            strName = Trim(CStr(mds.Tables(0).Rows(i)("Item_Name")))
                        Else
                            strName = ""
                        End If
                        ComboBox1.Items.Add(strName)
                    Next
                End If
            End If
            ' Clears the shared dataset so later queries start empty.
            mds.Clear()
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

End Class
