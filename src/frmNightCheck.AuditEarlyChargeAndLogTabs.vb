' Builds the night-audit tabs of frmNightCheck. One list shows the order rooms whose room
' selection falls between the night-audit and settlement times of the hotel date. Two buttons
' submit the night-audit confirmation and the past-midnight room charge as stored procedures, and
' two lists show the logs of both kinds of run. Every query is built into the form-level sqlstr
' string, run through GetDateSet or RunCommSql, and read back through the shared mds data set,
' which each list routine clears after filling its ListView. The log tab and the fourth tab load
' only the first time they are selected, marked through the tab's Tag; after that, new data comes
' only from their refresh buttons. Errors inside a routine jump to a handler that clears them, so
' a failing query leaves a list only as full as it got.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmNightCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds ListView1 from the room lines of the current chain's orders whose SelectRoomTime
    ''' lies strictly between the night-audit time and the settlement time on the hotel date in
    ''' DateTimeB1, then reselects the row index that was selected before, if it still exists.
    ''' </summary>
    Private Sub RefreshOrderRoomList()
        On Error GoTo ErrorHandler
        Dim I As Integer
        Dim intRecordRow As Integer
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim strTemp As String
        Dim datTemp As Date
        Dim dblTemp As Double
        Dim intTemp1 As Integer
        Dim strTime As String
        Dim strSettleTime As String

        ' Remembers the selected row's index before clearing. With no selection it stays 0, so the
        ' first row is selected whenever any row loads.
        intTemp1 = 0
        If ListView1.SelectedItems.Count > 0 Then intTemp1 = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()


        ' Both bounds combine the calendar date from DateTimeB1 with only the time of day from
        ' m_datNightTimeB and m_datSettleTimeB, giving yyyy-MM-dd HH:mm:ss strings on one day. If
        ' the night time is not earlier than the settle time, no row can satisfy both strict
        ' comparisons.
        strTime = DateTimeB1.Value.ToString("yyyy-MM-dd") & " " & m_datNightTimeB.ToString("HH:mm:ss")
        strSettleTime = DateTimeB1.Value.ToString("yyyy-MM-dd") & " " & m_datSettleTimeB.ToString("HH:mm:ss")

        sqlstr = "SELECT a.ListNo,a.Order_No,a.Room_No,a.Man_Name,a.Room_Type,b.Custom_Type,a.Sited_LongFlag,a.Sited_TimeFlag,a.Sited_FreeFlag,a.RoomPrice,"
        sqlstr = sqlstr & "a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,b.Vip_SubNo,b.Custom_No,a.Remarks,a.HadNightCheck FRom TR_Order_Room_List a,TR_Order_Inform b"
        ' Joins each room line to its order header and filters Order_State and Room_BillState by
        ' the fixed codes shown. The chain number has its single quotes doubled so it stays inside
        ' its literal.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State<>2) AND a.Room_BillState=4"
        sqlstr = sqlstr & " AND a.SelectRoomTime>'" & strTime & "' AND a.SelectRoomTime<'" & strSettleTime & "' AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
            ' Sorting by order number and then ListNo keeps the room lines of one order together,
            ' in their own order.
            sqlstr = sqlstr & " Order By a.Order_No,a.ListNo ASC"

        ' mds and sqlstr are form-level fields shared with the other routines here, so the
        ' previous data set is cleared before it is replaced.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecordRow = mds.Tables(0).Rows.Count
                If intRecordRow > 0 Then
                    intRecordRow = intRecordRow - 1
                    ' Each row becomes one ListViewItem. The order of the SubItems.Add calls fixes
                    ' which column each value lands in, and a null field still adds a single space
                    ' so the later columns stay aligned.
                    For I = 0 To intRecordRow
                        objListItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Order_No")) Then
                            objListItem.Text = Trim(mds.Tables(0).Rows(I).Item("Order_No"))
                        Else
                            objListItem.Text = " "
                        End If
                        ' ListNo is kept in Tag as text, or "0" when null, so code that reads the
                        ' selected item can find the room line without a visible column.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            objListItem.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString)
                        Else
                            objListItem.Tag = "0"
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Room_No")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Room_No")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Man_Name")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Man_Name")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Room_Type")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Room_Type")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Custom_Type")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Custom_Type")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If
                        ' The rent kind starts as 日租, and each later positive flag overwrites it,
                        ' so the free flag beats the hourly flag, which beats the long-stay flag.
                        ' For example, Sited_LongFlag=1 with Sited_TimeFlag=1 shows 钟点.
                        strTemp = "日租"

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(I).Item("Sited_LongFlag") > 0 Then
                                strTemp = "长包"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(I).Item("Sited_TimeFlag") > 0 Then
                                strTemp = "钟点"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(I).Item("Sited_FreeFlag") > 0 Then
                                strTemp = "免费"
                            End If
                        End If
                        objListItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RoomPrice")) Then
                            ' RoomPrice is converted to Double, so the column shows the number's
                            ' default ToString form rather than the database's formatting.
                            dblTemp = mds.Tables(0).Rows(I).Item("RoomPrice")
                            objListItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("SelectRoomTime")) Then
                            datTemp = mds.Tables(0).Rows(I).Item("SelectRoomTime")
                            ' Mid from position 3 drops the first two digits of the year, so
                            ' yyyy-MM-dd HH:mm is shown as yy-MM-dd HH:mm. The same applies to
                            ' Cancel_Date below.
                            objListItem.SubItems.Add(Mid(datTemp.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Cancel_Date")) Then
                            datTemp = mds.Tables(0).Rows(I).Item("Cancel_Date")
                            objListItem.SubItems.Add(Mid(datTemp.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_Days")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Sited_Days").ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Vip_SubNo")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Vip_SubNo")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Custom_No")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Custom_No")))
                        Else
                            objListItem.SubItems.Add(" ")

                        End If


                        ' The audit column stays blank unless HadNightCheck is positive. Audited
                        ' rows also get a WhiteSmoke background, and UseItemStyleForSubItems makes
                        ' the whole row use it.
                        strTemp = " "

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HadNightCheck")) Then
                            If mds.Tables(0).Rows(I).Item("HadNightCheck") > 0 Then
                                strTemp = "已审"
                                objListItem.BackColor = Color.WhiteSmoke
                                objListItem.UseItemStyleForSubItems = True
                            End If
                        End If
                        objListItem.SubItems.Add(strTemp)

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Remarks")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Remarks")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        Me.ListView1.Items.Add(objListItem)
                    Next
                End If
            End If
            ' The rows are already copied into the list at this point, so the shared data set is
            ' emptied here.
            mds.Clear()
        End If

        ' Reselects the remembered index only when the new list is long enough; a shorter list
        ' leaves nothing selected.
        If ListView1.Items.Count > intTemp1 Then
            ListView1.Items(intTemp1).Selected = True
        End If


        '---End of Code

        Exit Sub
' Any error is cleared and the routine returns, keeping whatever rows were added before the
' failure.
ErrorHandler:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens the print-settings dialog over ListView1, with a title and a subtitle built from the
    ''' hotel date, the system time in DateTimeB2 and the operator name. When the dialog reports
    ''' that its settings were saved, the Boolean from ReadReportConfigSub decides whether the
    ''' column headers become clickable.
    ''' </summary>
    Private Sub ButtonB2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonB2.Click
        On Error GoTo ErrorHandler
        Dim objFormPrintSet As New frmListViewPrintSet
        objFormPrintSet.m_objListView = ListView1
        objFormPrintSet.m_strReportTitle = "凌晨房住房列表"
        objFormPrintSet.m_strReportSubTitle = "酒店日期:" & Me.DateTimeB1.Value.ToString("yyyy-MM-dd") & ", 系统时间:" & DateTimeB2.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(main_ParamList.m_strUserName)
        objFormPrintSet.ShowDialog()

        If objFormPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        objFormPrintSet.Dispose()
        objFormPrintSet = Nothing

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Submits the night-audit confirmation for the current chain. If the server then reports a
    ''' later system date, it runs the follow-up report procedures for the day before that date.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo ErrorHandler
        ' Returning when the button is already disabled stops a second click from starting another
        ' run. After a successful submission the button stays disabled; it is re-enabled when the
        ' user answers No, when the command fails, or after an error.
        If Not ButtonA1.Enabled Then
            Exit Sub
        End If
        ButtonA1.Enabled = False
        If VB.MsgBox("确实要提交夜审确认吗？", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "提示——夜审确认") = MsgBoxResult.Yes Then
            ' TR_AutoCheckNight takes the chain number, the operator name and the fixed flag 1,
            ' each text value with its single quotes doubled.
            sqlstr = "EXECUTE TR_AutoCheckNight '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "',1"
            If RunCommSql(sqlstr, True, False, False) Then
                Dim blnNightCheckRunFlag As Boolean = False '夜审处理标识
                Dim datLastDate As Date
                ' Whether the audit actually ran is judged by reading the server's SystemDate
                ' afterwards. Only a date later than the one already in DateTimeA1 sets the run
                ' flag and moves DateTimeA1 to the new date.
                sqlstr = "SELECT SystemDate FROM TR_Night_Date WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("SystemDate")) Then
                                datLastDate = CDate(mds.Tables(0).Rows(0).Item("SystemDate"))
                                If datLastDate.Date > Me.DateTimeA1.Value.Date Then
                                    Me.DateTimeA1.Value = datLastDate
                                    blnNightCheckRunFlag = True
                                End If
                            End If
                        End If
                    End If
                    mds.Clear()
                End If

                Dim strSourceNo As String = ""
                ' The follow-up procedures run only when the date moved and its year is above
                ' 2010, and each one is given the day before the new system date.
                If blnNightCheckRunFlag AndAlso datLastDate.Year > 2010 Then
                    datLastDate = datLastDate.AddDays(-1)
                    sqlstr = "EXECUTE TR_AutoReportSitedList '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & datLastDate.ToString("yyyy-MM-dd") & "'"
                    ' Each procedure runs even if an earlier one failed, and each appends its
                    ' label plus OK or FL to strSourceNo. This builds a comma-separated summary in
                    ' the order the procedures are called.
                    If RunCommSql(sqlstr, True, False, False) Then
                        strSourceNo = "住房明细表OK"
                    Else
                        strSourceNo = "住房明细表FL"
                    End If
                    sqlstr = "EXECUTE TR_SaveNightCheckSited '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & datLastDate.ToString("yyyy-MM-dd") & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        strSourceNo = strSourceNo & ",夜审住客表OK"
                    Else
                        strSourceNo = strSourceNo & ",夜审住客表FL"
                    End If

                    sqlstr = "EXECUTE TR_SaveNightDayReport '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & datLastDate.ToString("yyyy-MM-dd") & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        strSourceNo = strSourceNo & ",营业日报表OK"
                    Else
                        strSourceNo = strSourceNo & ",营业日报表FL"
                    End If

                    sqlstr = "EXECUTE TR_AutoCheckNightReport '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & datLastDate.ToString("yyyy-MM-dd") & "',1"
                    If RunCommSql(sqlstr, True, False, False) Then
                        strSourceNo = strSourceNo & ",夜审报表OK"
                    Else
                        strSourceNo = strSourceNo & ",夜审报表FL"
                    End If

                    sqlstr = "EXECUTE TR_AutoReportCustomSource '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & datLastDate.ToString("yyyy-MM-dd") & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        strSourceNo = strSourceNo & ",客源渠道OK"
                    Else
                        strSourceNo = strSourceNo & ",客源渠道FL"
                    End If
                End If

                ' The log line uses DateTimeA1, which already holds the new system date whenever
                ' the run was detected.
                If blnNightCheckRunFlag Then
                    WriteUsedInform("夜审处理:夜审确认,酒店日期:" & Me.DateTimeA1.Value.ToString("yyyy-MM-dd") & ",已执行")
                    ' strSourceNo is empty unless the report block ran; if it ran, the text is at
                    ' least one label plus OK or FL. The length test therefore chooses the
                    ' six-second message with the summary over the plain two-second one.
                    If strSourceNo.Length > 2 Then
                        ShowTostMessage(Me, "已成功提交夜审确认,并已成功执行完成！" & vbCrLf & vbCrLf & strSourceNo, 6000, True)
                    Else
                        ShowTostMessage(Me, "已成功提交夜审确认,并已成功执行完成！", 2000, True)
                    End If

                Else
                    ' When the date did not move, the command was accepted but the server did not
                    ' carry it out, and both the message and the log record it as not executed.
                    ShowTostMessage(Me, "已成功提交夜审确认,服务器未处理提交指令！", 2000, True)
                    WriteUsedInform("夜审处理:夜审确认,酒店日期:" & Me.DateTimeA1.Value.ToString("yyyy-MM-dd") & ",未执行")
                End If
                ' Leaving here skips the re-enable below, so the button stays disabled after a
                ' successful submission.
                Exit Sub
            End If
        End If

        ' Reached when the user answers No or the TR_AutoCheckNight command fails, so the user can
        ' try again.
        Me.ButtonA1.Enabled = True
        Exit Sub
ErrorHandler:
        Me.ButtonA1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Submits the past-midnight room charge through TR_AutoCheckMorning with the chain number, the
    ''' operator name and the flag 1, and logs it against the hotel date in DateTimeB1.
    ''' </summary>
    Private Sub ButtonB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        On Error GoTo ErrorHandler
        ' There is no Enabled guard here, and the button is re-enabled only when the user answers
        ' No. After a confirmed submission it stays disabled, whether or not the command succeeds,
        ' and it also stays disabled after an error.
        Me.ButtonB1.Enabled = False
        If VB.MsgBox("确实要提交 过凌晨房费 吗？", CType(VB.MsgBoxStyle.YesNo + VB.MsgBoxStyle.Question, VB.MsgBoxStyle), "提示——夜审确认") = MsgBoxResult.Yes Then
            sqlstr = "EXECUTE TR_AutoCheckMorning '" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "',1"
            If RunCommSql(sqlstr, True, False, False) Then
                ShowTostMessage(Me, "已成功提交过凌晨房费,并已成功执行完成！", 2000, True)
                WriteUsedInform("夜审处理:过凌晨房费,酒店日期:" & Me.DateTimeB1.Value.ToString("yyyy-MM-dd"))
            End If
        Else
            Me.ButtonB1.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Fills ListView4 from TR_Night_Check_List when p_blnIsNightCheck is True, otherwise ListView5
    ''' from TR_Night_Rent_List. Both use the same columns and the same selection-restore steps as
    ''' RefreshOrderRoomList.
    ''' </summary>
    Private Sub RefreNightCheckList(ByVal p_blnIsNightCheck As Boolean)
        On Error GoTo ErrorHandler
        Dim I As Integer
        Dim intRecordRow As Integer
        Dim objListItem As System.Windows.Forms.ListViewItem
        Dim strTemp As String
        Dim datTemp As Date
        Dim intTemp1 As Integer
        Dim objListview As ListView

        If p_blnIsNightCheck Then
            objListview = Me.ListView4
        Else
            objListview = Me.ListView5
        End If
        intTemp1 = 0

        If objListview.SelectedItems.Count > 0 Then intTemp1 = objListview.SelectedItems(0).Index
        objListview.Items.Clear()

        If p_blnIsNightCheck Then
            ' The lower bound uses only the date part of DateTimeE1, so it starts at midnight,
            ' while the upper bound keeps DateTimeE2's full time. A TradeTime equal to either
            ' bound is included.
            sqlstr = "SELECT * FROM TR_Night_Check_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'" & " AND TradeTime>='" & DateTimeE1.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " AND TradeTime<='" & DateTimeE2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = "SELECT * FROM TR_Night_Rent_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'" & " AND TradeTime>='" & DateTimeE1.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " AND TradeTime<='" & DateTimeE2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If

        ' The combo text selects DoTypeID 0 or 1. Any other text adds no filter, so both kinds are
        ' listed.
        Select Case Trim(ComboBox1.Text)
            Case "夜审处理"
                sqlstr = sqlstr & " AND DoTypeID=0"
            Case "凌晨房费"
                sqlstr = sqlstr & " AND DoTypeID=1"
        End Select

        sqlstr = sqlstr & " Order By ListNo ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecordRow = mds.Tables(0).Rows.Count
                If intRecordRow > 0 Then
                    intRecordRow = intRecordRow - 1
                    For I = 0 To intRecordRow
                        objListItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("CheckDate")) Then
                            datTemp = mds.Tables(0).Rows(I).Item("CheckDate")
                            objListItem.Text = datTemp.ToString("yyyy-MM-dd")
                        Else
                            objListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            objListItem.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString)
                        Else
                            objListItem.Tag = "0"
                        End If

                        ' Rows default to 夜审处理, including rows with a null DoTypeID. Only DoTypeID
                        ' 1 is labelled 凌晨房费 and tinted AntiqueWhite across the whole row.
                        strTemp = "夜审处理"

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("DoTypeID")) Then
                            If mds.Tables(0).Rows(I).Item("DoTypeID") = 1 Then
                                strTemp = "凌晨房费"
                                objListItem.BackColor = Color.AntiqueWhite
                                objListItem.UseItemStyleForSubItems = True
                            End If
                        End If
                        objListItem.SubItems.Add(strTemp)

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("UserName")) Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("UserName")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("TradeTime")) Then
                            datTemp = mds.Tables(0).Rows(I).Item("TradeTime")
                            objListItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        objListview.Items.Add(objListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection index if the reloaded list still has that many rows.
        If objListview.Items.Count > intTemp1 Then
            objListview.Items(intTemp1).Selected = True

        End If
        '---End of Code

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Although named ButtonX3, this handler is wired to ButtonE1. It reloads both log lists with
    ''' the current date range and type filter.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonE1.Click
        RefreNightCheckList(True)
        RefreNightCheckList(False)
    End Sub

    ''' <summary>
    ''' Tabs 2 and 3 load their data the first time they are selected. An empty Tag means not yet
    ''' loaded, and setting it to "1" before loading stops later selections from reloading.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        Select Case TabControl1.SelectedTabIndex
            Case 2
                If Trim(TabControl1.Tabs(2).Tag) = "" Then
                    TabControl1.Tabs(2).Tag = "1"
                    RefreNightCheckList(True)
                    RefreNightCheckList(False)
                End If
            Case 3
                If Trim(TabControl1.Tabs(3).Tag) = "" Then
                    TabControl1.Tabs(3).Tag = "1"
                    ' Runs ButtonF1's click handler as the first load of tab 3, passing this
                    ' event's sender and arguments through.
                    ButtonF1_Click(sender, e)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Reloads ListView1 using the current DateTimeB1 date and the night-audit and settlement
    ''' times.
    ''' </summary>
    Private Sub ButtonB4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonB4.Click
        RefreshOrderRoomList()
    End Sub

End Class
