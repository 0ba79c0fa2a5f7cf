''' <summary>
''' Lets the operator link rooms from other open orders into one target room. The public fields
''' m_strOrderNo and m_strBListNo name that target, and this code never assigns them except for
''' defaulting a blank m_strBListNo. On load the form reads the target room's state, fills the
''' source-type filter, and lists candidate rooms in ListView1. ButtonR1 copies checked candidates
''' into the ListView2 buffer, adding every room of an order that has several. Button1 then runs
''' TR_RoomLinkToRoom for each buffered row, tracks each row's result in the tag of its fourth
''' column, and closes when all succeed. Every query shares the module-level sqlstr and mds, so each
''' step clears mds before filling it again.
''' </summary>
Public Class frmRomLinkToMe
    Public m_blnUpdateFlag As Boolean       '登记信息是否有更新标记
    Public m_strOrderNo As String           '当前入住单的单号
    ''' <summary>
    ''' Load turns a blank value into "0", and GetRoomBillInform converts it with CLng. A
    ''' non-numeric value makes that conversion raise an error, so the labels and both state fields
    ''' stay empty.
    ''' </summary>
    Public m_strBListNo As String           '当前入住单的ListNo编号（房间编号）
    ''' <summary>
    ''' Starts as the local clock in GetRoomBillInform and is replaced by the database GETDATE()
    ''' value when the query returns one.
    ''' </summary>
    Private m_datServerTime As Date         '数据库服务器的当前时间
    ''' <summary>
    ''' Holds the text name that GetRoomBillInform maps from Order_State, and Load compares it
    ''' against the cancelled and completed names. It stays empty when the lookup returns no row or
    ''' a code outside 0 to 3.
    ''' </summary>
    Private m_strOrderState As String       '当前入住单的状态
    ''' <summary>
    ''' Holds the text name mapped from Room_BillState. Both Load and Button1_Click require the
    ''' checked-in name, so an empty value blocks linking.
    ''' </summary>
    Private m_strBillState As String        '当前房间账单的状态
    ''' <summary>
    ''' Stays True until the end of Load, so that setting CheckBoxX1 during load does not trigger a
    ''' second list refresh. If Load jumps to its error handler first, the flag stays True and later
    ''' checkbox changes never refresh the list.
    ''' </summary>
    Private m_blnFristRefresh As Boolean = True

    '***************************************************************************
    '功能：联房 按钮的click事件代码
    '参数：无
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to SubExit, for example CLng on a non-numeric ListNo tag. The
        ' remaining rows are abandoned, and rows already processed keep their "1" or "2" tags.
        On Error GoTo SubExit

        '检查按钮是否可用
        If Button1.Enabled = False Then Exit Sub
        ' The button is disabled before any other work, so the F1 handler, which checks Enabled,
        ' cannot start a second pass. Each early exit below turns it back on.
        Button1.Enabled = False
        '判断房间状态是否允许联房
        If Trim(m_strBillState) <> "入住" Then
            MsgBox("该房间不是入住状态,不能进行房间联房！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        '判断是否选择了要联入的房间
        If Me.ListView2.Items.Count = 0 Then
            ' An empty buffer shows a toast message for 3000 and returns without asking for
            ' confirmation.
            ShowTostMessage(Me, "请选择要联入到 " & Me.LabelT1.Text & " 的房间！", 3000, True)
            Button1.Enabled = True
            Exit Sub
        End If
        '再次弹出窗口，确定操作
        If MsgBox("确实要将选择的房间联房到客房 " & Trim(Me.LabelT1.Text) & " 吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Button1.Enabled = True
            Exit Sub
        End If

        '验证订单状态是否为在住
        sqlstr = "SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) Then
                    ' Compares the raw database value numerically. States 0 and 1 continue, and 2
                    ' or 3 stop the operation.
                    If mds.Tables(0).Rows(0).Item("Order_State") > 1 Then
                        MsgBox("该单据非入住状态,不能进行房间联入！单号：" & m_strOrderNo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                        Button1.Enabled = True
                        Exit Sub
                    End If
                End If
            End If
            mds.Clear()
        End If


        '執行聯房動作
        Dim blnFalg As Boolean
        Dim intSucessCount As Integer
        Dim intCount As Integer
        Dim strOrderNo As String
        Dim strListNo As String
        Dim strRoomNo As String

        intSucessCount = 0
        intCount = Me.ListView2.Items.Count

        Me.ProgressBar1.Maximum = intCount + 2
        Me.ProgressBar1.Value = 1
        Me.ProgressBar1.Visible = True

        '逐个房间执行联房
        For intI As Integer = 0 To intCount - 1 Step 1
            ' A row tagged "2" was already linked in an earlier pass and is skipped on every later
            ' press. A row tagged "1" failed earlier and is tried again.
            If Trim(Me.ListView2.Items(intI).SubItems(3).Tag) <> "2" Then
                ' In ListView2, Text holds the source order number, SubItems(1) holds the room
                ' number, and the item Tag holds the room's ListNo. ButtonR1 builds rows in this
                ' layout.
                strOrderNo = Trim(Me.ListView2.Items(intI).Text)
                strRoomNo = Trim(Me.ListView2.Items(intI).SubItems(1).Text)
                strListNo = Trim(Me.ListView2.Items(intI).Tag)

                ' The arguments are the source order, the target order, the room number, the
                ' ListNo as an unquoted integer, and the current user name. Single quotes are
                ' doubled inside the string values.
                sqlstr = "EXECUTE TR_RoomLinkToRoom '" & Replace(strOrderNo, "'", "''") & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(strRoomNo, "'", "''") & "'," & _
                         CLng(strListNo).ToString() & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                ' Only a True result from RunCommSql counts as linked. Any other result marks the
                ' row as failed.
                If RunCommSql(sqlstr, True, False, False) = True Then
                    intSucessCount = intSucessCount + 1
                    Me.ListView2.Items(intI).SubItems(3).Tag = "2"
                    Me.m_blnUpdateFlag = True
                    '写入操作记录
                    WriteUsedInform("联房:" & strRoomNo & "|" & strOrderNo & "联入:" & Trim(Me.LabelT1.Text) & "|" & m_strOrderNo)
                Else
                    ' A failed row stays in the buffer, and its tan background makes it stand out
                    ' for the operator.
                    Me.ListView2.Items(intI).SubItems(3).Tag = "1"
                    Me.ListView2.Items(intI).BackColor = Color.Tan
                    Me.ListView2.Items(intI).UseItemStyleForSubItems = True
                End If
            Else
                ' Rows linked on an earlier press count as successes, so a retry can still close
                ' the form. With 4 rows, 3 linked before and the last now succeeding, the count
                ' reaches 4 and equals intCount.
                intSucessCount = intSucessCount + 1
            End If

            ' The guard keeps Value from passing Maximum, which the ProgressBar would reject.
            If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
        Next
        ' Fills the bar before hiding it, so the path with no failures and the path with some
        ' failures end the same way.
        Me.ProgressBar1.Value = Me.ProgressBar1.Maximum
        Me.ProgressBar1.Visible = False

        '判断是否是全部操作成功
        If intSucessCount = intCount Then
            '全部成功，完成处理
            Me.m_blnUpdateFlag = True
            ' m_blnUpdateFlag is set True as soon as any room links, so the caller can tell
            ' whether anything changed.
            Me.Close()
            ' When some rows failed, the code falls through instead of closing, so the failed rows
            ' can be retried or removed.
            Exit Sub
        End If

        '检查按钮是否可用
        Button1.Enabled = True
        Exit Sub
' The error path restores the button and hides the progress bar, but shows no message.
SubExit:
        Button1.Enabled = True
        Me.ProgressBar1.Visible = False
        ' The error is discarded, so the caller learns of partial success only through
        ' m_blnUpdateFlag.
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：取消 按钮的click事件代码
    '参数：无
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '直接关闭
        Me.Close()
    End Sub

    '***************************************************************************
    '功能：窗体的按键处理事件
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub frmRomLinkToMe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 starts linking only while Button1 is enabled. That is false for a closed order, a
        ' room that is not checked in, or while a pass is running.
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Escape closes the form the same way the cancel button does.
            Button2_Click(sender, e)
        End If
    End Sub

    '***************************************************************************
    '功能：窗体的load事件代码
    '参数：无
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub frmRomLinkToMe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during load skips the remaining setup, including the Button1 state checks and
        ' the reset of m_blnFristRefresh.
        On Error GoTo SubExit

        '初始化设置
        If Trim(m_strBListNo) = "" Then m_strBListNo = "0"

        ' Clearing the search text means the first list refresh adds no search subquery.
        Me.TextBox2.Text = ""


        ' The order matters. InitBasic sets ComboBox1 to the all sentinel before
        ' RefreshOrderRoomList reads its text, and GetRoomBillInform fills LabelT1 and the state
        ' fields that the checks below and the Button1 messages use.
        InitBasic()
        '获取主房间信息
        GetRoomBillInform()
        '刷新房间列表
        RefreshOrderRoomList()

        '根据单据和房间状态判断是否可以操作
        Me.Button1.Enabled = True
        ' A cancelled or completed target order cannot take linked rooms.
        If Trim(m_strOrderState) = "取消" Or Trim(m_strOrderState) = "完成" Then
            Me.Button1.Enabled = False
        End If

        ' The target room itself must be checked in. An empty state from a failed lookup also
        ' disables linking.
        If Trim(m_strBillState) <> "入住" Then
            Me.Button1.Enabled = False
        End If

        '是否只能选择入住房间
        If main_ParamList.m_blnAllRoomToLinkRoom Then

            Me.CheckBoxX1.Checked = True
            Me.CheckBoxX1.Enabled = False
            Me.ButtonR2.Enabled = False

        Else
            Me.CheckBoxX1.Enabled = True
            Me.ButtonR2.Enabled = True

        End If

        ' From here on, changing CheckBoxX1 reloads the candidate list.
        m_blnFristRefresh = False

        ' Reset on every load. Any successful link sets it True.
        Me.m_blnUpdateFlag = False
        Exit Sub

SubExit:
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：初始化基本资料设置项
    '参数：无
    '返回：无
    '时间：2006-11-17
    '***************************************************************************
    Private Sub InitBasic()
        ' Fills ComboBox1 with the all sentinel followed by source-type names. An error leaves
        ' whatever entries were added so far, and Text is not set.
        On Error GoTo SubExit


        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("<所有>")
        '连锁条件
        '定义sql语句
        sqlstr = "Select Item_Name From TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')" & _
                 " AND Item_Type='客源类型'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            Dim lngCount As Long
            Dim strValue As String

            If mds.Tables.Count > 0 Then
                '获取数据记录数
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngI = 0 To lngCount Step 1
                        ' A null name is still added, as an empty entry, so each returned row
                        ' becomes exactly one combo entry.
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) = False Then
                            strValue = Trim(mds.Tables(0).Rows(lngI).Item("Item_Name"))
                        Else
                            strValue = ""
                        End If
                        Me.ComboBox1.Items.Add(strValue)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' RefreshOrderRoomList treats this sentinel text as no source-type filter.
        Me.ComboBox1.Text = "<所有>"
        Exit Sub

SubExit:
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：获取主房间信息
    '参数：无
    '返回：无
    '时间：2010-07-08
    '***************************************************************************
    Private Sub GetRoomBillInform()
        ' Loads the target room's number, order number, guest name, server time and both state
        ' names for the room whose ListNo is m_strBListNo.
        On Error GoTo SubExit

        ' Everything is cleared first, so a missing row or an error leaves blank labels and empty
        ' states rather than values from an earlier call.
        m_strOrderState = ""
        m_strBillState = ""
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        m_datServerTime = System.DateTime.Now
        '定义sql语句
        sqlstr = "SELECT a.Order_No,a.Man_Name,a.Room_No,a.Room_BillState,b.Order_State,GETDATE()AS ServerTime FROM TR_Order_Room_List a,TR_Order_Inform b"
        ' ListNo is compared as a number, so a value such as "12" becomes 12 in the SQL.
        sqlstr = sqlstr & " WHERE a.Order_No = b.Order_No And a.ListNo = " & CLng(Trim(m_strBListNo)).ToString()

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                        Me.LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                        Me.LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) = False Then
                        Me.LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) = False Then
                        m_datServerTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) = False Then
                        '0 预订 1 入住 2 取消 3 完成
                        Select Case mds.Tables(0).Rows(0).Item("Order_State")
                            Case 0
                                m_strOrderState = "预排"
                            Case 1
                                m_strOrderState = "入住"
                            Case 2
                                m_strOrderState = "取消"
                            Case 3
                                m_strOrderState = "完成"
                        End Select
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_BillState")) = False Then
                        'Room_BillState 0 预排,1 预订,2入住,3退房，4取消
                        Select Case mds.Tables(0).Rows(0).Item("Room_BillState")
                            Case 0
                                m_strBillState = "预排"
                            Case 1
                                m_strBillState = "预订"
                            Case 2
                                m_strBillState = "入住"
                            Case 3
                                m_strBillState = "退房"
                            Case 4
                                m_strBillState = "取消"
                        End Select
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub

SubExit:
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：重新刷新房间列表
    '参数：無
    '返回：無
    '时间：2010-07-10
    '***************************************************************************
    Private Sub RefreshOrderRoomList()
        ' Rebuilds ListView1 from the database using the search text, the source-type filter and
        ' the checkbox. It then selects the row at the same position as before.
        On Error GoTo SubExit

        Dim blnColor As Boolean       '定义房间列表的加亮的标记
        Dim objServerTime As Date
        Dim objItem As ListViewItem
        Dim strVal As String
        Dim intValue As Integer
        Dim intI As Integer
        Dim intCount As Integer
        Dim strOrderNo As String
        Dim strOrderNoT As String
        Dim intLine As Integer

        strOrderNoT = ""
        intLine = 0
        blnColor = True

        ' Remembers the selected position, not the room, so after a reload a different room may
        ' sit at that index.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intLine = Me.ListView1.SelectedItems.Item(0).Index
        End If

        '清空列表
        Me.ListView1.Items.Clear()

        Dim strSub As String

        ' With search text present, the subquery finds orders that have a room whose order number,
        ' room number or guest name equals the text exactly. The outer query then lists every
        ' matching room of those orders, so searching one room number shows its whole order.
        If Trim(Me.TextBox2.Text).Length > 0 Then
            strSub = "SELECT a.Order_No FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
            ' The subquery always accepts checked-in and checked-out rooms, whatever the checkbox
            ' says. The outer query still applies the checkbox.
            strSub = strSub & " AND (b.Order_State=0 OR b.Order_State=1) AND (a.Room_BillState=2 OR a.Room_BillState=3)"
            If Trim(Me.ComboBox1.Text) <> "<所有>" Then
                strSub = strSub & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
            End If
            strSub = strSub & " AND (a.Order_No ='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "' OR a.Room_No='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "' OR a.Man_Name='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "')"
            strSub = strSub & " GROUP BY a.Order_No"
        Else
            strSub = ""
        End If

        sqlstr = "SELECT a.Order_No,a.Room_No,a.ListNo,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_BillState,b.Order_State FROM TR_Order_Room_List a,TR_Order_Inform b"
        ' When checked, checked-out rooms (state 3) are listed along with checked-in ones (state
        ' 2).
        If Me.CheckBoxX1.Checked = True Then
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND (a.Room_BillState=2 OR a.Room_BillState=3)"
        Else
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND (a.Room_BillState=2)"
        End If
        If strSub.Length > 0 Then
            sqlstr = sqlstr & " AND a.Order_No In(" & strSub & ")"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        ' Rooms of the target's own order are excluded, and only the current chain's orders
        ' appear.
        sqlstr = sqlstr & " AND a.Order_No<>'" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Sorting by order number first keeps each order's rooms next to each other, which the
        ' color banding below depends on.
        sqlstr = sqlstr & " ORDER BY a.Order_No DESC,a.Room_BillState ASC,a.Room_No ASC"


        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                '获取记录数
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intI = 0 To intCount Step 1
                        objItem = New ListViewItem
                        '房号
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Room_No")) = False Then
                            objItem.Text = Trim(mds.Tables(0).Rows(intI).Item("Room_No"))
                        Else
                            objItem.Text = " "
                        End If
                        '单号
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Order_No")) = False Then
                            strOrderNo = Trim(mds.Tables(0).Rows(intI).Item("Order_No"))
                            objItem.SubItems.Add(strOrderNo)
                        Else
                            strOrderNo = ""
                            objItem.SubItems.Add(" ")
                        End If
                        ' The background flips each time the order number changes, and repeated
                        ' order numbers are blanked in the display. Trace with orders A, A, B: the
                        ' first A flips to Lavender, the second A stays Lavender with a blank
                        ' column, and B flips to WhiteSmoke.
                        If strOrderNo <> strOrderNoT Then
                            If blnColor = True Then
                                blnColor = False
                            Else
                                blnColor = True
                            End If
                        Else
                            objItem.SubItems(1).Text = " "
                        End If
                        If blnColor Then
                            objItem.BackColor = Color.WhiteSmoke
                        Else
                            objItem.BackColor = Color.Lavender
                        End If
                        objItem.UseItemStyleForSubItems = True
                        ' The full order number is kept in the tag even when the cell is blanked.
                        ' ButtonR1 reads the order from this tag, not from the cell text.
                        objItem.SubItems(1).Tag = strOrderNo
                        strOrderNoT = strOrderNo

                        '宾客
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Man_Name")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Man_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '客源类型
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Custom_Type")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Custom_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '选房时间
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("SelectRoomTime")) = False Then
                            objServerTime = CDate(mds.Tables(0).Rows(intI).Item("SelectRoomTime"))
                            objItem.SubItems.Add(objServerTime.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        '状态 'Room_BillState 0 预排,1 预订,2入住,3退房，4取消
                        strVal = " "
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Room_BillState")) = False Then
                            Select Case mds.Tables(0).Rows(intI).Item("Room_BillState")
                                Case 2
                                    strVal = "入住"
                                Case 3
                                    strVal = "退房"
                                Case Else
                                    strVal = "---"
                            End Select
                        End If
                        objItem.SubItems.Add(strVal)
                        ' Checked-out rooms are drawn in blue so they stand apart from checked-in
                        ' rooms.
                        If strVal = "退房" Then
                            objItem.ForeColor = Color.Blue
                        End If
                        '单据状态
                        '0 预订 1 入住 2 取消 3 完成
                        strVal = " "
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("Order_State")) = False Then
                            Select Case mds.Tables(0).Rows(intI).Item("Order_State")
                                Case 0
                                    strVal = "预订"
                                Case 1
                                    strVal = "入住"
                                Case 2
                                    strVal = "取消"
                                Case 3
                                    strVal = "完成"
                            End Select
                        End If
                        objItem.SubItems.Add(strVal)

                        '隐藏列(是否有子单标记|房间编号ListNo)
                        If IsDBNull(mds.Tables(0).Rows(intI).Item("ListNo")) = False Then
                            ' The ListNo goes into the item Tag, with "0" for null. ButtonR1 uses
                            ' it to detect rooms already in the buffer.
                            objItem.Tag = Trim(mds.Tables(0).Rows(intI).Item("ListNo").ToString)
                        Else
                            objItem.Tag = "0"
                        End If

                        Me.ListView1.Items.Add(objItem)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is selected again only if the new list is long enough.
        If Me.ListView1.Items.Count > intLine Then
            Me.ListView1.Items(intLine).Selected = True
        End If

        Exit Sub
SubExit:
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：选择房间 按钮的click事件代码
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub ButtonR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR1.Click
        ' Copies each checked ListView1 row into the ListView2 buffer, skipping rooms whose ListNo
        ' is already buffered.
        On Error GoTo SubExit
        '检查按钮是否可用
        If Me.ButtonR1.Enabled = False Then Exit Sub
        Me.ButtonR1.Enabled = False

        If Me.ListView1.Items.Count > 0 Then
            Dim intAllCount As Integer      '记录1清单中记录数
            Dim blnFalg As Boolean          '流程运行标记
            Dim objServerTime As Date       '数据库服务器的当前时间
            Dim intCount As Integer
            Dim intI As Integer
            Dim intJ As Integer

            Dim intRCount As Integer        '房间记录数

            intAllCount = Me.ListView1.Items.Count      '记录1清单中记录数
            blnFalg = True

            Dim intRoomCount As Integer     '子单的房间数
            Dim objItem As ListViewItem     '清单1每行记录
            Dim objItemNew As ListViewItem  '插入缓冲区清单2的记录对象
            Dim strVal As String            '值
            Dim strOrderNo As String        '单号
            Dim strRoomNo As String         '房号
            Dim strRoomListNo As String     '房间编号
            Dim strOrderState As String     '单据状态
            Dim strRoomStr As String        '提示字符串
            Dim strRoomT As String

            intRoomCount = 0
            strRoomStr = ""

            ' Every checked row is processed, and rows stay checked afterwards. Pressing again
            ' re-checks them, but the duplicate tests only produce toasts.
            For intI = 0 To intAllCount - 1 Step 1
                If Me.ListView1.Items(intI).Checked = True Then
                    strRoomT = Trim(Me.ListView1.Items(intI).Text)
                    strOrderNo = Trim(Me.ListView1.Items(intI).SubItems(1).Tag)
                    strRoomListNo = Trim(Me.ListView1.Items(intI).Tag)
                    '判断房间状态

                    strOrderState = Trim(Me.ListView1.Items(intI).SubItems(6).Text)
                    ' A checked row from a booking-state order aborts the whole pass. Rows copied
                    ' earlier in the same pass stay in the buffer.
                    If strOrderState = "预订" Then
                        MsgBox("预订状态的单据无法联入到入住状态的单据中！" & vbCrLf & "请将预订单据接待入住再联房 或 将在住的房间联入到预订单据中！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                        Me.ButtonR1.Enabled = True
                        Exit Sub
                    End If

                    blnFalg = True
                    '判断重复操作
                    intCount = Me.ListView2.Items.Count
                    If intCount > 0 Then
                        For intJ = 0 To intCount - 1 Step 1
                            ' Duplicates are detected by ListNo, comparing the ListView1 Tag with
                            ' the ListView2 Tag.
                            If Trim(Me.ListView2.Items(intJ).Tag) = strRoomListNo Then
                                '以存在，跳过
                                blnFalg = False
                                Exit For
                            End If
                        Next
                    End If
                    If blnFalg = False Then
                        ShowTostMessage(Me, "房号:" & strRoomT & "已经存在选择缓冲区中！", 2000, True)
                    Else
                        '判断必须联房的条件,如果存在单张单有多间房的情况，需要提示多间房必须都同时操作
                        intRoomCount = 0
                        strRoomStr = ""
                        Dim strRoomNos As String            '房间编号
                        strRoomNos = ""
                        blnFalg = False
                        ' Counts all rooms of the source order, whatever their state. The other
                        ' room numbers are collected into strRoomStr for the message, and null
                        ' room numbers are not counted.
                        sqlstr = "SELECT Room_No FROM TR_Order_Room_List Where Order_No='" & Replace(strOrderNo, "'", "''") & "' Order By Room_No ASC"
                        If mds IsNot Nothing Then mds.Clear()
                        mds = GetDateSet(sqlstr, True, False)
                        If mds IsNot Nothing AndAlso mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                intCount = mds.Tables(0).Rows.Count
                                For intJ = 0 To intCount - 1 Step 1
                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Room_No")) = False Then
                                        intRoomCount = intRoomCount + 1
                                        strRoomNos = Trim(mds.Tables(0).Rows(intJ).Item("Room_No"))
                                        If strRoomNos <> strRoomT Then
                                            strRoomStr = strRoomStr & strRoomNos & ","
                                        End If
                                    End If
                                Next
                            End If
                            mds.Clear()
                        End If
                        ' An order with more than one room is expanded so that all of its rooms go
                        ' into the buffer. A single-room order, or a failed count query, copies
                        ' only the checked row.
                        If intRoomCount > 1 Then
                            MsgBox("房号:" & strRoomT & "和" & strRoomStr & "是联房关系,将该单据下所有房间联房到到" & Trim(Me.LabelT1.Text) & "！", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
                            blnFalg = True
                        End If

                        If blnFalg Then

                            Dim intI1 As Integer
                            Dim intI2 As Integer
                            Dim strVal1 As String
                            intI1 = 0
                            intI2 = 0
                            objServerTime = System.DateTime.Now

                            '该订单下所有房间都联房到目标房间
                            sqlstr = "SELECT a.Room_No,a.ListNo,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_BillState,b.Order_State FROM TR_Order_Room_List a,TR_Order_Inform b" & _
                                     " Where a.Order_No=b.Order_No And b.Order_No='" & Replace(strOrderNo, "'", "''") & "' Order By a.Room_No ASC"
                            If mds IsNot Nothing Then mds.Clear()
                            mds = GetDateSet(sqlstr, True, False)
                            If mds IsNot Nothing Then
                                If mds.Tables.Count > 0 Then
                                    If mds.Tables(0).Rows.Count > 0 Then
                                        intCount = mds.Tables(0).Rows.Count
                                        For intJ = 0 To intCount - 1 Step 1
                                            '房间编号
                                            If IsDBNull(mds.Tables(0).Rows(intJ).Item("ListNo")) = False Then
                                                strVal1 = Trim(mds.Tables(0).Rows(intJ).Item("ListNo").ToString)
                                                blnFalg = False
                                                intI2 = Me.ListView2.Items.Count
                                                If intI2 > 0 Then
                                                    For intI1 = 0 To intI2 - 1 Step 1
                                                        If Trim(Me.ListView2.Items(intI1).Tag) = strVal1 Then
                                                            '以存在，跳过
                                                            blnFalg = True
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                                If blnFalg = False Then
                                                    objItemNew = New ListViewItem
                                                    ' Buffer rows put the order number in Text and the
                                                    ' room number in SubItems(1). This is the reverse of
                                                    ' ListView1, and Button1_Click and ButtonR2 rely on
                                                    ' this layout.
                                                    objItemNew.Text = strOrderNo
                                                    objItemNew.Tag = strVal1
                                                    '房号
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Room_No")) = False Then
                                                        objItemNew.SubItems.Add(Trim(mds.Tables(0).Rows(intJ).Item("Room_No")))
                                                    Else
                                                        objItemNew.SubItems.Add(" ")
                                                    End If
                                                    objItemNew.SubItems(1).Tag = strOrderNo
                                                    '宾客
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Man_Name")) = False Then
                                                        objItemNew.SubItems.Add(Trim(mds.Tables(0).Rows(intJ).Item("Man_Name")))
                                                    Else
                                                        objItemNew.SubItems.Add(" ")
                                                    End If
                                                    '客源类型
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Custom_Type")) = False Then
                                                        objItemNew.SubItems.Add(Trim(mds.Tables(0).Rows(intJ).Item("Custom_Type")))
                                                    Else
                                                        objItemNew.SubItems.Add(" ")
                                                    End If
                                                    '选房时间
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("SelectRoomTime")) = False Then
                                                        objServerTime = CDate(mds.Tables(0).Rows(intJ).Item("SelectRoomTime"))
                                                        objItemNew.SubItems.Add(objServerTime.ToString("yyyy-MM-dd HH:mm:ss"))
                                                    Else
                                                        objItemNew.SubItems.Add(" ")
                                                    End If
                                                    '状态 'Room_BillState 0 预排,1 预订,2入住,3退房，4取消
                                                    strVal = " "
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Room_BillState")) = False Then
                                                        Select Case mds.Tables(0).Rows(intJ).Item("Room_BillState")
                                                            Case 2
                                                                strVal = "入住"
                                                            Case 3
                                                                strVal = "退房"
                                                            Case Else
                                                                strVal = "---"
                                                        End Select
                                                    End If
                                                    objItemNew.SubItems.Add(strVal)
                                                    '单据状态
                                                    '0 预订 1 入住 2 取消 3 完成
                                                    strVal = " "
                                                    If IsDBNull(mds.Tables(0).Rows(intJ).Item("Order_State")) = False Then
                                                        Select Case mds.Tables(0).Rows(intJ).Item("Order_State")
                                                            Case 0
                                                                strVal = "预订"
                                                            Case 1
                                                                strVal = "入住"
                                                            Case 2
                                                                strVal = "取消"
                                                            Case 3
                                                                strVal = "完成"
                                                        End Select
                                                    End If
                                                    objItemNew.SubItems.Add(strVal)
                                                    ' Tag "0" marks a row that has not yet been tried.
                                                    ' Button1 later sets "1" for failure and "2" for
                                                    ' success.
                                                    objItemNew.SubItems(3).Tag = "0"
                                                    '加入缓冲列表
                                                    Me.ListView2.Items.Add(objItemNew)

                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                                mds.Clear()
                            End If
                        Else
                            ' In the single-room path the ListView1 row is copied column by
                            ' column, with the first two columns swapped into the buffer layout.
                            objItemNew = New ListViewItem
                            '单号
                            objItemNew.Text = CStr(Me.ListView1.Items.Item(intI).SubItems(1).Tag)
                            objItemNew.Tag = Me.ListView1.Items.Item(intI).Tag
                            '房号
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).Text)
                            objItemNew.SubItems(1).Tag = Me.ListView1.Items.Item(intI).SubItems(1).Tag
                            '宾客
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).SubItems(2).Text)
                            '客源类型
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).SubItems(3).Text)
                            '选房时间
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).SubItems(4).Text)
                            '状态
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).SubItems(5).Text)
                            '单据状态
                            objItemNew.SubItems.Add(Me.ListView1.Items.Item(intI).SubItems(6).Text)
                            ' This starts the row in the same untried state as rows from the
                            ' expansion path.
                            objItemNew.SubItems(3).Tag = "0"
                            '加入缓冲列表
                            Me.ListView2.Items.Add(objItemNew)
                        End If
                    End If
                End If
            Next
        End If
        '打开按钮
        Me.ButtonR1.Enabled = True
        Exit Sub
SubExit:
        Me.ButtonR1.Enabled = True
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：取消选择 按钮的click事件代码
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub ButtonR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR2.Click
        ' Removes the first selected buffer row after confirmation. Rooms added together by order
        ' expansion must be removed one by one.
        On Error GoTo SubExit

        If Me.ButtonR2.Enabled = False Then Exit Sub
        Me.ButtonR2.Enabled = False

        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            Dim strOrderNo As String
            Dim strRoomNo As String
            ' The order number comes from the tag and the room number from the cell text,
            ' following the buffer layout built in ButtonR1.
            strOrderNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Tag)
            strRoomNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
            If MsgBox("确实要冲临时缓冲区中删除 房号:" & strRoomNo & ",单号:" & strOrderNo & "的选择吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                Me.ListView2.Items.RemoveAt(Me.ListView2.SelectedItems(0).Index)
            End If
        End If

        Me.ButtonR2.Enabled = True
        Exit Sub
SubExit:
        Me.ButtonR2.Enabled = True
        Err.Clear()
    End Sub

    '***************************************************************************
    '功能：listview1的双击事件
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    End Sub

    '***************************************************************************
    '功能：listview2的双击事件
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' When the all-rooms parameter disables ButtonR2, double-clicking a buffer row does
        ' nothing.
        If Me.ButtonR2.Enabled = True Then
            ButtonR2_Click(sender, e)
        End If
    End Sub

    '***************************************************************************
    '功能：输入房号后按回车跳转
    '参数：sender 触发事件对象 e事件参数
    '返回：无
    '时间：2010-07-10
    '***************************************************************************
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim strT As String

        On Error GoTo SubExit
        ' Pressing Enter in the room box runs the same lookup as ButtonX1.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ButtonX1_Click(sender, e)
        End If

        Exit Sub
SubExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the candidate list when the checked-out filter changes, but only after load has
    ''' finished.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        On Error GoTo SubExit

        ' While Load is running, the change comes from code, and the list has already been filled.
        If m_blnFristRefresh = True Then Exit Sub
        RefreshOrderRoomList()

        Exit Sub
SubExit:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Reloads the list with the current search text, source type and checkbox.
        RefreshOrderRoomList()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Enter in the search box applies the search without the button.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            RefreshOrderRoomList()
        End If
    End Sub

    ''' <summary>
    ''' Checks the first ListView1 row whose room number equals the typed text, then runs ButtonR1.
    ''' That pass also copies any rows checked earlier.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo SubExit
        Dim strRoomNo As String
        Dim blnFalg As Boolean

        '设置标记
        blnFalg = False
        strRoomNo = Trim(Me.TextBox1.Text)

        ' Blank input returns at once, without refocusing the box.
        If strRoomNo.Length = 0 Then Exit Sub

        If Me.ListView1.Items.Count > 0 Then
            Dim intCount As Integer
            Dim intI As Integer
            intCount = Me.ListView1.Items.Count
            For intI = 0 To intCount - 1 Step 1
                If Trim(Me.ListView1.Items(intI).Text) = strRoomNo Then
                    Me.ListView1.Items(intI).Checked = True
                    blnFalg = True
                    Exit For
                End If
            Next
        End If

        ' The text is cleared only when a room was found, so a miss leaves it for correction.
        If blnFalg = True Then
            '选择房间
            If Me.ButtonR1.Enabled Then
                ButtonR1_Click(sender, e)
            End If
            Me.TextBox1.Text = ""
        End If

        ' Focus returns to the room box so another room number can be typed straight away.
        If Me.TextBox1.Enabled Then
            Me.TextBox1.Focus()
        End If

        Exit Sub
SubExit:
        Err.Clear()
    End Sub
End Class
