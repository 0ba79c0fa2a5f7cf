''' <summary>
''' Edits one seckill campaign: its header (title, start and end time, state) and the items sold in
''' it. On Load, InitWXBillInform reads the header from WX_Seckill_Main for an existing campaign,
''' then RefreshItemList fills ListView1 from WX_Seckill_Item rows whose MListNo matches
''' m_strMListNo. Button1 runs SaveMain, which inserts or updates the header; after an insert, the
''' new number is read back into m_strMListNo so the item buttons target the right campaign. Adding,
''' editing and deleting items go through another dialog or direct SQL, and each reloads the list
''' after a successful change. The shared sqlstr and mds are reused by every method in turn, and
''' m_blnUpdateFlag records that something changed.
''' </summary>
Public Class frmWXSeckillEdit
    '秒杀活动
    Public m_strMListNo As String                       '秒杀活动编号
    ''' <summary>
    ''' Set before the form loads; True means no header row exists yet, so loading skips the
    ''' database read and the item buttons stay disabled until the first save.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean                    '是否新建标志
    ''' <summary>
    ''' Public so it can be read once the form closes; cleared at the end of Load and raised by any
    ''' save or item change.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                   '更新标志
    Private Sub frmWXSeckillEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errshow
        ' Header first, then items; the header step may turn an empty m_strMListNo into "0", which
        ' the item query then uses.
        Call InitWXBillInform()
        Call RefreshItemList()
        ' Reset after loading, so only changes made after the form opens count.
        m_blnUpdateFlag = False
        Exit Sub
errshow:
        Err.Clear()
    End Sub

    Private Sub frmWXSeckillEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same close path as Button2.
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub
    Private Sub InitWXBillInform()
        On Error GoTo errshow
        '初始化账单信息
        Dim dtmTradeTime As Date
        Dim intStateID As Integer
        LabelT1.Text = ""
        LabelT2.Text = ""
        TextBox1.Text = ""
        ' Defaults for a new campaign: both pickers start at 00:00 tomorrow, e.g. opened on the
        ' 5th gives a start and end of 00:00 on the 6th.
        DateTime1.Value = Now.Date.AddDays(1)
        DateTime2.Value = DateTime1.Value
        ' A blank number becomes "0", so the SQL below always has a numeric key; "0" also marks a
        ' header not yet saved, which Button1_Click checks.
        If Trim(m_strMListNo).Length < 1 Then
            m_strMListNo = "0"
        End If
        intStateID = 0
        If Not m_blnIsNewFlag Then
            If Not mds Is Nothing Then mds.Clear()
            sqlstr = "SELECT * FROM WX_Seckill_Main Where ListNo=" & m_strMListNo
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("TitleText")) Then
                            TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("TitleText"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                            dtmTradeTime = mds.Tables(0).Rows(0).Item("TradeTime")
                            LabelT1.Text = dtmTradeTime.ToString("yyyy-MM-dd HH:mm")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartTime")) Then
                            DateTime1.Value = mds.Tables(0).Rows(0).Item("StartTime")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                            DateTime2.Value = mds.Tables(0).Rows(0).Item("EndTime")
                        End If
                        ' A null StateID counts as 0, the not-started state.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("StateID")) Then
                            intStateID = mds.Tables(0).Rows(0).Item("StateID")
                        Else
                            intStateID = 0
                        End If
                        Dim strStateText As String = ""
                        ' A state outside 0 to 2 leaves the label empty, and such a campaign still
                        ' gets read-only item buttons below.
                        Select Case intStateID
                            Case 0
                                strStateText = "未开始"
                            Case 1
                                strStateText = "进行中"
                            Case 2
                                strStateText = "活动结束"
                        End Select
                        LabelT2.Text = strStateText
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Item add, edit and delete are enabled only for a saved campaign still in state 0; new,
        ' running or finished campaigns get them disabled.
        If intStateID = 0 And Not m_blnIsNewFlag Then   '未开始，则可以修改
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
        Else
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
        End If
        Exit Sub
errshow:
        Err.Clear()
    End Sub

    Private Sub RefreshItemList()
        On Error GoTo errshow
        Dim intSelRow As Integer
        Dim lngListNo As Long
        Dim dblPrice As Double
        Dim objitem As ListViewItem

        ' Remembers the selected index so the same position is reselected after the reload; with
        ' no selection it falls back to the first row.
        intSelRow = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelRow = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Items are filtered by the campaign number; for an unsaved campaign this is "0".
        sqlstr = "SELECT * FROM WX_Seckill_Item Where MListNo=" & Trim(m_strMListNo) & "Order By ItemNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngListNo = mds.Tables(0).Rows.Count
                If lngListNo > 0 Then
                    ' Turns the row count into the last index for the inclusive loop, e.g. 3 rows
                    ' give indices 0 to 2.
                    lngListNo -= 1
                    For i As Long = 0 To lngListNo
                        objitem = New ListViewItem()
                        ' Columns are filled in a fixed order: ItemNo as text, then name, type,
                        ' unit, price, ItemCount and NowCount as subitems 1 to 6. Button4_Click
                        ' reads subitems 1, 3, 4 and 5 by position, so this order must be kept.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            objitem.Text = Trim(mds.Tables(0).Rows(i).Item("ItemNo"))
                        Else
                            ' A null cell shows as one space, which keeps every later column in
                            ' its position.
                            objitem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            objitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("wxitemtype")) Then
                            objitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("wxitemtype")))
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then
                            objitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            dblPrice = mds.Tables(0).Rows(i).Item("ItemPrice")
                            objitem.SubItems.Add(Trim(dblPrice))
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("ItemCount").ToString)
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("NowCount")) Then
                            objitem.SubItems.Add(mds.Tables(0).Rows(i).Item("NowCount").ToString)
                        Else
                            objitem.SubItems.Add(" ")
                        End If
                        ' Tag holds the item row's own ListNo key, which edit and delete use to
                        ' target exactly one row.
                        objitem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        ListView1.Items.Add(objitem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the old index only if enough rows remain, e.g. row 4 selected and one row
        ' deleted leaves 4 rows (0 to 3), so nothing is reselected.
        If ListView1.Items.Count > intSelRow Then
            ListView1.Items(intSelRow).Selected = True
        End If
        objitem = Nothing
        Exit Sub
errshow:
        ' On an error the list may be left partly filled, and the error is discarded.
        objitem = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inserts or updates the campaign header, then logs the action. Returns False when the title
    ''' is empty, the insert fails or an error is raised.
    ''' </summary>
    Private Function SaveMain() As Boolean
        On Error GoTo errshow
        Dim strBillText() As String

        ' Defaults to False so every early exit reports failure to Button1_Click.
        SaveMain = False
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入活动标题！", MsgBoxStyle.Exclamation, "提示")
            If TextBox1.Enabled Then TextBox1.Focus()
            Exit Function
        End If
        If m_blnIsNewFlag Then
            sqlstr = "INSERT INTO WX_Seckill_Main(TradeTime,TitleText,StartTime,EndTime,StateID)"
            ReDim strBillText(7)
            strBillText(0) = sqlstr
            strBillText(1) = " Values(GetDate(),'"
            ' Single quotes are doubled so a title containing an apostrophe stays inside the SQL
            ' string literal.
            strBillText(2) = Replace(Trim(TextBox1.Text), "'", "''")
            strBillText(3) = "','"
            ' Times are stored to the minute; seconds from the pickers are dropped.
            strBillText(4) = DateTime1.Value.ToString("yyyy-MM-dd HH:mm")
            strBillText(5) = "','"
            strBillText(6) = DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
            ' A new campaign always starts in state 0.
            strBillText(7) = "',0)"
            sqlstr = String.Concat(strBillText)
            If RunCommSql(sqlstr, True, False, False) Then
                '获取新建账单的编号
                sqlstr = "SELECT MAX(ListNo)AS ListNo From WX_Seckill_Main Where TradeTime>DateAdd(second,-50,GetDate()) And StartTime='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And StateID=0"
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                m_strMListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
            Else
                Exit Function
            End If
            ' A successful insert counts as success even when the number lookup found nothing.
            SaveMain = True
            ' After the first save the form switches to update mode, so later saves rewrite the
            ' same row.
            m_blnIsNewFlag = False
            m_blnUpdateFlag = True
            ReDim strBillText(5)
            strBillText(0) = "添加秒杀活动:"
            strBillText(1) = Trim(TextBox1.Text)
            strBillText(2) = ","
            strBillText(3) = DateTime1.Value.ToString("yyyy-MM-dd HH:mm")
            strBillText(4) = "至"
            strBillText(5) = DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
            ' Writes a log line built from the action, title and time range.
            WriteUsedInform(String.Concat(strBillText))
            Exit Function
        End If
        ' Update path: rewrites title and times of the existing row, leaving TradeTime and StateID
        ' untouched.
        ReDim strBillText(6)
        strBillText(0) = "Update WX_Seckill_Main Set TitleText='"
        strBillText(1) = Replace(Trim(TextBox1.Text), "'", "''")
        strBillText(2) = "',StartTime='"
        strBillText(3) = DateTime1.Value.ToString("yyyy-MM-dd HH:mm")
        strBillText(4) = "',EndTime='"
        strBillText(5) = DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
        strBillText(6) = "'"
        sqlstr = String.Concat(strBillText)
        sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strMListNo)
        ' The result of the update is returned, while the flag and the log line below are set in
        ' either case.
        SaveMain = RunCommSql(sqlstr, True, False, False)
        m_blnUpdateFlag = True
        ReDim strBillText(5)
        strBillText(0) = "修改秒杀活动:"
        strBillText(1) = Trim(TextBox1.Text)
        strBillText(2) = ","
        strBillText(3) = DateTime1.Value.ToString("yyyy-MM-dd HH:mm")
        strBillText(4) = "至"
        strBillText(5) = DateTime2.Value.ToString("yyyy-MM-dd HH:mm")
        WriteUsedInform(String.Concat(strBillText))
        Exit Function
errshow:
        ' Unexpected errors are shown to the user; the function returns whatever was assigned to
        ' SaveMain before the error.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errshow
        Dim blnIsNew As Boolean

        ' Captured before SaveMain, because a successful insert clears m_blnIsNewFlag.
        blnIsNew = m_blnIsNewFlag
        If SaveMain() Then
            ' If the saved header still has number "0", the form closes instead of staying open,
            ' so no items can be attached under campaign 0.
            If m_strMListNo = "0" Then
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
            Call ShowTostMessage(Me, "保存数据成功！", 1000, True)
            ' Only a campaign that was new before this save needs its item buttons enabled here,
            ' since InitWXBillInform disabled them for new records.
            If blnIsNew Then
                Button3.Enabled = True
                Button4.Enabled = True
                Button5.Enabled = True
            End If
        End If
        Exit Sub
errshow:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errshow
        Dim objselitem As frmGMSItemSelList        '********************************选择项目
        objselitem = New frmGMSItemSelList
        objselitem.m_lvListView = ListView1
        ' The selection dialog gets this ListView and the campaign number prefixed with "*".
        objselitem.m_strBillNo = "*" & m_strMListNo
        objselitem.m_blnOnlySelItem = False
        objselitem.ShowDialog()
        ' The list is reloaded only when the selection dialog reports a change.
        If objselitem.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            Call RefreshItemList()
        End If
        objselitem.Dispose()
        objselitem = Nothing
        Exit Sub
errshow:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo errshow
        Dim strItemNo As String
        Dim lngListNo As Long

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strItemNo = Trim(ListView1.SelectedItems(0).Text)
                ' Val turns a non-numeric Tag into 0.
                lngListNo = CLng(Val(ListView1.SelectedItems(0).Tag))
                ' A blank item number, as shown for a null ItemNo, is rejected before any delete.
                If Trim(strItemNo) = "" Then
                    MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' Deletes by the row's own ListNo from Tag, so only that one item row is removed.
                sqlstr = "Delete WX_Seckill_Item Where ListNo=" & Trim(lngListNo.ToString)
                If RunCommSql(sqlstr, True, False, False) Then
                    m_blnUpdateFlag = True
                    Call RefreshItemList()
                End If
            Else
                MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        Else
            MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Exit Sub
errshow:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errshow
        Dim strItemNo As String
        Dim lngListNo As Long
        Dim dblPrice As Double
        Dim dblItemCount As Double
        Dim frmEdiItem As frmWXSeckillItem

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Price, unit and count are read from subitems 4, 3 and 5, matching the column
                ' order set in RefreshItemList.
                dblPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(4).Text)
                strItemNo = Trim(ListView1.SelectedItems(0).Text)
                Dim strItemName As String = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                lngListNo = main_ParamList.StringToLong(CStr(ListView1.SelectedItems(0).Tag))
                If Trim(strItemNo) = "" Then
                    MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                dblItemCount = main_ParamList.StringToDouble(Trim(ListView1.SelectedItems(0).SubItems(5).Text))
                frmEdiItem = New frmWXSeckillItem
                frmEdiItem.m_strItemNo = strItemNo
                frmEdiItem.m_strItemName = strItemName
                frmEdiItem.m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                frmEdiItem.m_fltItemCount = dblItemCount
                frmEdiItem.m_fltItemPrice = dblPrice
                frmEdiItem.ShowDialog()
                ' Changes are written only when the item dialog reports an update; closing it
                ' otherwise changes nothing.
                If frmEdiItem.m_blnUpdateFlag Then
                    dblItemCount = frmEdiItem.m_fltItemCount
                    dblPrice = frmEdiItem.m_fltItemPrice
                    ' Both ItemCount and NowCount are set to the new count, so NowCount starts
                    ' again from the full amount.
                    sqlstr = "Update WX_Seckill_Item Set ItemCount=" & Trim(dblItemCount.ToString) & ",NowCount=" & Trim(dblItemCount.ToString)
                    sqlstr = sqlstr & ",ItemPrice=" & Trim(dblPrice.ToString) & " Where ListNo=" & Trim(lngListNo.ToString)
                    If RunCommSql(sqlstr, True, False, False) Then
                        m_blnUpdateFlag = True
                        Call RefreshItemList()
                    End If
                    ' Focus returns to the list whether or not the update succeeded.
                    ListView1.Focus()
                End If
                frmEdiItem.Dispose()
                frmEdiItem = Nothing
            Else
                MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
        Else
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Exit Sub
errshow:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click editing follows the same state-0 rule that enables Button4.
        If Button4.Enabled Then
            Call Button4_Click(sender, e)
        End If
    End Sub
End Class
