''' <summary>
''' A settings form for the mobile booking side of the system, spread over four tabs: branch
''' records, promotion news items, room-type images, and one set of global mobile parameters. Each
''' tab is filled by its own RefreshItemList routine. Every routine runs its SQL text through the
''' shared sqlstr variable and reads the rows from the shared mds dataset. A tab's Tag is "1" once
''' it has been loaded and "" when it is stale, so switching tabs queries only tabs that are not yet
''' loaded. Editing opens a dialog for the selected row and reloads the list only when that dialog
''' sets its update flag. The tab and branch-filter events are ignored until Load has filled the
''' branch combos, applied the user's permission and loaded the first list.
''' </summary>
Public Class frmAppConfig
    ''' <summary>
    ''' Stays True until Load has finished its first fill. While it is True, the tab-change and
    ''' branch-combo handlers return at once, so events raised while InitBasic sets the combo text
    ''' do not start extra queries.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Set from the permission check in Load. When True, the branch list shows every row of
    ''' Chain_Infor and both branch combos can be changed. When False, only the current branch is
    ''' listed and both combos are disabled at their initial value.
    ''' </summary>
    Dim m_blnCanAllChainFlag As Boolean = False

    'Chain_Infor: 分店信息
    'TR_AppNews_List: 优惠活动信息
    'TR_Room_Type: 客房类型图片设定
    Private Sub frmAppConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo PROC_ERR

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmAppConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every handler here jumps to PROC_ERR on error, and PROC_ERR only calls Err.Clear. A
        ' failure therefore ends the routine quietly and leaves the controls as far as they had
        ' been filled.
        On Error GoTo PROC_ERR

        '设定标签页数据是否刷新
        TabControl1.Tabs(0).Tag = "1"
        ' Tab 0 is marked as loaded in advance because RefreshItemListA runs at the end of Load.
        ' Tabs 1 to 3 stay empty so that each one loads the first time it is selected.
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""

        ' This must run before any list is shown. It decides whether each list's headers can be
        ' clicked, and ColumnClick, which drives sorting, is raised only for clickable headers.
        Call ReSetListViewOrder()

        '初始化基础信息
        InitBasic()

        '设定用户权限
        If GetUserLimits("men_bar329") = True Then
            ' The permission result is stored before RefreshItemListA runs, because that routine
            ' picks its query from this flag.
            m_blnCanAllChainFlag = True
            ComboBoxX1.Enabled = True
            ComboBoxX2.Enabled = True
        Else
            m_blnCanAllChainFlag = False
            ComboBoxX1.Enabled = False
            ComboBoxX2.Enabled = False
        End If

        '刷新项目列表
        Call RefreshItemListA()
        ' The flag is cleared only after the branch combos and the first list are in place. From
        ' this point, tab and combo changes trigger lazy loads.
        m_blnIsFristRefresh = False
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The same rule is applied to all three lists. When ReadReportConfigSub returns True for a
    ''' list, its headers become clickable and so sortable; otherwise they are fixed. Button2_Click
    ''' repeats this check for a single list after its print setup is saved.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        '设置列表类型以及列表标头事件
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView3) = True Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo PROC_ERR

        ' Sorting is handed to ListViewSetOrder with the index of the clicked column. ListView2
        ' and ListView3 follow the same pattern.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo PROC_ERR

        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo PROC_ERR

        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmAppConfig_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo PROC_ERR

        ' The tab control is stretched to the form's right and bottom edges while keeping its left
        ' and top offsets. The header group box then follows the tab control's new width.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo PROC_ERR

        ' The group box fills the panel below its own top offset and keeps a 2-pixel bottom
        ' margin. The list inside it is 4 pixels narrower and 10 shorter. Example: a panel client
        ' of 800x500 with GroupBoxA1 at top 60 gives a group of 800x438 and a list of 796x428.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        GroupBoxA2.Width = GroupBoxA1.Width

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo PROC_ERR

        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        GroupBoxB2.Width = GroupBoxB1.Width

        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo PROC_ERR

        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2

        GroupBoxC2.Width = GroupBoxC1.Width

        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo PROC_ERR

        ' The fourth tab holds no list, so only its group box is stretched, with the same 2-pixel
        ' bottom margin as the other tabs.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left

        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2


        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo PROC_ERR

        ' During Load the Tags are set in advance and the first list is loaded explicitly, so
        ' selection changes in that phase are ignored.
        If m_blnIsFristRefresh Then Exit Sub

        ' A Tag of "" means the tab has not been loaded since the last refresh. A tab that is
        ' already loaded is shown again without a new query.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    Call RefreshItemListA()
                End If
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    Call RefreshItemListB()
                End If
            Case 2
                If TabControl1.Tabs.Item(2).Tag = "" Then
                    Call RefreshItemListC()
                End If
            Case 3
                If TabControl1.Tabs.Item(3).Tag = "" Then
                    Call RefreshItemListD()
                End If
            Case Else
        End Select

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The branch list is rebuilt from Chain_Infor: every branch when m_blnCanAllChainFlag is set,
    ''' otherwise only the current branch's row. Each row gives one item whose columns are number,
    ''' name, city, address, image and remarks.
    ''' </summary>
    Private Sub RefreshItemListA()
        On Error GoTo PROC_ERR

        Dim strTemp As String
        Dim intSelIndex As Integer

        Dim ObjItem As ListViewItem

        Dim lngLoop As Integer
        Dim lngCount As Integer

        ' The selection is remembered by position, not by branch number. After the reload the same
        ' position is selected again. If the list now has no row at that position, no row is
        ' selected.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' The tab is marked as loaded before the query runs. If the query fails, the tab keeps
        ' this mark, and only Button1 or an edit dialog that sets its update flag will load it
        ' again.
        TabControl1.Tabs(0).Tag = "1"

        If m_blnCanAllChainFlag Then
            sqlstr = "SELECT Chain_No,Chain_Name,CityName,Chain_Address,Chain_Img,Chain_Remarks FROM Chain_Infor ORDER BY Chain_No ASC"
        Else
            sqlstr = "SELECT Chain_No,Chain_Name,CityName,Chain_Address,Chain_Img,Chain_Remarks FROM Chain_Infor WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        End If

        ' mds is shared by every routine on this form. It is cleared here and replaced by the
        ' dataset that GetDateSet returns for this query.
        If Not (mds Is Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The row count is turned into the last index because the For loop's upper
                    ' bound is inclusive. For example, 3 rows give indexes 0 to 2.
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ObjItem = New ListViewItem
                        '分店号
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) = False Then
                            ObjItem.Text = Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No"))
                        Else
                            ' A null cell is shown as a single space, not left empty. Every column
                            ' of every list follows this rule.
                            ObjItem.Text = " "
                        End If
                        '分店名称
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '城市
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("CityName")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("CityName")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '地址
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Address")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_Address")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '图片
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Img")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_Img")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If

                        '描述信息
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Remarks")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_Remarks")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(ObjItem)
                    Next
                End If
            End If
            ' After the rows have been copied into the list, the shared dataset is emptied so it
            ' carries no rows into the next routine.
            mds.Clear()
        End If

        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The promotion list is rebuilt from TR_AppNews_List in OrderID order, filtered to the branch
    ''' chosen in ComboBoxX2. Each item shows, in order: creation time, creator, type, status, order
    ''' number, home-page flag, title, image, text, end time and branch. The row key goes into the
    ''' item's Tag.
    ''' </summary>
    Private Sub RefreshItemListB()
        On Error GoTo PROC_ERR

        Dim ObjItem As ListViewItem
        Dim intPos As Integer

        Dim lngLoop As Integer
        Dim lngCount As Integer

        Dim myDate As DateTime
        Dim intSelIndex As Integer

        Dim strTemp As String
        Dim intTemp As Integer

        ' The branch number is the text before the first "|" in the combo. For example, "001|Main"
        ' gives "001". The "<所有>" entry, or text with no bar, gives "" and therefore no branch
        ' filter.
        strTemp = Trim(ComboBoxX2.Text)
        If strTemp <> "<所有>" Then
            intPos = InStr(strTemp, "|")
            If intPos > 0 Then strTemp = Mid(strTemp, 1, intPos - 1) Else strTemp = ""
        Else
            strTemp = ""
        End If

        intSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intSelIndex = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()
        TabControl1.Tabs(1).Tag = "1"

        If strTemp.Length > 0 Then
            sqlstr = "SELECT * FROM TR_AppNews_List Where Chain_No='" & Trim(strTemp) & "' ORDER BY OrderID ASC"
        Else
            sqlstr = "SELECT * FROM TR_AppNews_List ORDER BY OrderID ASC"
        End If

        If Not (mds Is Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ObjItem = New ListViewItem
                        '创建时间
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("TradeTime")) = False Then
                            myDate = mds.Tables(0).Rows(lngLoop).Item("TradeTime")
                            ' The time is shown down to the minute, for example 2015-03-08 14:05,
                            ' and seconds are dropped.
                            ObjItem.Text = myDate.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ObjItem.Text = " "
                        End If
                        '创建人
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("TradeMan")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("TradeMan")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '类型
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("News_Type")) = False Then
                            intTemp = mds.Tables(0).Rows(lngLoop).Item("News_Type")
                        Else
                            intTemp = 0
                        End If
                        ' A News_Type of 0 or null is shown with the picture label. Any other
                        ' value is shown with the text label.
                        If intTemp = 0 Then
                            ObjItem.SubItems.Add("图片")
                        Else
                            ObjItem.SubItems.Add("文字")
                        End If
                        '状态
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Enabled")) = False Then
                            intTemp = mds.Tables(0).Rows(lngLoop).Item("Enabled")
                        Else
                            intTemp = 0
                        End If
                        ' The enabled label is shown only when Enabled is exactly 1. Any other
                        ' value, including null, is shown as disabled.
                        If intTemp = 1 Then
                            ObjItem.SubItems.Add("启用")
                        Else
                            ObjItem.SubItems.Add("停用")
                        End If
                        '序号
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("OrderID")) = False Then
                            ' A null OrderID is shown as "0" rather than a blank. The home-page
                            ' column that follows shows its label only when IndexFlg is 1.
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("OrderID").ToString))
                        Else
                            ObjItem.SubItems.Add("0")
                        End If
                        '主页显示
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("IndexFlg")) = False Then
                            intTemp = mds.Tables(0).Rows(lngLoop).Item("IndexFlg")
                        Else
                            intTemp = 0
                        End If
                        If intTemp = 1 Then
                            ObjItem.SubItems.Add("显示")
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '标题
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("News_Title")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("News_Title")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '相关图片
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("News_Img")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("News_Img")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '内容说明
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("News_Text")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("News_Text")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '有效截止时间
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("EndTime")) = False Then
                            myDate = mds.Tables(0).Rows(lngLoop).Item("EndTime")
                            ObjItem.SubItems.Add(myDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '所属分店
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        ' ListNo is the key used to edit a row (ButtonB2) and to delete it
                        ' (ButtonB3). A null key is stored as "0", which is also the value
                        ' ButtonB1 passes for a new item.
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ListNo")) = False Then
                            ObjItem.Tag = Trim(mds.Tables(0).Rows(lngLoop).Item("ListNo").ToString)
                        Else
                            ObjItem.Tag = "0"
                        End If
                        ListView2.Items.Add(ObjItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > intSelIndex Then
            ListView2.Items(intSelIndex).Selected = True
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The room-type list is rebuilt by joining TR_Room_Type to Chain_Infor on Chain_No. A room
    ''' type whose branch has no Chain_Infor row is therefore left out. The filter comes from
    ''' ComboBoxX1 and is parsed the same way as in RefreshItemListB.
    ''' </summary>
    Private Sub RefreshItemListC()
        On Error GoTo PROC_ERR

        Dim ObjItem As ListViewItem

        Dim intPos As Integer

        Dim lngLoop As Integer
        Dim lngCount As Integer

        Dim intSelIndex As Integer

        Dim strTemp As String

        intSelIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            intSelIndex = ListView3.SelectedItems(0).Index
        End If

        ListView3.Items.Clear()
        TabControl1.Tabs(2).Tag = "1"

        strTemp = Trim(ComboBoxX1.Text)
        If strTemp <> "<所有>" Then
            intPos = InStr(strTemp, "|")
            If intPos > 0 Then strTemp = Mid(strTemp, 1, intPos - 1) Else strTemp = ""
        Else
            strTemp = ""
        End If

        ' The branch filter is added as an extra AND condition. ORDER BY is appended last so it
        ' stays after the WHERE clause in both cases.
        sqlstr = "SELECT a.ListNo,a.Room_Type,a.Room_Img,a.Remarks,a.Chain_No,b.Chain_Name FROM TR_Room_Type a,Chain_Infor b WHERE a.Chain_No=b.Chain_No"
        If strTemp.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Trim(strTemp) & "'"
        End If
        ' Rows are grouped by branch and then by room type within each branch.
        sqlstr = sqlstr & " ORDER BY a.Chain_No,a.Room_Type ASC"

        If Not (mds Is Nothing) Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        ObjItem = New ListViewItem
                        '分店号
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) = False Then
                            ObjItem.Text = Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No"))
                        Else
                            ObjItem.Text = " "
                        End If
                        '分店名称
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_Name")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '客房类型
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Room_Type")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Room_Type")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        '图片
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Room_Img")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Room_Img")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If

                        '描述信息
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Remarks")) = False Then
                            ObjItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Remarks")))
                        Else
                            ObjItem.SubItems.Add(" ")
                        End If
                        ' The ListNo key kept in the Tag is passed to frmChainAppSetC to identify
                        ' which row to edit.
                        If IsDBNull(mds.Tables(0).Rows(lngLoop).Item("ListNo")) = False Then
                            ObjItem.Tag = Trim(mds.Tables(0).Rows(lngLoop).Item("ListNo").ToString)
                        Else
                            ObjItem.Tag = "0"
                        End If
                        ListView3.Items.Add(ObjItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView3.Items.Count > intSelIndex Then
            ListView3.Items(intSelIndex).Selected = True
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The fourth tab is filled from the first row of TR_MobileParam: eight text boxes and three
    ''' feature checkboxes. ButtonD1 writes the same fields back.
    ''' </summary>
    Private Sub RefreshItemListD()
        On Error GoTo PROC_ERR

        TabControl1.Tabs(3).Tag = "1"

        ' The checkboxes are cleared before the query, so they stay unchecked when the table has
        ' no row. The text boxes are not cleared, so in that case they keep whatever they showed
        ' before.
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        sqlstr = "SELECT Banner,Activities,BottomImg,Notice,RemindText,HotelText,SelRoomText,CheckInText,intCanSelRoom,intCanCheckIn,RoomNexAddText,intCanNextAdd FROM TR_MobileParam"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    '展示图片
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Banner")) = False Then
                        ' Only row 0 is read. Any further rows in the table are ignored.
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0).Item("Banner"))
                    Else
                        TextBoxX1.Text = ""
                    End If
                    '底部图片
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BottomImg")) = False Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0).Item("BottomImg"))
                    Else
                        TextBoxX2.Text = ""
                    End If

                    '预订单提交界面上方友情提醒
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Notice")) = False Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Notice"))
                    Else
                        TextBoxX3.Text = ""
                    End If

                    '预订单提交界面下方温馨提示:
                    If IsDBNull(mds.Tables(0).Rows(0).Item("RemindText")) = False Then
                        TextBoxX4.Text = Trim(mds.Tables(0).Rows(0).Item("RemindText"))
                    Else
                        TextBoxX4.Text = ""
                    End If

                    '微信订房首页酒店介绍
                    If IsDBNull(mds.Tables(0).Rows(0).Item("HotelText")) = False Then
                        TextBoxX5.Text = Trim(mds.Tables(0).Rows(0).Item("HotelText"))
                    Else
                        TextBoxX5.Text = ""
                    End If
                    '预订选房后我的订单里友情提醒
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SelRoomText")) = False Then
                        TextBoxX6.Text = Trim(mds.Tables(0).Rows(0).Item("SelRoomText"))
                    Else
                        TextBoxX6.Text = ""
                    End If
                    '接待入住后我的住房里友情提醒:
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckInText")) = False Then
                        TextBoxX7.Text = Trim(mds.Tables(0).Rows(0).Item("CheckInText"))
                    Else
                        TextBoxX7.Text = ""
                    End If
                    '续住界面友情提醒
                    If IsDBNull(mds.Tables(0).Rows(0).Item("RoomNexAddText")) = False Then
                        TextBoxX8.Text = Trim(mds.Tables(0).Rows(0).Item("RoomNexAddText"))
                    Else
                        TextBoxX8.Text = ""
                    End If
                    '微信订房启用自助选房
                    CheckBox1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("intCanSelRoom")) = False Then
                        ' Any value above 0 ticks the box. A stored 2, for example, shows as
                        ' enabled. ButtonD1 always writes back 1 or 0.
                        If mds.Tables(0).Rows(0).Item("intCanSelRoom") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If
                    '微信订房启用自助入住
                    CheckBox2.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("intCanCheckIn")) = False Then
                        If mds.Tables(0).Rows(0).Item("intCanCheckIn") > 0 Then
                            CheckBox2.Checked = True
                        End If
                    End If
                    '微信订房启用自助续住
                    CheckBox3.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0).Item("intCanNextAdd")) = False Then
                        If mds.Tables(0).Rows(0).Item("intCanNextAdd") > 0 Then
                            CheckBox3.Checked = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo PROC_ERR

        ' Every tab is marked as stale, so the current tab reloads now and each other tab reloads
        ' the next time it is selected. After this reset, the Tag checks below always pass.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    Call RefreshItemListA()
                End If
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    Call RefreshItemListB()
                End If
            Case 2
                If TabControl1.Tabs.Item(2).Tag = "" Then
                    Call RefreshItemListC()
                End If
            Case 3
                If TabControl1.Tabs.Item(3).Tag = "" Then
                    Call RefreshItemListD()
                End If
            Case Else
        End Select
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form.
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PROC_ERR

        Dim frmObj As New frmListViewPrintSet

        ' The subtitle shows the user name and the current time. The title is the form caption
        ' followed by the selected tab's caption.
        frmObj.m_strReportSubTitle = "打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
        frmObj.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text

        ' Only the first three tabs have a list. For the parameter tab the dialog is disposed
        ' without being shown.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmObj.m_objListView = ListView1
            Case 1
                frmObj.m_objListView = ListView2
            Case 2
                frmObj.m_objListView = ListView3
            Case Else
                frmObj.Dispose()
                Exit Sub
        End Select

        frmObj.ShowDialog()

        ' When the dialog reports that its settings were saved, the header clickability of that
        ' list is read again, using the same rule as ReSetListViewOrder.
        If frmObj.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(frmObj.m_objListView) = True Then
                frmObj.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmObj.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        frmObj.Dispose()
        frmObj = Nothing

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    '页面A:分店信息
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click on a branch row opens the same editor as the edit button.
        Call ButtonA1_Click(sender, e)
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo PROC_ERR

        Dim frmObj As frmChainAppSetA

        ' Nothing happens when no row is selected. The branch number in the first column is what
        ' tells frmChainAppSetA which branch to edit.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                frmObj = New frmChainAppSetA
                frmObj.m_strChainNo = Trim(ListView1.SelectedItems(0).Text)
                frmObj.ShowDialog()
                ' The list is reloaded only when the dialog reports a change, and it is reloaded
                ' before the dialog is disposed.
                If frmObj.m_blnUpdateFlag Then
                    RefreshItemListA()
                End If
                frmObj.Dispose()
                frmObj = Nothing
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '优惠设置信息
    Private Sub ButtonB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        ' Opens frmChainAppSetB in new-item mode with ListNo "0", and reloads the promotion list
        ' only if the dialog reports a change.
        Dim frmObj As frmChainAppSetB

        frmObj = New frmChainAppSetB
        frmObj.m_blnNewFlag = True
        frmObj.m_strListNo = "0"

        frmObj.ShowDialog()
        If frmObj.m_blnUpdateFlag Then
            Call RefreshItemListB()
        End If
        frmObj.Dispose()
        frmObj = Nothing
    End Sub
    Private Sub ButtonB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB2.Click
        On Error GoTo PROC_ERR

        Dim frmObj As frmChainAppSetB

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                frmObj = New frmChainAppSetB
                frmObj.m_blnNewFlag = False
                ' The row key comes from the item's Tag, which RefreshItemListB filled from
                ' ListNo. Edit mode tells the dialog to load that row rather than start a new one.
                frmObj.m_strListNo = Trim(ListView2.SelectedItems(0).Tag)
                frmObj.ShowDialog()
                If frmObj.m_blnUpdateFlag Then
                    Call RefreshItemListB()
                End If
                frmObj.Dispose()
                frmObj = Nothing
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ButtonB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB3.Click
        On Error GoTo PROC_ERR

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择优惠活动项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' ListNo is placed in the statement without quotes, so it is used as a number.
                    ' The user must answer Yes before the statement runs.
                    sqlstr = "DELETE FROM TR_AppNews_List WHERE ListNo=" & Trim(ListView2.SelectedItems(0).Tag)
                    If RunCommSql(sqlstr, True, False, False) Then
                        ' SubItems(6) is the title column. It is read before the reload, so the
                        ' log records the title of the row that was just deleted.
                        Call WriteUsedInform("手机参数:删除优惠活动信息,标题:" & Trim(ListView2.SelectedItems(0).SubItems(6).Text))
                        Call RefreshItemListB()
                    End If
                End If
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' A double-click on a promotion row opens the editor, just as the edit button does.
        Call ButtonB2_Click(sender, e)
    End Sub
    Private Sub InitBasic()
        On Error GoTo PROC_ERR

        Dim lngTempLoop As Long
        Dim lngTempCount As Long
        Dim strTempType As String
        Dim strTempComb As String

        ' Both branch combos get the same entries. First comes "<所有>", then the current branch,
        ' then every other branch, each written as "number|name". RefreshItemListB and
        ' RefreshItemListC split on that bar to get the branch number.
        ComboBoxX1.Items.Clear()
        ComboBoxX2.Items.Clear()

        ComboBoxX1.Items.Add("<所有>")
        ComboBoxX2.Items.Add("<所有>")

        ' The current branch is added straight from the session parameters, so it appears even if
        ' it has no Chain_Infor row. The query below excludes it so that it is not listed twice.
        strTempComb = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        ComboBoxX1.Items.Add(strTempComb)
        ComboBoxX2.Items.Add(strTempComb)

        ' The query adds a constant type column, and the Select Case below keeps only rows with
        ' that label. With this query, every row returned carries that label.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngTempCount = mds.Tables(0).Rows.Count
                If lngTempCount > 0 Then
                    lngTempCount = lngTempCount - 1
                    For lngTempLoop = 0 To lngTempCount
                        If IsDBNull(mds.Tables(0).Rows(lngTempLoop).Item("Basic_Type")) = False Then
                            strTempType = Trim(mds.Tables(0).Rows(lngTempLoop).Item("Basic_Type"))
                        Else
                            strTempType = ""
                        End If
                        Select Case strTempType
                            Case "分店名称"
                                ' A null number gives "|name" and a null name gives "number|".
                                ' RefreshItemListB and RefreshItemListC treat a bar at position 1
                                ' as no branch filter.
                                If IsDBNull(mds.Tables(0).Rows(lngTempLoop).Item("ItemNo")) = False Then
                                    strTempComb = Trim(mds.Tables(0).Rows(lngTempLoop).Item("ItemNo").ToString)
                                Else
                                    strTempComb = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(lngTempLoop).Item("ItemText")) = False Then
                                    strTempComb = strTempComb & "|" & Trim(mds.Tables(0).Rows(lngTempLoop).Item("ItemText").ToString)
                                Else
                                    strTempComb = strTempComb & "|"
                                End If
                                ComboBoxX1.Items.Add(strTempComb)
                                ComboBoxX2.Items.Add(strTempComb)
                            Case Else
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        strTempComb = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        ' Both combos start on the current branch, so the promotion and room-type lists first load
        ' filtered to it. Without the all-branch permission the combos are disabled and stay on
        ' this value.
        ComboBoxX1.Text = strTempComb
        ComboBoxX2.Text = strTempComb
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
    '修改客房类型图片
    Private Sub ButtonC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC1.Click
        ' The editor receives the branch number, the branch name from column 1, and the row key
        ' from the Tag. The list is reloaded only if the editor reports a change.
        On Error GoTo PROC_ERR

        Dim frmObj As frmChainAppSetC

        If ListView3.Items.Count > 0 Then
            If ListView3.SelectedItems.Count > 0 Then
                frmObj = New frmChainAppSetC
                frmObj.m_strChainNo = Trim(ListView3.SelectedItems(0).Text)
                frmObj.m_strChainName = Trim(ListView3.SelectedItems(0).SubItems(1).Text)
                frmObj.m_strListNo = Trim(ListView3.SelectedItems(0).Tag)
                frmObj.ShowDialog()
                If frmObj.m_blnUpdateFlag Then
                    RefreshItemListC()
                End If
                frmObj.Dispose()
                frmObj = Nothing
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ComboBoxX1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxX1.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' A new branch choice reloads the room-type list and marks its tab as loaded, then moves
        ' focus to the list.
        If m_blnIsFristRefresh Then Exit Sub

        RefreshItemListC()
        ListView3.Focus()

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ComboBoxX2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxX2.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' A new branch choice reloads the promotion list and marks its tab as loaded, then moves
        ' focus to the list.
        If m_blnIsFristRefresh Then Exit Sub

        RefreshItemListB()
        ListView2.Focus()

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        ' The double-click follows ButtonC1's enabled state, so it opens the editor only when the
        ' button itself could.
        If ButtonC1.Enabled Then
            Call ButtonC1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Saves the parameter tab as one statement. Every quote in the text is doubled so the value
    ''' fits in a SQL string literal; for example, O'Neil is written as O''Neil. Text boxes 1 to 3
    ''' are trimmed and text boxes 4 to 8 are stored as typed.
    ''' </summary>
    Private Sub ButtonD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonD1.Click
        On Error GoTo PROC_ERR

        Dim strTemp0 As String
        Dim strTemp1 As String
        Dim strTemp2 As String
        Dim strTemp3 As String
        Dim strTemp4 As String

        Dim intTemp1 As Integer
        Dim intTemp2 As Integer
        Dim intTemp3 As Integer


        strTemp0 = TextBoxX5.Text '微信订房首页酒店介绍
        strTemp0 = strTemp0.Replace("'", "''")
        strTemp1 = TextBoxX4.Text '预订单提交界面下方温馨提示
        strTemp1 = strTemp1.Replace("'", "''")
        strTemp2 = TextBoxX6.Text '预订选房后我的订单里友情提醒
        strTemp2 = strTemp2.Replace("'", "''")
        strTemp3 = TextBoxX7.Text '接待入住后我的住房里友情提醒
        strTemp3 = strTemp3.Replace("'", "''")
        strTemp4 = TextBoxX8.Text '续住界面友情提醒
        strTemp4 = strTemp4.Replace("'", "''")

        ' Each checkbox is stored as 1 or 0. RefreshItemListD treats any value above 0 as ticked.
        If CheckBox1.Checked Then
            intTemp1 = 1
        Else
            intTemp1 = 0
        End If
        If CheckBox2.Checked Then
            intTemp2 = 1
        Else
            intTemp2 = 0
        End If
        If CheckBox3.Checked Then
            intTemp3 = 1
        Else
            intTemp3 = 0
        End If

        ' When the table has any row, the UPDATE has no WHERE clause, so it changes every row.
        ' Activities is not part of the update, so its stored value is kept.
        sqlstr = "IF EXISTS (SELECT Banner FROM TR_MobileParam)"
        sqlstr = sqlstr & " UPDATE TR_MobileParam SET Banner='" & Trim(TextBoxX1.Text).Replace("'", "''")
        sqlstr = sqlstr & "',BottomImg='" & Trim(TextBoxX2.Text).Replace("'", "''")
        sqlstr = sqlstr & "',Notice='" & Trim(TextBoxX3.Text).Replace("'", "''")
        sqlstr = sqlstr & "',RemindText='" & strTemp1
        sqlstr = sqlstr & "',HotelText='" & strTemp0
        sqlstr = sqlstr & "',intCanSelRoom=" & Trim(intTemp1.ToString)
        sqlstr = sqlstr & ",intCanCheckIn=" & Trim(intTemp2.ToString)
        sqlstr = sqlstr & ",SelRoomText='" & strTemp2
        sqlstr = sqlstr & "',CheckInText='" & strTemp3
        sqlstr = sqlstr & "',RoomNexAddText='" & strTemp4
        sqlstr = sqlstr & "',intCanNextAdd=" & Trim(intTemp3.ToString)
        ' With no row yet, one row is inserted. Activities, Phone and Title, which the form does
        ' not edit, are set to empty strings.
        sqlstr = sqlstr & " ELSE INSERT INTO TR_MobileParam(Banner,Activities,Phone,Title,BottomImg,Notice,RemindText,HotelText,intCanSelRoom,intCanCheckIn,SelRoomText,CheckInText,RoomNexAddText,intCanNextAdd)"
        sqlstr = sqlstr & " VALUES('" & Trim(TextBoxX1.Text).Replace("'", "''")
        sqlstr = sqlstr & "','','','','" & Trim(TextBoxX2.Text).Replace("'", "''")
        sqlstr = sqlstr & "','" & Trim(TextBoxX3.Text).Replace("'", "''")
        sqlstr = sqlstr & "','" & strTemp1
        sqlstr = sqlstr & "','" & strTemp0
        sqlstr = sqlstr & "'," & Trim(intTemp1.ToString)
        sqlstr = sqlstr & "," & Trim(intTemp2.ToString)
        sqlstr = sqlstr & ",'" & strTemp2
        sqlstr = sqlstr & "','" & strTemp3
        sqlstr = sqlstr & "','" & strTemp4
        sqlstr = sqlstr & "'," & Trim(intTemp3.ToString)
        sqlstr = sqlstr & ")"

        ' The toast, shown for 1500, and the log entry appear only when RunCommSql reports
        ' success. The tab's fields are not reloaded after saving.
        If RunCommSql(sqlstr, True, False, False) Then
            Call ShowTostMessage(Me, "已成功保存数据！", 1500, True)
            Call WriteUsedInform("手机参数:保存手机首页参数信息.")
        End If

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
End Class
