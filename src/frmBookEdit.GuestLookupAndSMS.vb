' Guest lookup and booking SMS for the booking edit form. GetGuestCheckInform runs one UNION query
' that returns counts tagged 1, 2 and 3 (history records, open orders and blacklist entries), then
' opens a dialog for each count that is not zero, in that order. The history dialog can overwrite
' TextBoxMB1 and its Tag, and the later dialogs read both. The two SMS buttons call SendBookSMS,
' which fills a stored template from form controls and room rows and inserts a queued row into
' Web_SMS_Item; each button then merges its message type into m_intSMSSendState and writes it to
' TR_Order_Inform.intSMS. The form-level fields sqlstr and mds are shared scratch space that each
' method overwrites, and most methods swallow errors through On Error GoTo and return their
' default result.
Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True once at least one count is non-zero and its dialogs have run. It returns False
    ''' for blank input, when there are no matches, or on any error. p_blnOnlyHis limits the query
    ''' to history; p_blnShowHisFlag = False leaves the history part out of the combined query.
    ''' </summary>
    Private Function GetGuestCheckInform(ByVal p_strFindText As String, Optional ByVal p_blnIsManID As Boolean = False, _
                                         Optional ByVal p_blnShowHisFlag As Boolean = True, _
                                         Optional p_blnOnlyHis As Boolean = False) As Boolean
        ''功能：统计当前客人入住统计
        ''参数：p_strFindText-查找的名称或者证件号码, p_blnIsManID-是否通过证件号码查找.
        On Error GoTo err_

        Dim blnValue As Boolean

        blnValue = False
        ' The trimmed text is used for the SQL and later passed to the dialogs. Whitespace-only
        ' input counts as empty, focuses TextBoxMB1 and returns False before any query runs.
        p_strFindText = Trim(p_strFindText)
        If p_strFindText.Length = 0 Then
            TextBoxMB1.Focus()
            Return blnValue
        End If

        Dim k, intCount, intHisCount, intReckCount, intBlackCount As Integer
        Dim intSqlId As Integer
        Dim strSqlText As String
        k = 0
        intSqlId = 0
        intHisCount = 0
        intReckCount = 0
        intBlackCount = 0
        ' Single quotes are doubled so the text can sit inside the quoted SQL literals built
        ' below; for example O'Neil becomes O''Neil.
        strSqlText = p_strFindText.Replace("'", "''")

        ' In history-only mode the query returns just the MRID 1 row, so intReckCount and
        ' intBlackCount stay 0 and only the history dialogs can open.
        If p_blnOnlyHis Then
            If p_blnIsManID Then
                sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount " & _
                                          "FROM TR_His_Custom_Inform WHERE His_IDNo='" & strSqlText & "'"
            Else
                sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount " & _
                                          "FROM TR_His_Custom_Inform WHERE His_Name='" & strSqlText & "'"
            End If
        Else
            If p_blnIsManID Then
                If p_blnShowHisFlag Then
                    sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount " & _
                                           "FROM TR_His_Custom_Inform WHERE His_IDNo='" & strSqlText & "' UNION "
                Else
                    sqlstr = ""
                End If

                ' The inner query groups by Order_No, so one order with three room rows for the
                ' same ID counts once. It keeps only orders with Order_State 0 or 1 and
                ' SelRoomState 2 that have room rows with Room_BillState 3.
                sqlstr = sqlstr & "SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount " & _
                                      "FROM(SELECT a.Order_No " & _
                                      "FROM TR_Order_Inform a,TR_Order_Room_List b"
                ' Blacklist rows match either the current chain number or an empty Chain_No. ORDER
                ' BY MRID gives the rows a fixed order, although the Select Case below does not
                ' depend on that order.
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 " & _
                                         "AND (b.Room_BillState=3) " & _
                                         "AND b.Man_IDNo='" & strSqlText & "' GROUP BY a.Order_No) t" & _
                                          " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount " & _
                                          "FROM TR_BlackList WHERE BlackIDNo='" & strSqlText & "'" & _
                                          " AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='')" & " ORDER BY MRID ASC"
            Else
                If p_blnShowHisFlag Then
                    sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount " & _
                                         "FROM TR_His_Custom_Inform WHERE His_Name='" & strSqlText & "' UNION "
                Else
                    sqlstr = ""
                End If

                ' Same query as the ID branch, but it matches by Man_Name and BlackName instead of
                ' the ID columns.
                sqlstr = sqlstr & " SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount " & _
                                     "FROM(SELECT a.Order_No " & _
                                      "FROM TR_Order_Inform a,TR_Order_Room_List b"
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 " & _
                                         "AND (b.Room_BillState=3) " & _
                                         "AND b.Man_Name='" & strSqlText & "' GROUP BY a.Order_No) t" & _
                                         " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount " & _
                                         "FROM TR_BlackList WHERE BlackName='" & strSqlText & "'" & _
                                          " AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='')" & " ORDER BY MRID ASC"
            End If
        End If
        ' mds is shared with the other methods here, so it is cleared and replaced on each query.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For k = 0 To mds.Tables(0).Rows.Count - 1
                        If Not IsDBNull(mds.Tables(0).Rows(k)("MRID")) Then
                            intSqlId = CInt(mds.Tables(0).Rows(k)("MRID"))
                        Else : intSqlId = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k)("MRCount")) Then
                            intCount = CInt(mds.Tables(0).Rows(k)("MRCount"))
                        Else : intCount = 0
                        End If
                        ' Each row sets one counter according to its MRID tag. A NULL MRID becomes
                        ' 0 and matches no case, so that row is ignored. A NULL count becomes 0.
                        Select Case intSqlId
                            Case 1
                                '历史人数或者预订人数
                                intHisCount = intCount
                            Case 2
                                intReckCount = intCount
                            Case 3
                                intBlackCount = intCount
                        End Select
                    Next
                End If
            End If
        End If

        ' When there are no matches at all, focus moves to TextBoxMB2 and no dialog opens.
        If intHisCount = 0 And intReckCount = 0 And intBlackCount = 0 Then
            TextBoxMB2.Focus()
            Return blnValue
        End If

        Dim strListNo As String
        Dim objHisShowForm As frmHisCustomSelOne
        Dim objHisSelList As frmHisCustomSelList
        '有历史人数
        If intHisCount > 0 Then
            ' strListNo stays empty unless the list picker below is confirmed. If it stays empty,
            ' the single-record dialog searches by the name or ID itself.
            strListNo = ""
            '如果多于1个
            If intHisCount > 1 Then
                ' With more than one history record, the user first picks one from a list.
                ' Cancelling leaves strListNo empty, and the single-record view then falls back to
                ' the original search.
                objHisSelList = New frmHisCustomSelList()
                objHisSelList.m_strDefText = Trim(p_strFindText)
                objHisSelList.ShowDialog()
                If objHisSelList.m_blnUpdateFlag Then
                    strListNo = Trim(objHisSelList.m_strSelListNo)
                End If
                objHisSelList.Dispose()
                objHisSelList = Nothing
            End If

            objHisShowForm = New frmHisCustomSelOne()
            ' A picked ListNo identifies the record directly, so the name and ID-mode fields are
            ' cleared. Otherwise the search text and p_blnIsManID are passed through.
            If strListNo.Length > 0 Then
                objHisShowForm.m_strListNo = Trim(strListNo)
                objHisShowForm.m_blnByManID = False
                objHisShowForm.m_strManName = ""
            Else
                objHisShowForm.m_strListNo = ""
                objHisShowForm.m_blnByManID = p_blnIsManID
                objHisShowForm.m_strManName = Trim(p_strFindText)
            End If
            objHisShowForm.ShowDialog()
            '更新信息
            If objHisShowForm.m_blnUpdateFlag Then
                ' On confirmation the chosen name fills both name boxes and its ID number goes
                ' into TextBoxMB1.Tag. The open-order and blacklist dialogs below read these two
                ' values, so a selection here changes what they look up.
                Me.TextBoxMB1.Text = Trim(objHisShowForm.m_strSelManName)
                Me.TextBoxMB2.Text = Trim(objHisShowForm.m_strSelManName)
                Me.TextBoxMB3.Text = Trim(objHisShowForm.m_strSelTelNo)
                Me.TextBoxMB4.Text = Trim(objHisShowForm.m_strSelCompany)
                Me.TextBoxMB1.Tag = Trim(objHisShowForm.m_strSelIDNo)
            End If
            objHisShowForm.Dispose()
            objHisShowForm = Nothing
        End If
        ' This runs after the history step, whether or not that step changed anything, and it uses
        ' the current TextBoxMB1 text and Tag instead of p_strFindText.
        If intReckCount > 0 Then
            Dim objReckShow As New frmCustomNoReckList()
            objReckShow.m_blnByManIDNo = p_blnIsManID
            objReckShow.m_strManName = Trim(Me.TextBoxMB1.Text)
            objReckShow.m_strManIDNo = Trim(Me.TextBoxMB1.Tag)
            objReckShow.ShowDialog()
            objReckShow.Dispose()
            objReckShow = Nothing
        End If
        ' The blacklist dialog opens last and gets the same name or ID inputs as the open-order
        ' dialog.
        If intBlackCount > 0 Then
            Dim fBlackShow As New frmBlackDisplay()
            fBlackShow.m_blnByManIDNo = p_blnIsManID
            fBlackShow.m_strManName = Trim(Me.TextBoxMB1.Text)
            fBlackShow.m_strManIDNo = Trim(Me.TextBoxMB1.Tag)
            fBlackShow.ShowDialog()
            fBlackShow.Dispose()
            fBlackShow = Nothing
        End If

        ' True means at least one dialog was shown; it does not mean the user confirmed anything.
        Return True
' Any runtime error jumps here, and the function returns False without showing the error.
err_:
        Err.Clear()
        Return blnValue
    End Function
    ''' <summary>
    ''' Sends the booking-confirmed SMS. m_intSMSSendState moves 0→1 or 2→3, and stays the same when
    ''' it is already 1 or 3. So 1 means confirmed sent, 2 means cancellation sent and 3 means both.
    ''' </summary>
    Private Sub ButtonSMS1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSMS1.Click
        On Error GoTo err_
        If Not ButtonSMS1.Enabled Then Exit Sub

        ' The button is disabled for the duration of the send, so a second click while it runs
        ' exits at the Enabled check above.
        ButtonSMS1.Enabled = False
        If TextBoxMB3.Enabled Then TextBoxMB3.Focus()
        If SendBookSMS(True) Then
            If m_intSMSSendState = 0 Then
                m_intSMSSendState = 1
            ElseIf m_intSMSSendState = 2 Then
                m_intSMSSendState = 3
            End If

            ShowTostMessage(Me, "已发送预订成功短信！", 1000, True)
            RefreshSMSButton()
            '更新操作
            sqlstr = "UPDATE TR_Order_Inform SET intSMS=" & m_intSMSSendState.ToString & " WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "'"
            RunCommSql(sqlstr, True, True, False)
        End If

        ButtonSMS1.Enabled = True
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Mirror of ButtonSMS1 for the cancellation SMS: the state moves 0→2 or 1→3. For example,
    ''' sending confirmed then cancelled goes 0→1→3.
    ''' </summary>
    Private Sub ButtonSMS2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSMS2.Click
        On Error GoTo err_
        If Not ButtonSMS2.Enabled Then Exit Sub

        ButtonSMS2.Enabled = False
        If TextBoxMB3.Enabled Then TextBoxMB3.Focus()
        If SendBookSMS(False) Then
            If m_intSMSSendState = 0 Then
                m_intSMSSendState = 2
            ElseIf m_intSMSSendState = 1 Then
                m_intSMSSendState = 3
            End If

            ShowTostMessage(Me, "已发送预订取消短信！", 1000, True)
            RefreshSMSButton()

            '更新操作
            sqlstr = "UPDATE TR_Order_Inform SET intSMS=" & m_intSMSSendState.ToString & " WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "'"
            RunCommSql(sqlstr, True, True, False)
        End If

        ButtonSMS2.Enabled = True
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Queues one SMS and returns True only if the insert succeeds. It returns False early when the
    ''' phone number is shorter than 10 characters, the template is disabled or shorter than 5
    ''' characters, or no room-type row has a positive count.
    ''' </summary>
    Private Function SendBookSMS(ByVal p_blnOK As Boolean) As Boolean
        '功能：发送订房成功的短信
        On Error GoTo err_

        Dim strTelNo As String
        Dim strPhoneNo As String
        Dim strSmSText As String
        Dim strRoomType As String
        Dim strRoomNo As String
        Dim strPlanDay As String
        Dim strPlanHour As String
        Dim strDays As String

        Dim blnFlag As Boolean

        Dim strTemp As String
        Dim intRoomNumb As Integer
        Dim k, intEnabled As Integer
        Dim i As Integer

        blnFlag = False
        strPhoneNo = Trim(Me.TextBoxMB3.Text)       '消费者电话
        If strPhoneNo.Length < 10 Then Return blnFlag

        Dim strTemplet As String
        strTemplet = ""
        intEnabled = 0
        '读取参数
        If p_blnOK Then
            ' Selects which template to load, the confirmed one or the cancelled one, by item
            ' name. Only the first returned row is read.
            sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='客房订房成功'"
        Else
            sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='客房订房取消'"
        End If
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Item_Temp")) Then
                        strTemplet = CStr(mds.Tables(0).Rows(0)("Item_Temp"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("EnabledFlag")) Then
                        intEnabled = CInt(mds.Tables(0).Rows(0)("EnabledFlag"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' An EnabledFlag of 0, or a missing or NULL flag, stops the send before any text is built.
        If intEnabled = 0 Then Return blnFlag
        If strTemplet.Length < 5 Then Return blnFlag

        '填充内容
        strRoomType = ""
        strSmSText = strTemplet
        ' Dates are formatted as yyyy-MM-dd and the hold time as HH:mm before they are substituted
        ' into the template.
        strTemp = DateTimeMB1.Value.ToString("yyyy-MM-dd")      '订房时间
        strPlanHour = DateTimeMB3.Value.ToString("HH:mm")       '保留时间
        strPlanDay = DateTimeMB2.Value.ToString("yyyy-MM-dd")   '保留到期时间
        strDays = Trim(Me.TextBoxMB6.Text)                      '保留天数
        intRoomNumb = Me.ListView1.Items.Count
        If intRoomNumb = 0 Then Return blnFlag
        strRoomType = ""
        ' Builds a count-plus-type list from ListView1, skipping the 合计: totals row and any row
        ' whose SubItems(4) count is not positive. For example, rows A with 2 and B with 0 give
        ' "2间A,".
        For k = 0 To intRoomNumb - 1
            strTelNo = Trim(Me.ListView1.Items(k).Text)
            If strTelNo <> "合计:" Then
                i = CInt(main_ParamList.StringToLong(Me.ListView1.Items(k).SubItems(4).Text))
                If i > 0 Then strRoomType = strRoomType & Trim(i.ToString) & "间" & strTelNo & ","
            End If
        Next
        ' A string shorter than 2 characters means no room type qualified. Otherwise the trailing
        ' comma is cut off next.
        If strRoomType.Length < 2 Then Return blnFlag
        strRoomType = Mid$(strRoomType, 1, strRoomType.Length - 1)

        strRoomNo = ""
        ' Room numbers are joined with a leading slash on each one; for example rooms 101 and 102
        ' give "/101/102", which the Mid$ step below turns into "101/102".
        sqlstr = "SELECT Room_No FROm TR_Order_Room_List WHERE ORDER_NO='" & m_strOrderNo.Replace("'", "''") & "' ORDER BY Room_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intRoomNumb = mds.Tables(0).Rows.Count
                    For k = 0 To intRoomNumb - 1
                        If Not IsDBNull(mds.Tables(0).Rows(k)("Room_No")) Then
                            strTelNo = CStr(mds.Tables(0).Rows(k)("Room_No"))
                            strRoomNo = strRoomNo & "/" & strTelNo
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        If strRoomNo.Length > 1 Then strRoomNo = Mid$(strRoomNo, 2)

        ''填充内容值
        strSmSText = strSmSText.Replace("[%宾客名称%]", Trim(Me.TextBoxMB1.Text))
        ' Each bracketed placeholder is replaced wherever it appears, and a placeholder not in the
        ' template is simply left out. The room-number placeholder is only replaced when at least
        ' one room exists, so otherwise it stays in the text.
        strSmSText = strSmSText.Replace("[%预订单号%]", m_strOrderNo)
        strSmSText = strSmSText.Replace("[%预订房型%]", strRoomType)
        strSmSText = strSmSText.Replace("[%预订日期%]", strTemp)
        strSmSText = strSmSText.Replace("[%保留时间%]", strPlanHour)
        strSmSText = strSmSText.Replace("[%截止日期%]", strPlanDay)
        strSmSText = strSmSText.Replace("[%分店名称%]", main_ParamList.m_strCurrentChainName)
        strSmSText = strSmSText.Replace("[%分店地址%]", main_ParamList.m_strCurrentChainAddres)
        strSmSText = strSmSText.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
        strSmSText = strSmSText.Replace("[%预住天数%]", strDays)
        If strRoomNo.Length > 0 Then strSmSText = strSmSText.Replace("[%房号%]", strRoomNo)

        ' The two inserts differ only in their Remarks value. The row is stored with SMS_State 0
        ' and SMS_IsGroup 1; this method only writes the row and does not send the message itself.
        If p_blnOK Then
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,VIP_SubNo,VIP_SubName,Remarks,"
            sqlstr = sqlstr & "BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup) VALUES(GETDATE(),0,'" & strPhoneNo.Replace("'", "''") & "'"
            sqlstr = sqlstr & ",'" & strSmSText.Replace("'", "''") & "',GETDATE(),'" & main_ParamList.m_strCurrentChainNo.Replace("'", "''") & "','','','订房成功','',0,'','','',1)"
        Else
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,VIP_SubNo,VIP_SubName,Remarks,"
            sqlstr = sqlstr & "BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup) VALUES(GETDATE(),0,'" & strPhoneNo.Replace("'", "''") & "'"
            sqlstr = sqlstr & ",'" & strSmSText.Replace("'", "''") & "',GETDATE(),'" & main_ParamList.m_strCurrentChainNo.Replace("'", "''") & "','','','订房取消','',0,'','','',1)"
        End If

        ' The usage log entry is written only after the insert reports success.
        If RunCommSql(sqlstr, True, False, False) Then
            If p_blnOK Then
                WriteUsedInform("发送预订成功短信")
            Else
                WriteUsedInform("发送预订取消短信")
            End If
            Return True
        End If

        Return blnFlag
err_:
        Err.Clear()
        Return blnFlag
    End Function

    ''' <summary>
    ''' Picks a rate code. On confirmation it recalculates free room types, and for an order that
    ''' already exists it saves the order and its room prices straight away.
    ''' </summary>
    Private Sub ButtonT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        ''查询修改散客的房价代码
        On Error GoTo err_

        Dim fForm As frmRateNameList
        fForm = New frmRateNameList()
        fForm.m_blnRateNameFlag = True
        fForm.m_strSelRateName = Trim(Me.TextBoxP1.Text)
        fForm.ShowDialog()
        If fForm.m_blnUpdateFlag Then
            Me.TextBoxP1.Text = Trim(fForm.m_strSelRateName)
            RefreshRoomTypeFree()
            If Not m_blnNewFlag Then
                '保存预订单信息和房间价格信息
                SaveOrderInform()
                SaveCurrentBookRoomTypePrice()
                WriteUsedInform("选择价格代码:" & Trim(Me.TextBoxP1.Text) & ",应用所有房间协议价格.预订")
                ' The check-in room list is refreshed only when tab 0 or tab 1 is showing. On any
                ' other tab, m_blnIsRefreshRoomList is cleared instead of refreshing now.
                If Me.SuperTabControl1.SelectedTabIndex = 0 Or Me.SuperTabControl1.SelectedTabIndex = 1 Then
                    RefreshCheckInRoomList()
                Else
                    m_blnIsRefreshRoomList = False
                End If
            End If
        End If

        fForm.Dispose()
        fForm = Nothing
        ' Focus returns to TextBoxMB1 whether the dialog was confirmed or cancelled.
        If TextBoxMB1.Enabled Then TextBoxMB1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Works only on tab 1 with a row selected in ListViewA2. The room number comes from the item
    ''' text and the bill list number from its Tag; with no room it exits without opening the
    ''' dialog.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ''预制房卡
        On Error GoTo err_

        Dim strRoomNo, strBListNo As String
        strRoomNo = ""
        strBListNo = ""
        If Me.SuperTabControl1.SelectedTabIndex = 1 Then
            If Me.ListViewA2.Items.Count > 0 AndAlso Me.ListViewA2.SelectedItems.Count > 0 Then
                strRoomNo = Trim(Me.ListViewA2.SelectedItems(0).Text)
                strBListNo = Trim(CStr(Me.ListViewA2.SelectedItems(0).Tag))
            End If
        End If

        If strRoomNo = "" Then Exit Sub

        Dim fFormL As New frmLockReader
        fFormL.m_strOrderNo = Trim(Me.m_strOrderNo)
        fFormL.m_strRoomNo = Trim(strRoomNo)
        fFormL.m_strBListNo = Trim(strBListNo)
        ' The lock dialog gets the order number, room and bill list number, and is flagged as
        ' being opened from a booking.
        fFormL.m_blnIsBookFlag = True
        fFormL.ShowDialog(Me)
        Dim blnUpdate As Boolean
        blnUpdate = fFormL.m_blnUpdateFlag
        fFormL.Dispose()
        fFormL = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' A double-click does the same as clicking ButtonR2.
    ''' </summary>
    Private Sub ListViewA1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewA1.DoubleClick
        Call ButtonR2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Looks for other active orders (Order_State below 2) whose OTA order number contains the
    ''' entered text. When editing, the current order is excluded.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ''查找是否存在相同新订单号的OTA订单
        On Error GoTo err_

        Dim strOrderNo As String
        strOrderNo = Trim(TextBoxMB7.Text)
        ' The prompt text 订单号： in the box is treated as empty input. Anything shorter than 2
        ' characters focuses the box and does nothing else.
        If strOrderNo = "订单号：" Then strOrderNo = ""
        If strOrderNo.Length < 2 Then
            TextBoxMB7.Focus()
            Exit Sub
        End If

        Dim strValue As String
        strValue = ""

        Dim blnFindFlag As Boolean
        Dim dtmCheckIn As Date
        blnFindFlag = False
        ' LIKE with wildcards on both sides matches part of the number, so "12" also finds "A123".
        sqlstr = "SELECT Order_No,Custom_Name,CheckInTime FROM TR_Order_Inform WHERE Order_State<2 And OTAOrderNo LIKE '%" & strOrderNo.Replace("'", "''") & "%'"
        If m_blnNewFlag = False Then
            sqlstr = sqlstr & " And Order_No<>'" & Trim(m_strOrderNo).Replace("'", "''") & "'"
        End If
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first matching row is shown. A NULL column still prints its label with
                ' an empty value.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Order_No")) Then
                        strValue = "单号：" & Trim(CStr(mds.Tables(0).Rows(0)("Order_No"))) & ControlChars.NewLine
                    Else
                        strValue = "单号：" & ControlChars.NewLine
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Name")) Then
                        strValue = strValue & "名称：" & Trim(CStr(mds.Tables(0).Rows(0)("Custom_Name"))) & ControlChars.NewLine
                    Else
                        strValue = strValue & "名称：" & ControlChars.NewLine
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("CheckInTime")) Then
                        dtmCheckIn = CDate(mds.Tables(0).Rows(0)("CheckInTime"))
                        strValue = strValue & "抵店：" & dtmCheckIn.ToString("yyyy-MM-dd") & ControlChars.NewLine
                    Else
                        strValue = strValue & "抵店：" & ControlChars.NewLine
                    End If
                    MsgBox("已经存在如下信息：" & ControlChars.NewLine & ControlChars.NewLine & strValue, MsgBoxStyle.Information, "提示")
                    blnFindFlag = True
                End If
            End If
            mds.Clear()
        End If

        ' The short "nothing found" message appears only when no row was displayed.
        If blnFindFlag = False Then
            ShowTostMessage(Me, "没有发现查找信息！", 500, True)
        End If

        TextBoxMB7.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the 1-based position of the first ListView1 row whose trimmed text equals
    ''' p_strRoomType, or 0 when the list is empty, nothing matches or an error occurs. For example,
    ''' a match at k = 1 returns 2.
    ''' </summary>
    Private Function GetRoomTypeIndex(ByVal p_strRoomType As String) As Integer
        ''功能：获取当前房型的下拉菜单的索引值
        On Error GoTo err_

        Dim k, intRoomNumb As Integer
        intRoomNumb = 0
        Dim intTemp As Integer
        intTemp = Me.ListView1.Items.Count
        If intTemp < 1 Then
            Return intRoomNumb
        End If

        For k = 0 To intTemp - 1
            If Trim(Me.ListView1.Items(k).Text) = p_strRoomType Then
                intRoomNumb = k + 1
                Exit For
            End If
        Next

        Return intRoomNumb
err_:
        Err.Clear()
        Return intRoomNumb
    End Function

    ''' <summary>
    ''' Shows p_strText in ComboBoxMB2 and adds it as a new item when no existing item matches.
    ''' Items are trimmed before the comparison but p_strText is not, and the text that gets set is
    ''' trimmed.
    ''' </summary>
    Private Sub SetComboxText(ByVal p_strText As String)
        ''功能：设置预订单来源
        On Error GoTo err_

        Dim k, intNumb As Integer
        Dim blnFlag As Boolean

        blnFlag = False
        intNumb = Me.ComboBoxMB2.Items.Count
        For k = 0 To intNumb - 1
            If Trim(CStr(Me.ComboBoxMB2.Items(k))) = p_strText Then
                blnFlag = True
                Exit For
            End If
        Next

        If blnFlag = False Then Me.ComboBoxMB2.Items.Add(p_strText)
        Me.ComboBoxMB2.Text = Trim(p_strText)

        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
