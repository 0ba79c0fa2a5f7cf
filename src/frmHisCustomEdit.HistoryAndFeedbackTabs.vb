' Holds the history and feedback tabs of the customer history edit form, keyed by m_strListNo.
' Enter moves focus through the text boxes, Button3 reruns a stored procedure and reloads the
' housing totals, and each Timer1 tick loads the past-stay list and then the feedback and visit
' lists. RefreshOrderRoomList loads per-room score sums into m_Rst before it builds its rows,
' because GetBillRoomScoreVal reads and removes rows from that set. ButtonM1 to ButtonM3 appear
' only on tabs 3 and 4; they open frmHisCustomItemEdit or delete a row, then reload just the list
' that tab shows. Errors in every handler here go to a label that clears the error and exits
' without any message.
Partial Public Class frmHisCustomEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' When true, the form is adding a new customer record rather than editing one.
    ''' </summary>
    Public m_blnNewFlag As Boolean  '是否新增标志
    ''' <summary>
    ''' Customer key used in every query here. It passes through CLng(Val(Trim())), so text that is
    ''' not a number becomes 0.
    ''' </summary>
    Public m_strListNo As String    '笔号
    Public m_blnUpdateFlag As Boolean   '更新标志

    ''' <summary>
    ''' Score sums per room ListNo, filled by RefreshOrderRoomList and used up row by row by
    ''' GetBillRoomScoreVal.
    ''' </summary>
    Private m_Rst As DataSet    '数据集

    Friend WithEvents TextBoxX7 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX6 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelT5 As System.Windows.Forms.Label
    Friend WithEvents LabelT4 As System.Windows.Forms.Label
    Friend WithEvents LabelT3 As System.Windows.Forms.Label
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents ListView3 As ListViewDoubleBuffered
    Friend WithEvents ButtonM3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonM1 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Enter moves focus in the order ComboBox4, TextBoxX2, TextBoxX3, TextBoxX5, TextBoxX4,
    ''' TextBoxX6, TextBoxX7. The handlers below set that order, so X5 comes before X4.
    ''' </summary>
    Private Sub ComboBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            TextBoxX3.Focus()
        End If
    End Sub

    Private Sub TextBoxX3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            ' This skips TextBoxX4; X4 gets focus only after X5, as set in the TextBoxX5 handler
            ' below.
            TextBoxX5.Focus()
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            TextBoxX6.Focus()
        End If
    End Sub

    Private Sub TextBoxX5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            TextBoxX4.Focus()
        End If
    End Sub

    Private Sub TextBoxX6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX6.KeyDown
        'Enter键
        If e.KeyCode = Keys.Enter Then
            TextBoxX7.Focus()
        End If
    End Sub

    '刷新住房统计
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Any failure in the procedure call or the read jumps to Error_Control, which clears the
        ' error, so the user sees no message.
        On Error GoTo Error_Control
        ' The procedure is called with the numeric customer key. A key that is not a number is
        ' sent as 0.
        sqlstr = "EXECUTE TR_RefreshHisCustomValue " & CLng(Val(Trim(m_strListNo)))
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The labels are blanked first, so a missing row or a NULL column shows empty text
            ' instead of the old figures.
            LabelT3.Text = ""
            LabelT4.Text = ""
            LabelT5.Text = ""
            sqlstr = "SELECT His_SumCount,His_SumRooms,His_SumValue FROM TR_His_Custom_Inform WHERE ListNo=" & CLng(Val(Trim(m_strListNo)))
            ' mds is reused by several methods, so it is cleared before the new result is put in
            ' it.
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("His_SumCount")) Then
                            LabelT3.Text = Trim(mds.Tables(0).Rows(0)("His_SumCount").ToString)
                        Else
                            LabelT3.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("His_SumRooms")) Then
                            LabelT4.Text = Trim(mds.Tables(0).Rows(0)("His_SumRooms").ToString)
                        Else
                            LabelT4.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("His_SumValue")) Then
                            LabelT5.Text = Trim(mds.Tables(0).Rows(0)("His_SumValue").ToString)
                        Else
                            LabelT5.Text = ""
                        End If
                    End If
                End If
                ' The data is emptied after use, so it stays out of memory until the next query
                ' fills it.
                mds.Clear()
            End If
            ' The toast appears whenever the procedure call succeeds, even if the SELECT that
            ' follows returns no row.
            ShowTostMessage(Me, "已成功刷新客史档案住房统计信息！", 1500, True)
        End If
        Exit Sub
Error_Control:
        Err.Clear()     '清除错误
    End Sub

    '刷新老账表
    Private Sub RefreshOrderRoomList()
        ' Rebuilds ListView1 with up to 100 settled stays for this customer in the current chain,
        ' newest ListNo first, and puts the old selection back by index.
        Dim rk As System.DateTime
        Dim rd As Double
        Dim lvx As System.Windows.Forms.ListViewItem
        Dim rTotalNum, i As Integer, RecordNum As Integer, rBListNo As Long
        Dim strSqlstr As String
        On Error GoTo Error_Control
        ' The selected row index is kept so the same position can be selected again after the list
        ' is rebuilt.
        RecordNum = 0
        If ListView1.SelectedItems.Count > 0 Then     '如果选择了某行
            RecordNum = ListView1.SelectedItems(0).Index   '获取被选择的笔数
        End If
        ListView1.Items.Clear()

        '联合查询订房信息表和客人订房结账表
        sqlstr = "SELECT TOP 100 a.ListNo,a.Order_No,a.Room_No,a.Room_Type,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,b.Custom_Type,"
        sqlstr = sqlstr + "a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,a.Man_Name FROM TR_Order_Room_List a,TR_Order_Inform b"
        ' Only orders in state 1 or 3, with rooms whose Room_BillState is 3 and whose HisListNo is
        ' this customer, are listed.
        sqlstr = sqlstr + " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Val(Trim(m_strListNo)))
        ' Single quotes in the chain number are doubled so the string literal stays intact.
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.ListNo DESC"
        '获取房间积分
        strSqlstr = "SELECT TOP 100 t.ListNo,SUM(x.Item_Value)AS SumValue FROM (SELECT TOP 100 a.ListNo FROM TR_Order_Room_List a,TR_Order_Inform b"
        strSqlstr = strSqlstr + " WHERE a.Order_No=b.Order_No AND (b.Order_State=1 OR b.Order_State=3)AND a.Room_BillState=3 AND a.HisListNo=" & CLng(Val(Trim(m_strListNo)))
        strSqlstr = strSqlstr + " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.ListNo DESC) t,TR_Consume_List x WHERE t.ListNo=x.BListNo GROUP BY t.ListNo ORDER BY t.ListNo ASC"
        If Not m_Rst Is Nothing Then
            m_Rst.Clear()
        End If
        ' This must load before the row loop, because GetBillRoomScoreVal reads m_Rst for each
        ' row.
        m_Rst = GetDateSet(strSqlstr, True, False)
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                rTotalNum = mds.Tables(0).Rows.Count
                If rTotalNum > 0 Then
                    ' Count minus one gives the last row index for the zero-based loop. For
                    ' example, 3 rows give i = 0..2.
                    rTotalNum = rTotalNum - 1
                    For i = 0 To rTotalNum
                        lvx = New System.Windows.Forms.ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Order_No")) Then '订单号
                            lvx.Text = Trim(mds.Tables(0).Rows(i)("Order_No"))
                        Else
                            lvx.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then  '房号
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_No")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then   '标识号
                            ' The numeric ListNo is kept in rBListNo for the score lookup below.
                            ' The Tag keeps it as a string.
                            rBListNo = mds.Tables(0).Rows(i)("ListNo")
                            lvx.Tag = Trim(rBListNo.ToString)
                        Else
                            lvx.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) Then    '房间类型
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_Type")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) Then    '房价
                            rd = mds.Tables(0).Rows(i)("RoomPrice")
                            lvx.SubItems.Add(rd.ToString)
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) Then   '选房日期
                            rk = mds.Tables(0).Rows(i)("SelectRoomTime")
                            lvx.SubItems.Add(rk.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) Then  '离店日期
                            rk = mds.Tables(0).Rows(i)("Cancel_Date")
                            lvx.SubItems.Add(rk.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_Days")) Then   '天数
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Sited_Days").ToString))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        ' strSqlstr is reused here to hold the billing-mode label. It starts as
                        ' daily rate, and the free flag is checked after the hourly flag, so free
                        ' wins. For example, TimeFlag=1 and FreeFlag=1 gives 免费.
                        strSqlstr = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then
                                strSqlstr = "钟点"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then
                                strSqlstr = "免费"
                            End If
                        End If
                        lvx.SubItems.Add(strSqlstr)
                        '计算积分
                        rd = GetBillRoomScoreVal(rBListNo)
                        ' A sum of 0 and a missing sum both show as a blank cell.
                        If rd = 0 Then
                            lvx.SubItems.Add(" ")
                        Else
                            lvx.SubItems.Add(rd.ToString)
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) Then
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Name")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_Type")) Then   '是否连住
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Custom_Type")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(lvx)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' m_Rst is emptied once all rows are built. Rows with no matching ListView1 item are
        ' dropped here.
        If Not m_Rst Is Nothing Then
            m_Rst.Clear()
        End If
        ' The old index is selected again only if the new list still reaches it. For example, if
        ' row 5 was selected and only 3 rows load, nothing is selected.
        If ListView1.Items.Count > RecordNum Then
            ListView1.Items(RecordNum).Selected = True
        End If
        Exit Sub
Error_Control:
        Err.Clear()     '清除错误
    End Sub

    '获取房间积分
    Private Function GetBillRoomScoreVal(p_lngBListNo As Long) As Double
        Dim lngBListNo As Long
        Dim rd As Double
        Dim i As Integer
        On Error GoTo Error_Control
        rd = 0
        If Not m_Rst Is Nothing Then
            If m_Rst.Tables.Count > 0 Then
                If m_Rst.Tables(0).Rows.Count > 0 Then
                    ' m_Rst is sorted ascending while ListView1 rows arrive in descending ListNo
                    ' order. Scanning from the end therefore tends to find the match early, and
                    ' removing it keeps later scans short.
                    For i = m_Rst.Tables(0).Rows.Count - 1 To 0 Step -1
                        If Not IsDBNull(m_Rst.Tables(0).Rows(i)("ListNo")) Then
                            lngBListNo = m_Rst.Tables(0).Rows(i)("ListNo")
                        Else
                            ' A NULL ListNo is treated as 0 in the comparison.
                            lngBListNo = 0
                        End If
                        If lngBListNo = p_lngBListNo Then
                            If Not IsDBNull(m_Rst.Tables(0).Rows(i)("SumValue")) Then
                                rd = m_Rst.Tables(0).Rows(i)("SumValue")
                            End If
                            m_Rst.Tables(0).Rows.RemoveAt(i)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        ' rd is still 0 when m_Rst is empty or has no matching row.
        Return rd
Error_Control:
        Err.Clear()     '清除错误
        ' After an error, the function returns whatever rd held when the error happened.
        Return rd
    End Function

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Error_Control
        ' The timer is switched off first, so the load runs once for each time the timer is
        ' enabled and does not repeat on every tick.
        Timer1.Enabled = False
        ' The stay list loads before the feedback and visit lists, matching the tab order.
        RefreshOrderRoomList()      '老账记录定时刷新
        RefreshTempList()      '加载客户反馈意向数据
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub

    '刷新客户反馈意向信息
    Private Sub RefreshTempList(Optional p_intTypeID As Integer = 0)
        Dim dateValue As Date
        Dim i, j As Integer
        Dim lvx As System.Windows.Forms.ListViewItem
        On Error GoTo Error_Control

        i = 0
        j = 0
        If ListView2.SelectedItems.Count > 0 Then     '客户反馈
            i = ListView2.SelectedItems(0).Index   '获取被选择的笔数
        End If
        If ListView3.SelectedItems.Count > 0 Then     '回访记录
            j = ListView3.SelectedItems(0).Index   '获取被选择的笔数
        End If
        ' Only the lists being reloaded are cleared, so a partial refresh leaves the other tab as
        ' it was.
        If p_intTypeID = 0 Or p_intTypeID = 1 Then
            ListView2.Items.Clear()
        End If
        If p_intTypeID = 0 Or p_intTypeID = 2 Then
            ListView3.Items.Clear()
        End If
        sqlstr = "SELECT * FROM TR_His_Custom_Temp Where HListNo=" & CLng(Val(Trim(m_strListNo)))
        ' The TypeID filter matches the cleared list, so the other list does not get rows added a
        ' second time.
        If p_intTypeID = 1 Then     '1 刷新客户反馈
            sqlstr = sqlstr & " And TypeID=0"
        ElseIf p_intTypeID = 2 Then     '2 刷新回访记录
            sqlstr = sqlstr & " And TypeID=1"
        End If
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim rTotalNum, k, intTypeID As Integer
                rTotalNum = mds.Tables(0).Rows.Count
                If rTotalNum > 0 Then
                    rTotalNum = rTotalNum - 1
                    For k = 0 To rTotalNum
                        lvx = New System.Windows.Forms.ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(k)("TradeTime")) Then
                            dateValue = mds.Tables(0).Rows(k)("TradeTime")
                            lvx.Text = dateValue.ToString("yyyy-MM-dd HH:mm")
                        Else
                            lvx.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k)("TypeID")) Then   '0-保存反馈意向;1-保存回访记录
                            intTypeID = mds.Tables(0).Rows(k)("TypeID")
                        Else
                            ' A NULL TypeID counts as feedback. Such rows appear only in a full
                            ' reload, because the SQL filter TypeID=0 excludes NULLs.
                            intTypeID = 0
                        End If
                        ' The second column shows the room number for feedback and the visit date
                        ' for visit records.
                        If intTypeID = 0 Then   '0 添加房号信息
                            If Not IsDBNull(mds.Tables(0).Rows(k)("RoomNo")) Then   '房号
                                lvx.SubItems.Add(Trim(mds.Tables(0).Rows(k)("RoomNo")))
                            Else
                                lvx.SubItems.Add(" ")
                            End If
                        Else    '1 添加回访日期
                            If Not IsDBNull(mds.Tables(0).Rows(k)("ItemDay")) Then
                                dateValue = mds.Tables(0).Rows(k)("ItemDay")
                                lvx.SubItems.Add(dateValue.ToString("yyyy-MM-dd"))
                            Else
                                lvx.SubItems.Add(" ")
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k)("Text1")) Then
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(k)("Text1")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(k)("Text2")) Then
                            lvx.SubItems.Add(Trim(mds.Tables(0).Rows(k)("Text2")))
                        Else
                            lvx.SubItems.Add(" ")
                        End If
                        ' The Tag holds the row's ListNo as text. ButtonM2 and ButtonM3 read it to
                        ' edit or delete the row. A NULL ListNo gives "0".
                        If Not IsDBNull(mds.Tables(0).Rows(k)("ListNo")) Then   '标识号
                            lvx.Tag = Trim(mds.Tables(0).Rows(k)("ListNo").ToString)
                        Else
                            lvx.Tag = "0"
                        End If
                        If intTypeID = 0 Then   '0 添加到反馈意向中
                            ListView2.Items.Add(lvx)
                        Else    '1 添加到回访记录中
                            ListView3.Items.Add(lvx)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The previous selection is restored only in the lists that were reloaded.
        If p_intTypeID = 0 Or p_intTypeID = 1 Then
            If ListView2.Items.Count > i Then      '反馈意向
                ListView2.Items(i).Selected = True
            End If
        End If
        If p_intTypeID = 0 Or p_intTypeID = 2 Then
            If ListView3.Items.Count > j Then      '回访记录
                ListView3.Items(j).Selected = True
            End If
        End If
        Exit Sub
Error_Control:
        Err.Clear()     '清除错误
    End Sub

    '切换页面时显示添加回访、删除意向等按钮
    Private Sub SuperTabControl1_SelectedTabChanged(sender As System.Object, e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo Error_Control
        ' Tab indexes start at zero, so 3 is the feedback tab and 4 is the visit tab. The add,
        ' edit and delete buttons show only on these two.
        If SuperTabControl1.SelectedTabIndex = 3 Or SuperTabControl1.SelectedTabIndex = 4 Then
            ButtonM1.Visible = True
            ButtonM2.Visible = True
            ButtonM3.Visible = True
        Else
            ButtonM1.Visible = False
            ButtonM2.Visible = False
            ButtonM3.Visible = False
        End If
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub

    '添加意向回访
    Private Sub ButtonM1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonM1.Click
        Dim objFrm As frmHisCustomItemEdit
        On Error GoTo Error_Control

        objFrm = New frmHisCustomItemEdit()
        ' The tab decides whether the dialog saves a feedback (0) or a visit (1) record. On any
        ' other tab m_intTypeID is left unset, but the button is hidden there.
        If SuperTabControl1.SelectedTabIndex = 3 Then      '0 添加反馈意向
            objFrm.m_intTypeID = 0
        ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 添加回访记录
            objFrm.m_intTypeID = 1
        End If
        objFrm.m_blnNewFlag = True
        ' The new item is linked to this customer, and ListNo "0" marks it as a new row for the
        ' dialog.
        objFrm.m_strHListNo = m_strListNo
        objFrm.m_strListNo = "0"
        objFrm.ShowDialog()
        ' Only the list for the current tab is reloaded, and only if the dialog reports that it
        ' saved.
        If objFrm.m_blnUpdateFlag = True Then
            If SuperTabControl1.SelectedTabIndex = 3 Then      '0 刷新反馈意向
                RefreshTempList(1)
            ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 刷新回访记录
                RefreshTempList(2)
            End If
        End If
        ' ShowDialog does not dispose the form, so it is disposed here after its flags have been
        ' read.
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub

    '修改意向回访
    Private Sub ButtonM2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonM2.Click
        Dim objFrm As frmHisCustomItemEdit
        Dim rStr As String
        On Error GoTo Error_Control
        rStr = ""
        If SuperTabControl1.SelectedTabIndex = 3 Then      '0 修改反馈意向
            If ListView2.Items.Count > 0 Then
                If ListView2.SelectedItems.Count > 0 Then
                    ' The Tag set in RefreshTempList gives the record's ListNo. With no selection
                    ' rStr stays empty and nothing opens.
                    rStr = ListView2.SelectedItems(0).Tag
                End If
            End If
        ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 修改回访记录
            If ListView3.Items.Count > 0 Then
                If ListView3.SelectedItems.Count > 0 Then
                    rStr = ListView3.SelectedItems(0).Tag
                End If
            End If
        End If
        ' A Tag of "0" still has length 1, so the dialog opens for it.
        If rStr.Length > 0 Then
            objFrm = New frmHisCustomItemEdit()
            objFrm.m_blnNewFlag = False
            objFrm.m_strHListNo = rStr
            ' Both keys are set to the selected record's ListNo. m_intTypeID is not set here.
            objFrm.m_strListNo = rStr        '传入要修改的数据源标识号
            objFrm.ShowDialog()
            If objFrm.m_blnUpdateFlag = True Then
                If SuperTabControl1.SelectedTabIndex = 3 Then      '0 刷新反馈意向
                    RefreshTempList(1)
                ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 刷新回访记录
                    RefreshTempList(2)
                End If
            End If
            objFrm.Dispose()
            objFrm = Nothing
        End If
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub

    '删除意向回访
    Private Sub ButtonM3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonM3.Click
        Dim rStr As String
        On Error GoTo Error_Control
        rStr = ""
        If SuperTabControl1.SelectedTabIndex = 3 Then      '0 删除反馈意向
            If ListView2.Items.Count > 0 Then
                If ListView2.SelectedItems.Count > 0 Then
                    rStr = ListView2.SelectedItems(0).Tag
                End If
            End If
        ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 删除回访记录
            If ListView3.Items.Count > 0 Then
                If ListView3.SelectedItems.Count > 0 Then
                    rStr = ListView3.SelectedItems(0).Tag
                End If
            End If
        End If
        If rStr.Length > 0 Then
            If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                ' The delete uses the record's own ListNo, taken from the selected item's Tag.
                sqlstr = "DELETE FROM TR_His_Custom_Temp WHERE ListNo=" & CLng(Val(rStr))
                If RunCommSql(sqlstr, True, False, False) Then
                    If SuperTabControl1.SelectedTabIndex = 3 Then      '0 删除反馈意向
                        ' The log entry is written before RefreshTempList, because the refresh
                        ' clears the list and the selected item would be gone. For feedback, the
                        ' log holds the time and the room number from column 1.
                        WriteUsedInform("删除客户反馈:" & Trim(ListView2.SelectedItems(0).Text) & ",房号:" & Trim(ListView2.SelectedItems(0).SubItems(1).Text))
                        RefreshTempList(1)
                    ElseIf SuperTabControl1.SelectedTabIndex = 4 Then      '1 删除回访记录
                        ' A visit record is logged by its time column only.
                        WriteUsedInform("删除回访记录:" & Trim(ListView3.SelectedItems(0).Text))
                        RefreshTempList(2)
                    End If
                End If
            End If
        End If
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a feedback row opens the same edit path as ButtonM2, but only while ButtonM2
    ''' is enabled.
    ''' </summary>
    Private Sub ListView2_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView2.DoubleClick
        On Error GoTo Error_Control
        If ButtonM2.Enabled Then
            ButtonM2_Click(sender, e)
        End If
        Exit Sub
Error_Control:
        Err.Clear()
    End Sub
End Class
