''' <summary>
''' Edits one delivery-request bill: a header row in CGS_Bill_Inform plus its item rows in
''' CGS_Bill_Item. The bill moves through the states registered (BillState 0), submitted (1),
''' completed (2) and cancelled (3). On load the form either prepares an empty new bill or reads the
''' stored header and items. It then enables buttons from the state text held in TextBox10, and each
''' action button writes one state change and closes the form. All methods share the sqlstr and mds
''' variables, and each query overwrites them, so a result set must be consumed before the next
''' query runs. Callers read m_blnUpdateFlag after the form closes; it becomes True after any
''' successful write.
''' </summary>
Public Class frmGMSOrderEdit

    ''' <summary>
    ''' Also flips from True to False inside MButton1_Click once the first save inserts the header,
    ''' so later saves take the update path of SaveItem.
    ''' </summary>
    Public m_blnNewFlag As Boolean            '用于传入是 新建 还是 修改 的标志
    ''' <summary>
    ''' Starts False at the end of Load and is set True only after a database write reports success,
    ''' so a caller can skip refreshing when the user only looked.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean         '用于传回是否刷新 房间信息 标志
    ''' <summary>
    ''' Empty for a new bill until SaveItem inserts the header and stores the generated number here.
    ''' Every query that follows filters on this value.
    ''' </summary>
    Public m_strBillNo As String              '流水单号
    ''' <summary>
    ''' Read once at load and reused by SaveItem when it builds the bill number, so a form left open
    ''' past midnight still numbers the bill by the day it was opened.
    ''' </summary>
    Private m_datServerDate As Date           '服务器时间
    '============================================================
    '调用说明：
    '新建单据，传入：m_blnNewFlag=True;m_strBillNo=""
    '修改单据，传入：m_blnNewFlag=False;m_strBillNo=已存在单号
    '========================================================================
    Private Sub frmGMSOrderEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)              '设置窗体 ICON 为应用系统 ICON
        ' Taken before InitBasic so that the new-bill branch below can show a preview number and
        ' dates based on the server clock rather than the local one.
        m_datServerDate = GetServerDate() '当前服务器时间

        ' Must run before InitBillInform: the stored shift is passed to ShowComboText, and
        ' ComboBox2 has to hold the shift names by then.
        Call InitBasic()                  '初始化 配送员 和 配送营业班次
        If m_blnNewFlag Then
            m_strBillNo = ""
            ' Only a preview. SaveItem calls CreateNewGMSBillNo again at save time and overwrites
            ' this text, so the saved number can differ if another bill for the same day is saved
            ' in the meantime.
            TextBox1.Text = CreateNewGMSBillNo(m_datServerDate)
            DateTimePicker1.Value = m_datServerDate       '申请日期
            DateTimePicker2.Value = DateTimePicker1.Value '初始配送日期，同申请日期，可修改

            TextBox3.Text = ""                            '申报数量
            ' The text shows "number|name" for reading, while the Tag keeps the bare chain number.
            ' RefreshHaveStockFlag filters on the Tag.
            TextBox4.Text = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
            TextBox4.Tag = Trim(main_ParamList.m_strCurrentChainNo)   '所属分店

            TextBox5.Text = m_datServerDate.ToString("yyyy-MM-dd HH:mm:ss")     '登记时间
            TextBox6.Text = Trim(main_ParamList.m_strUserName)                  '登记人
            TextBox7.Text = ""                            '申请说明

            TextBox8.Text = ""                            '提交时间
            TextBox9.Text = ""                            '提交人

            TextBox10.Text = "登记"                       '当前状态

            ComboBox1.Text = ""                           '配送员
            TextBox13.Text = ""                           '已配送数量
            TextBox14.Text = ""                           '配送说明
            TextBox15.Text = ""                           '操作时间
            TextBox16.Text = ""                           '操作员
        Else
            ' InitBillInform must come first, because RefreshItemList reads the state from
            ' TextBox10 and the chain from TextBox4.Tag. RefreshItemList then replaces the header
            ' counts in TextBox3 and TextBox13 with the item totals.
            Call InitBillInform()                         '初始化 申请单信息 
            Call RefreshItemList()                        '刷新 申请单项目信息
        End If
        ' Off by default. Only the completed branch below can turn it on, and only when LabelA
        ' shows that no stock bill has been made yet.
        ButtonA.Enabled = False                  '禁止 转入库单 按钮

        ' The state text set either above or by InitBillInform decides which buttons work. Any
        ' value other than the three named cases, including cancelled, falls to Case Else, which
        ' locks everything except undoing the cancel.
        Select Case Trim(TextBox10.Text)
            Case "登记"
                GroupBox1.Enabled = True      '信息输入区
                GroupBox3.Enabled = False     '配送信息输入区

                Button1.Enabled = True        '[2]正式提交
                Button2.Enabled = False       '[3]完成配送
                Button3.Enabled = True        '[4]取消申请

                MButton1.Enabled = True       '保存
                ' A new bill has no header row yet, so submitting, cancelling and item editing
                ' would act on nothing. MButton1_Click turns these buttons on after the first
                ' successful save.
                If Not m_blnNewFlag Then     '修改单据
                    Button4.Enabled = True    '添加申请单项目
                    Button5.Enabled = True    '修改申请单项目
                    Button6.Enabled = True    '删除申请单项目
                Else
                    Button1.Enabled = False   '[2]正式提交
                    Button2.Enabled = False   '[3]完成配送
                    Button3.Enabled = False   '[4]取消申请

                    Button4.Enabled = False   '添加申请单项目
                    Button5.Enabled = False   '修改申请单项目
                    Button6.Enabled = False   '删除申请单项目
                End If

                Button7.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False
            ' Submitted: the request fields are frozen and the delivery fields open. Items can
            ' still be edited for delivered counts, but not added or removed.
            Case "提交"
                GroupBox1.Enabled = False
                GroupBox3.Enabled = True          '配送信息输入区

                Button1.Enabled = False
                Button2.Enabled = True            '[3]完成配送
                Button3.Enabled = True            '[4]取消申请

                MButton1.Enabled = True           '保存

                Button4.Enabled = False           '不・能・添加申请单项目
                Button5.Enabled = True            '修改申请单项目
                Button6.Enabled = False           '不・能・删除申请单项目

                ' Undoing a submission needs the user right checked by GetUserLimits with this
                ' key. Without it the button stays disabled.
                If GetUserLimits("men_bar569") Then  '撤销提交 权限
                    Button7.Enabled = True        '撤销提交，恢复登记状态
                Else
                    Button7.Enabled = False       '撤销提交，恢复登记状态
                End If

                Button8.Enabled = False
                Button9.Enabled = False
            ' Completed: saving and item editing are off. The only actions left are undoing the
            ' completion, which needs a user right, and making a stock bill.
            Case "完成"
                GroupBox1.Enabled = False         '信息输入区

                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False

                MButton1.Enabled = False          '保存

                Button4.Enabled = False           '添加申请单项目
                Button5.Enabled = False           '修改申请单项目
                Button6.Enabled = False           '删除申请单项目

                Button7.Enabled = False
                If GetUserLimits("men_bar570") Then  '权限
                    Button8.Enabled = True
                Else
                    Button8.Enabled = False
                End If
                Button9.Enabled = False

                ' LabelA is made visible by InitBillInform when StockFlag is above zero, so a bill
                ' that already produced a stock bill cannot produce a second one from here.
                If Not LabelA.Visible Then        '没有入库才能新建入库单
                    ButtonA.Enabled = True        '转入库单
                End If

            Case Else                                '包括“取消”状态
                GroupBox1.Enabled = False              '信息输入区
                GroupBox3.Enabled = False              '配送信息输入区

                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False

                MButton1.Enabled = False               '保存

                Button4.Enabled = False                '添加申请单项目
                Button5.Enabled = False                '修改申请单项目
                Button6.Enabled = False                '删除申请单项目

                Button7.Enabled = False
                Button8.Enabled = False
                ' Undoing a cancellation is the only action in this branch, and it is enabled only
                ' for users with this right.
                If GetUserLimits("men_bar571") Then    '权限
                    Button9.Enabled = True             '撤销取消
                Else
                    Button9.Enabled = False
                End If
        End Select

        ' Reset last, so that nothing done while loading counts as a change the caller must
        ' refresh for.
        m_blnUpdateFlag = False                  '不刷新 订单 标志
    End Sub

    '功能快捷键操作
    Private Sub frmGMSOrderEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 and Esc go through the same Enabled checks as the buttons, so a shortcut can never
        ' save or close when the state has disabled that button.
        If e.KeyCode = Keys.F1 Then
            If MButton1.Enabled Then
                Call MButton1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If MButton2.Enabled Then
                Call MButton2_Click(sender, e)
            End If
        End If
    End Sub

    '关闭 ESC
    Private Sub MButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton2.Click
        Me.Close()
    End Sub

    '[1]保存
    Private Sub MButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton1.Click

        ' The form stays open after a save. Only the first successful save of a new bill changes
        ' the flag and the buttons, and later saves go to the update branch of SaveItem.
        If SaveItem() Then
            If m_blnNewFlag Then
                m_blnNewFlag = False

                Button1.Enabled = True
                Button3.Enabled = True

                Button4.Enabled = True
                Button5.Enabled = True
                Button6.Enabled = True
            End If
            ' Set on every successful save, new or edit, so the caller reloads its bill list.
            m_blnUpdateFlag = True
        End If

    End Sub

    Private Sub InitBasic()
        On Error GoTo Err_

        ' The blank first entry lets the user choose no delivery person or no shift; SaveItem
        ' rejects a blank shift.
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("")

        ' One query loads both lists. Sorting by Item_Type groups the two kinds, and within each
        ' kind the names come out alphabetical.
        sqlstr = "Select Item_Type,Item_Name From TR_Basic_Item Where Item_Type='配送员' Or Item_Type='配送营业班次'"
        sqlstr = sqlstr & " Order By Item_Type,Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim j As Long
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    j = j - 1
                    Dim i As Long
                    For i = 0 To j
                        ' Rows of the shift type fill ComboBox2, and every other row from this
                        ' query, which can only be the delivery-person type, fills ComboBox1. Null
                        ' names are skipped.
                        If Trim(mds.Tables(0).Rows(i).Item("Item_Type")) = "配送营业班次" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                ComboBox2.Items.Add(mds.Tables(0).Rows(i).Item("Item_Name").ToString)
                            End If
                        Else
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                ComboBox1.Items.Add(mds.Tables(0).Rows(i).Item("Item_Name").ToString)
                            End If
                        End If
                    Next
                End If
            End If
            ' Clears the shared result set so the next query starts from an empty mds.
            mds.Clear()
        End If

        ComboBox1.Text = ""
        ComboBox2.Text = ""

        Exit Sub
' Any error ends the load quietly. The combo boxes keep whatever entries were added before the
' failure.
Err_:
        Err.Clear()
    End Sub

    '查找 配送申请单信息
    Private Sub InitBillInform()
        On Error GoTo Err_

        ' Hidden first so that only a header with StockFlag above zero, read below, marks the bill
        ' as already moved to stock.
        LabelA.Visible = False

        ' Reads at most one header. If no row matches, every control keeps its designer value and
        ' the state text stays as it was, so Load falls to its default branch.
        sqlstr = "Select * From CGS_Bill_Inform Where Bill_No='" & Trim(m_strBillNo) & "'"
        mds = GetDateSet(sqlstr, False, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                    Else
                        TextBox1.Text = " "
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CGS_Count")) Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("CGS_Count").ToString)
                    Else
                        TextBox3.Text = ""
                    End If

                    Dim l_strChainNo As String

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        l_strChainNo = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                    Else
                        l_strChainNo = ""
                    End If
                    ' The bare chain number goes into the Tag even when the name is null. In that
                    ' case the text shows only the number, without the "|".
                    TextBox4.Tag = l_strChainNo

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_Name")) Then
                        l_strChainNo = l_strChainNo & "|" & Trim(mds.Tables(0).Rows(0).Item("Chain_Name"))
                    End If
                    TextBox4.Text = l_strChainNo

                    Dim l_datLoadDate As Date
                    ' A null date falls back to the local clock through Now, not the server date
                    ' used for new bills.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CGS_UseDate")) Then
                        l_datLoadDate = mds.Tables(0).Rows(0).Item("CGS_UseDate")
                        DateTimePicker1.Value = l_datLoadDate
                    Else
                        DateTimePicker1.Value = Now
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        l_datLoadDate = mds.Tables(0).Rows(0).Item("TradeTime")
                        TextBox5.Text = l_datLoadDate.ToString("yyyy-MM-dd HH:mm")       '登记时间
                    Else
                        TextBox5.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeUser")) Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("TradeUser"))        '登记人
                    Else
                        TextBox6.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBox7.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))          '申请说明
                    Else
                        TextBox7.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CGS_Runs")) Then
                        Call ShowComboText(ComboBox2, Trim(mds.Tables(0).Rows(0).Item("CGS_Runs")))   '配送营业班次
                    Else
                        ComboBox2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckTime")) Then
                        l_datLoadDate = mds.Tables(0).Rows(0).Item("CheckTime")
                        TextBox8.Text = l_datLoadDate.ToString("yyyy-MM-dd HH:mm")      '提交时间
                    Else
                        TextBox8.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckUser")) Then
                        TextBox9.Text = Trim(mds.Tables(0).Rows(0).Item("CheckUser"))       '提交人
                    Else
                        TextBox9.Text = ""
                    End If

                    Dim l_strState As String = "登记"
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillState")) Then
                        ' Maps the stored number to the state text that Load and the buttons test:
                        ' 1 submitted, 2 completed, 3 cancelled. Null, 0 and any other number stay
                        ' registered.
                        Select Case CInt(mds.Tables(0).Rows(0).Item("BillState"))
                            Case 1
                                l_strState = "提交"
                            Case 2
                                l_strState = "完成"
                            Case 3
                                l_strState = "取消"
                        End Select
                    End If
                    TextBox10.Text = l_strState     '当前状态

                    ' The delivery time picker always gets a value: the stored time, or the local
                    ' clock when it is null. SaveItem writes that value back on save in the
                    ' submitted state.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Time")) Then
                        l_datLoadDate = mds.Tables(0).Rows(0).Item("Send_Time")
                        DateTimePicker2.Value = l_datLoadDate                        '配送时间
                    Else
                        DateTimePicker2.Value = Now                                  '配送时间
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Man")) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Send_Man"))    '配送员
                    Else
                        ComboBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Count")) Then
                        TextBox13.Text = Trim(mds.Tables(0).Rows(0).Item("Send_Count").ToString)        '已配送数量
                    Else
                        TextBox13.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_Remarks")) Then
                        TextBox14.Text = Trim(mds.Tables(0).Rows(0).Item("Send_Remarks"))          '配送说明
                    Else
                        TextBox14.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_OPTime")) Then
                        l_datLoadDate = mds.Tables(0).Rows(0).Item("Send_OPTime")
                        TextBox15.Text = l_datLoadDate.ToString("yyyy-MM-dd HH:mm")              '操作时间
                    Else
                        TextBox15.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Send_OPUser")) Then
                        TextBox16.Text = Trim(mds.Tables(0).Rows(0).Item("Send_OPUser"))          '操作员
                    Else
                        TextBox16.Text = ""
                    End If

                    ' Any StockFlag above zero counts as moved to stock. ButtonA_Click writes 1.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockFlag")) Then
                        If mds.Tables(0).Rows(0).Item("StockFlag") > 0 Then
                            LabelA.Visible = True                         '已入库
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
' An error partway through leaves the fields filled so far and clears the error without a message.
Err_:
        Err.Clear()
    End Sub

    '刷新 配送申请单 项目列表
    Private Sub RefreshItemList()
        On Error GoTo Err_

        '保存当前 ListView1.临时行指针
        Dim j As Integer
        Dim i As Integer

        j = 0
        i = 0
        ' Keeps the index, not the item, because Clear below discards every ListViewItem.
        If ListView1.SelectedItems.Count > 0 Then i = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()

        ' Items come back ordered by Item_No, and the row number shown in the first column is just
        ' their position in that order, starting at 1.
        sqlstr = "SELECT * From CGS_Bill_Item Where Bill_No='" & Trim(m_strBillNo) & "'"
        sqlstr = sqlstr & " Order By Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                j = 0
                Dim k As Long
                Dim item As ListViewItem
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    Dim l_strItemType As String
                    Dim l As Long
                    For l = 0 To k
                        j = j + 1
                        item = New ListViewItem

                        ' The subitem order built here is fixed, and other methods read it by
                        ' index: 1 number, 2 name, 3 unit, 4 requested count, 5 delivered count, 6
                        ' type, 7 remarks, 8 price, 9 stock mark.
                        item.Text = Trim(j.ToString)      '行号

                        ' Null text columns become a single space and null numbers become "0".
                        ' Trim turns the space into "", and StringToDouble reads the "0", so the
                        ' totals and edit checks downstream work on these values.
                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Item_No")))           '编号
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_Name")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Item_Name")))      '名称
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_Unite")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Item_Unite")))        '单位
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("CGS_Count")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("CGS_Count").ToString))   '申报数量
                        Else
                            item.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Send_Count")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Send_Count").ToString))   '配送数量
                        Else
                            item.SubItems.Add("0")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_Type")) Then
                            l_strItemType = Trim(mds.Tables(0).Rows(l).Item("Item_Type"))
                        Else
                            l_strItemType = " "
                        End If
                        item.SubItems.Add(l_strItemType)

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Remarks")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Remarks")))            '说明
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_Price")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(l).Item("Item_Price").ToString)) '单价
                        Else
                            item.SubItems.Add("0")
                        End If

                        ' Column 9 starts as a blank placeholder. RefreshHaveStockFlag writes the
                        ' tick into it, and ButtonA_Click counts the rows without one.
                        item.SubItems.Add(" ")

                        If Not IsDBNull(mds.Tables(0).Rows(l).Item("Item_Spell")) Then
                            ' The stored spelling goes into the Tag of the item-number subitem
                            ' rather than a visible column.
                            item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(l).Item("Item_Spell"))     '编号拼音
                        Else
                            item.SubItems(1).Tag = ""
                        End If

                        ' The item Tag holds the row key ListNo. Button5 and Button6 update and
                        ' delete by this key, not by item number, so two rows with the same item
                        ' number stay separate.
                        item.Tag = Trim(mds.Tables(0).Rows(l).Item("ListNo").ToString)

                        ListView1.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection by position. After a delete the same index points at the
        ' next row, and when the list got shorter than the saved index nothing is selected.
        If ListView1.Items.Count > i Then '如果 保存的当前行指针 小于 ListView1.Items.Count，则指向 保存的当前行指针
            ListView1.Items(i).Selected = True
            ListView1.Items(i).Focused = True
        End If

        '统计 申请数量 
        Call RefreshItemSumCount()

        '已完成的，应该刷新 库存关联项目 状态
        If Trim(TextBox10.Text) = "完成" Then
            ' The stock-link ticks are shown only for completed bills, the only state in which
            ' ButtonA can turn the list into a stock bill.
            Call RefreshHaveStockFlag()
        End If

        Exit Sub
' Errors are swallowed, so a failed reload leaves the list partly filled and the totals not
' recomputed.
Err_:
        Err.Clear()
    End Sub

    '保存 配送申请单信息
    Private Function SaveItem() As Boolean
        On Error GoTo Err_

        ' The chain comes from the current session, not from TextBox4. Both the insert and the
        ' duplicate check use this chain.
        Dim l_strChainNo As String = Trim(main_ParamList.m_strCurrentChainNo)
        Dim l_strChainName As String = Trim(main_ParamList.m_strCurrentChainName)

        SaveItem = False

        Dim l_datBillDate As Date
        Dim l_fltCount As Double
        Dim l_strRemarks As String
        Dim l_fltSendCount As Double
        Dim l_datSendDate As Date
        Dim l_strSendMan As String
        Dim l_strSendRemarks As String

        Dim l_strRunsName As String

        l_datBillDate = DateTimePicker1.Value                           '申请日期
        ' Val reads the leading number and gives 0 for empty or non-numeric text. For an existing
        ' bill, TextBox3 already holds the item total computed by RefreshItemSumCount, so the
        ' header count follows the items.
        l_fltCount = Val(TextBox3.Text)                                 '申报数量
        l_strRemarks = Trim(TextBox7.Text)                              '申请说明

        l_fltSendCount = Val(TextBox13.Text)                            '已配送数量

        l_datSendDate = DateTimePicker2.Value                           '配送时间
        l_strSendMan = Trim(ComboBox1.Text)                             '配送员
        l_strSendRemarks = Trim(TextBox14.Text)                         '配送说明

        l_strRunsName = Trim(ComboBox2.Text)                            '配送营业班次

        ' A shift is required in every state, because the duplicate rule below is keyed on date,
        ' shift and chain.
        If l_strRunsName = "" Then
            MsgBox("请选择营业班次,保存数据失败！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If m_blnNewFlag Then
            Dim l_strOrderNo As String

            ' The number is taken again here from the load-time server date, replacing the preview
            ' shown at load. An empty result means generation failed, and nothing is inserted.
            l_strOrderNo = CreateNewGMSBillNo(m_datServerDate)
            If l_strOrderNo.Length > 0 Then
                TextBox1.Text = l_strOrderNo
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If

            ' Only one bill may exist per request date, shift and chain. For example, a second
            ' bill for the same day and the same shift at this chain is refused, while another
            ' shift on that day is allowed.
            If (GetTodayRunsBillCount(l_datBillDate, l_strRunsName, l_strChainNo)) Then
                MsgBox("已经存在 申请日期: " & l_datBillDate.ToString("yyyy-MM-dd") & "  营业班次:" & l_strRunsName & " 的申请单！" & vbCrLf & vbCrLf & "保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                Exit Function
            End If

            ' New headers always start with BillState 0 and StockFlag 0. TradeTime uses the
            ' database server's GetDate(), and single quotes in free text are doubled so the
            ' literal stays intact.
            sqlstr = "Insert Into CGS_Bill_Inform(Bill_No,TradeTime,TradeUser,Chain_No,Chain_Name,CGS_UseDate,CGS_Count,BillState,Remarks,CGS_Runs,StockFlag)"
            sqlstr = sqlstr & " Values('" & Trim(l_strOrderNo) & "',GetDate(),'" & Trim(main_ParamList.m_strUserName) & "','" & Trim(l_strChainNo)
            sqlstr = sqlstr & "','" & l_strChainName.Replace("'", "''") & "','" & l_datBillDate.ToString("yyyy-MM-dd") & "'," & Trim(l_fltCount.ToString) & ",0,'" & Trim(l_strRemarks).Replace("'", "''") & "',"
            sqlstr = sqlstr & "'" & l_strRunsName.Replace("'", "''") & "',0)"

            ' m_strBillNo is assigned only after the insert succeeds, so a failed insert leaves
            ' the form still in new-bill mode.
            If (RunCommSql(sqlstr, True, False, False)) Then

                m_strBillNo = l_strOrderNo
                Call WriteUsedInform("新建配送申请登记:" & l_strOrderNo)

                SaveItem = True
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
            End If
        Else

            ' In edit mode the same rule applies, but GetTodayRunsBillCount excludes this bill's
            ' own number, so saving without changing the date or shift passes.
            If (GetTodayRunsBillCount(l_datBillDate, l_strRunsName, l_strChainNo)) Then
                MsgBox("已经存在 申请日期: " & l_datBillDate.ToString("yyyy-MM-dd") & "  营业班次:" & l_strRunsName & " 的申请单！" & vbCrLf & vbCrLf & "保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                Exit Function
            End If

            ' Registered bills update only the request fields, and submitted bills update only the
            ' delivery fields plus the shift. Load enables saving only in these two states.
            If Trim(TextBox10.Text) = "登记" Then

                sqlstr = "Update CGS_Bill_Inform Set CGS_Count=" & Trim(l_fltCount.ToString) & ",CGS_UseDate='" & l_datBillDate.ToString("yyyy-MM-dd") & "'"
                sqlstr = sqlstr & ",Remarks='" & Trim(l_strRemarks).Replace("'", "''") & "',CGS_Runs='" & l_strRunsName.Replace("'", "''") & "' Where Bill_No='" & Trim(m_strBillNo) & "'"

            ElseIf Trim(TextBox10.Text) = "提交" Then

                ' The delivered count is the item total from TextBox13, and the delivery time
                ' keeps minutes but drops seconds.
                sqlstr = "Update CGS_Bill_Inform Set Send_Count=" & Trim(l_fltSendCount.ToString) & ",Send_Time='" & l_datSendDate.ToString("yyyy-MM-dd HH:mm") & "'"

                sqlstr = sqlstr & ",Send_Man='" & Trim(l_strSendMan).Replace("'", "''") & "',Send_Remarks='" & Trim(l_strSendRemarks).Replace("'", "''") & "',CGS_Runs='" & l_strRunsName.Replace("'", "''") & "' Where Bill_No='" & Trim(m_strBillNo) & "'"

            End If

            '执行 SQL 命令
            If (RunCommSql(sqlstr, True, False, False)) Then
                ' Success here also covers the edit branch. The caller, MButton1_Click, then sets
                ' m_blnUpdateFlag.
                SaveItem = True

                Call WriteUsedInform("修改配送申请:" & m_strBillNo)
            End If

        End If
        Exit Function
' Unlike the other handlers, a save error is shown to the user. The function still returns False,
' since the return value was set before any work.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    '正式提交
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_
        '确定是否提交申请
        If MsgBox("确实要正式提交申请单吗？" & vbCrLf & vbCrLf & "***** 正式提交 *****", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' Submitting records the checker and the server time, and copies each requested count into
        ' the delivered count. Delivery then starts from the requested amounts, and the user edits
        ' only the differences.
        sqlstr = "Update CGS_Bill_Inform Set BillState=1,CheckTime=GetDate(),CheckUser='" & Trim(main_ParamList.m_strUserName) & "'"
        sqlstr = sqlstr & ",Send_Count=CGS_Count Where Bill_No='" & Trim(m_strBillNo) & "'"

        If RunCommSql(sqlstr, True, False, False) Then

            ' The item copy runs only after the header update succeeds, and its own result is not
            ' checked before the form closes.
            sqlstr = "Update CGS_Bill_Item Set Send_Count=CGS_Count Where Bill_No='" & Trim(m_strBillNo) & "'"
            RunCommSql(sqlstr, True, False, False)

            TextBox15.Text = GetServerDate.ToString("yyyy-MM-dd HH:mm:ss")
            TextBox16.Text = Trim(main_ParamList.m_strUserName)
            TextBox10.Text = "提交"
            GroupBox1.Enabled = False
            Button1.Enabled = False

            Call WriteUsedInform("正式提交配送申请单:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            ' The form closes right after each state change, so the caller reloads and the next
            ' opening rebuilds the buttons from the stored state.
            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '取消申请
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_
        '确定是否取消申请
        If MsgBox("确实要取消申请单吗？" & vbCrLf & vbCrLf & "----- 取消申请 -----", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Cancelling overwrites CheckTime and CheckUser, including any values left by an earlier
        ' submit, and writes a fixed delivery remark that Button9_Click later clears.
        sqlstr = "Update CGS_Bill_Inform Set BillState=3,CheckTime=GetDate(),CheckUser='" & Trim(main_ParamList.m_strUserName) & "'"
        sqlstr = sqlstr & ",Send_Remarks='取消>配送申请单' Where Bill_No='" & Trim(m_strBillNo) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            TextBox15.Text = GetServerDate.ToString("yyyy-MM-dd HH:mm:ss")
            TextBox16.Text = Trim(main_ParamList.m_strUserName)
            TextBox10.Text = "取消"
            GroupBox1.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False

            Call WriteUsedInform("取消配送申请单:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            ' Closing here ends the form's work; the text and button changes made above only last
            ' until the close.
            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '添加项目
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        On Error GoTo Err_

        ' The selection form receives the ListView itself and the bill number, and sets its own
        ' update flag when it has changed the items.
        Dim l_frm每日订货的项目选择列表 As New frmGMSItemSelList    '项目选择

        l_frm每日订货的项目选择列表.m_lvListView = ListView1

        ' Button4 is enabled only after the bill exists, so in practice the stored bill number is
        ' passed. The empty value applies only while the form is still in new-bill mode.
        If m_blnNewFlag Then
            l_frm每日订货的项目选择列表.m_strBillNo = ""    '申报单号，新订单时为空
        Else
            l_frm每日订货的项目选择列表.m_strBillNo = m_strBillNo    '申报单号，非新订单时为流水单号
        End If

        l_frm每日订货的项目选择列表.m_blnOnlySelItem = False        '显示所有可用项目

        l_frm每日订货的项目选择列表.ShowDialog()
        ' Reloads only when the selection form reports a change. RefreshItemList also recomputes
        ' the totals shown in the header fields.
        If l_frm每日订货的项目选择列表.m_blnUpdateFlag Then

            Call RefreshItemList()      '刷新 申请单项目信息        

        End If

        l_frm每日订货的项目选择列表.Dispose()
        l_frm每日订货的项目选择列表 = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '删除项目
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo Err_

        Dim l_strItemNo As String
        Dim l_strItemName As String
        Dim l_lngListNo As Long

        '判断
        If ListView1.Items.Count <= 0 Then
            MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '判断
        If ListView1.SelectedItems.Count <= 0 Then
            MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '
        l_strItemNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)      '编号
        l_strItemName = Trim(ListView1.SelectedItems(0).SubItems(2).Text)    '名称
        ' The row key comes from the item Tag set in RefreshItemList.
        l_lngListNo = Val(ListView1.SelectedItems(0).Tag)
        '
        If Trim(l_strItemNo) = "" Then
            MsgBox("请选择要删除的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Deletes one item row by its key. The header count in the database changes only when the
        ' bill is saved again, since the reload updates only the on-screen total.
        sqlstr = "Delete CGS_Bill_Item Where ListNo=" & Trim(l_lngListNo.ToString)
        If RunCommSql(sqlstr, True, False, False) Then
            Call RefreshItemList()      '刷新 申请单项目信息
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '修改项目
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        On Error GoTo Err_

        Dim l_fltItemCount As Double         '申报数量
        Dim l_fltItemOldSendCount As Double  '申报数量
        Dim l_fltItemSendCount As Double     '配送数量
        Dim l_strItemRemarks As String       '说明
        Dim l_fltItemPrice As Double         '单价
        '
        Dim l_strItemNo As String
        Dim l_strItemName As String
        Dim l_strItemUnite As String
        Dim l_lngListNo As Long

        '判断
        If ListView1.Items.Count <= 0 Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        '判断
        If ListView1.SelectedItems.Count <= 0 Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        '
        l_fltItemPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(8).Text)
        l_strItemNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)         '编号
        l_strItemName = Trim(ListView1.SelectedItems(0).SubItems(2).Text)       '名称
        l_lngListNo = main_ParamList.StringToLong(CStr(ListView1.SelectedItems(0).Tag))
        '修改 的项目
        If Trim(l_strItemNo) = "" Then
            MsgBox("请选择要修改的项目！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Despite its name, this variable holds the requested count from column 4, and it is
        ' written back as CGS_Count.
        l_fltItemOldSendCount = main_ParamList.StringToDouble(Trim(ListView1.SelectedItems(0).SubItems(4).Text))   '申报数量
        l_fltItemSendCount = main_ParamList.StringToDouble(Trim(ListView1.SelectedItems(0).SubItems(5).Text))      '配送数量

        Dim l_frm项目信息  As New frmGMSBillItemEdit '项目信息

        l_frm项目信息.m_strItemNo = l_strItemNo
        l_frm项目信息.m_strItemName = l_strItemName
        l_frm项目信息.m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
        l_frm项目信息.m_fltItemCount = l_fltItemOldSendCount                             '申报数量
        l_frm项目信息.m_fltItemSendCount = l_fltItemSendCount                            '配送数量
        l_frm项目信息.m_strItemRemarks = Trim(ListView1.SelectedItems(0).SubItems(7).Text)    '说明
        l_frm项目信息.m_fltItemPrice = l_fltItemPrice

        ' The edit form gets 1 for registered, 2 for submitted and 3 for any other state. Load
        ' disables Button5 except in the first two states.
        Select Case Trim(TextBox10.Text)
            Case "登记"
                l_frm项目信息.m_intDoType = 1 '订单状态
            Case "提交"
                l_frm项目信息.m_intDoType = 2 '订单状态
            Case Else                       '状态“其他”
                l_frm项目信息.m_intDoType = 3 '订单状态
        End Select

        l_frm项目信息.ShowDialog()
        If l_frm项目信息.m_blnUpdateFlag Then

            l_fltItemSendCount = l_frm项目信息.m_fltItemSendCount     '配送数量
            l_fltItemOldSendCount = l_frm项目信息.m_fltItemCount      '申报数量
            l_strItemRemarks = l_frm项目信息.m_strItemRemarks     '说明
            l_fltItemPrice = l_frm项目信息.m_fltItemPrice         '单价

            ' All four editable values are written back at once, whether or not each one changed.
            ' Quotes in the remarks are doubled.
            sqlstr = "Update CGS_Bill_Item Set CGS_Count=" & Trim(l_fltItemOldSendCount.ToString) & ",Send_Count=" & Trim(l_fltItemSendCount.ToString)
            sqlstr = sqlstr & ",Item_Price=" & Trim(l_fltItemPrice.ToString) & ",Remarks='" & Replace(l_strItemRemarks, "'", "''") & "' Where ListNo=" & Trim(l_lngListNo.ToString)

            If RunCommSql(sqlstr, True, False, False) Then
                Call RefreshItemList()
            End If

            ListView1.Focus()

        End If

        l_frm项目信息.Dispose()
        l_frm项目信息 = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '双击 项目 信息
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        ' Double-click and Enter route to Button5 only while it is enabled, so the state rules set
        ' in Load also guard these shortcuts.
        If Button5.Enabled Then
            Call Button5_Click(sender, e)
        End If

    End Sub

    '击回车修改
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo Err_

        ' Other keys pass through unchanged.
        If e.KeyCode = Keys.Enter Then
            If Button5.Enabled Then
                Call Button5_Click(sender, e)
            End If
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '完成配送
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_

        ' Completion needs a delivery person, but this update writes only the state and operator
        ' fields. The person, count and remarks in GroupBox3 reach the table only through
        ' SaveItem.
        If Trim(ComboBox1.Text) = "" Then
            MsgBox("请选择配送人员!", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        Dim l_fltSendCount As Double
        l_fltSendCount = main_ParamList.StringToDouble(TextBox13.Text)
        ' The check uses the delivered total in TextBox13. A zero asks for an extra confirmation
        ' instead of blocking completion.
        If l_fltSendCount = 0 Then
            If MsgBox("已配送数量确实为 0 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        '确定是否配送完成
        If MsgBox("确实要 配送完成 申请单吗？" & vbCrLf & vbCrLf & "+++++ 配送完成 +++++", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Completion stamps the operator and the server time into the Send_OP columns. Submit's
        ' CheckTime and CheckUser are left as they were.
        sqlstr = "Update CGS_Bill_Inform Set BillState=2,Send_OPTime=GetDate(),Send_OPUser='" & Trim(main_ParamList.m_strUserName) & "'"
        sqlstr = sqlstr & " Where Bill_No='" & Trim(m_strBillNo) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            TextBox15.Text = GetServerDate.ToString("yyyy-MM-dd HH:mm")
            TextBox16.Text = Trim(main_ParamList.m_strUserName)
            TextBox10.Text = "完成"
            GroupBox1.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False

            Call WriteUsedInform("完成配送申请单:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '撤销已提交
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo Err_

        '确定是否撤销提交
        If MsgBox("确实要 撤销 已提交申请单吗？" & vbCrLf & vbCrLf & "***** 撤销提交 *****", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' The extra BillState=1 condition makes the rollback apply only to a bill that is still
        ' submitted. A bill that someone has completed or cancelled meanwhile is not changed.
        ' Check and delivery fields are kept.
        sqlstr = "Update CGS_Bill_Inform Set BillState=0 Where Bill_No='" & Trim(m_strBillNo) & "' And BillState=1"
        If RunCommSql(sqlstr, True, False, False) Then
            TextBox10.Text = "登记"
            GroupBox1.Enabled = False
            Button1.Enabled = False

            Call WriteUsedInform("撤销已提交配送申:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '撤销已完成
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo Err_

        '确定是否撤销配送完成
        If MsgBox("确实要 撤销 已配送完成申请单吗？" & vbCrLf & vbCrLf & "+++++ 撤销配送完成 +++++", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Returns a completed bill to submitted. StockFlag is not touched, so a bill that already
        ' produced a stock bill keeps its mark.
        sqlstr = "Update CGS_Bill_Inform Set BillState=1 Where Bill_No='" & Trim(m_strBillNo) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            TextBox10.Text = "提交"
            GroupBox1.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            ButtonA.Enabled = False

            Call WriteUsedInform("撤销完成配送:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '统计 项目 数量
    Private Sub RefreshItemSumCount()
        On Error GoTo err_

        Dim l_fltCount As Double        '合计申请数量
        Dim l_fltSendCount As Double    '合计配送数量
        l_fltCount = 0
        l_fltSendCount = 0

        Dim j As Integer                'ListView1.Items.Count
        Dim i As Integer                '循环变量
        Dim l_strText As String         'ListView1.Items行内容
        ' Loops from 1 to the count and indexes i - 1, covering every row once. An empty list
        ' gives totals of 0.
        j = ListView1.Items.Count
        If j > 0 Then
            For i = 1 To j
                l_strText = ListView1.Items(i - 1).SubItems(4).Text    '申报数量
                l_fltCount = l_fltCount + main_ParamList.StringToDouble(l_strText)

                l_strText = ListView1.Items(i - 1).SubItems(5).Text    '配送数量
                l_fltSendCount = l_fltSendCount + main_ParamList.StringToDouble(l_strText)
            Next
        End If

        ' Overwrites the header count fields with the item totals. For example, rows requesting 3
        ' and 2.5 give "5.5". SaveItem later reads these fields back with Val.
        TextBox3.Text = Trim(l_fltCount.ToString)             '合计申请数量
        TextBox13.Text = Trim(l_fltSendCount.ToString)        '合计配送数量

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '获得当前日期 配送营业班次 申请单数量
    Private Function GetTodayRunsBillCount(ByVal p_datBillDate As Date, ByVal p_strRunsName As String, ByVal p_strChainNo As String) As Boolean
        On Error GoTo err_

        Dim l_blnExists As Boolean
        l_blnExists = False

        ' The mode decides the query. A new bill counts every matching header, while an existing
        ' bill leaves out its own number, so it does not collide with itself.
        If m_blnNewFlag Then
            sqlstr = "Select Count(Bill_No)As BilLCount From CGS_Bill_Inform Where CGS_UseDate='" & p_datBillDate.ToString("yyyy-MM-dd") & "' And CGS_Runs='"
            sqlstr = sqlstr & p_strRunsName.Replace("'", "''") & "' And Chain_No='" & Trim(p_strChainNo) & "'"
        Else
            sqlstr = "Select Count(Bill_No)As BilLCount From CGS_Bill_Inform Where CGS_UseDate='" & p_datBillDate.ToString("yyyy-MM-dd") & "' And CGS_Runs='"
            sqlstr = sqlstr & p_strRunsName.Replace("'", "''") & "' And Bill_No<>'" & Trim(m_strBillNo) & "' And Chain_No='" & Trim(p_strChainNo) & "'"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not (mds Is Nothing)) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BilLCount")) Then
                        ' Returns True when at least one other header has the same date, shift and
                        ' chain. The count itself is not returned.
                        If mds.Tables(0).Rows(0).Item("BilLCount") > 0 Then
                            l_blnExists = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If

        GetTodayRunsBillCount = l_blnExists
        Exit Function
' On error the function returns the value reached so far, usually False, so a failed check does
' not stop the save.
err_:
        Err.Clear()
        GetTodayRunsBillCount = l_blnExists
    End Function

    '撤销已取消
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        On Error GoTo Err_

        '确定是否撤销取消
        If MsgBox("确实要 撤销 申请单的取消操作 吗？" & vbCrLf & vbCrLf & "+++++ 撤销取消 +++++", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Back to registered. CheckUser and the cancel remark are cleared, while CheckTime keeps
        ' the time of the cancellation.
        sqlstr = "Update CGS_Bill_Inform Set BillState=0,CheckUser='',Send_Remarks='' Where Bill_No='" & Trim(m_strBillNo) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            TextBox15.Text = GetServerDate.ToString("yyyy-MM-dd HH:mm:ss")
            TextBox16.Text = Trim(main_ParamList.m_strUserName)
            TextBox10.Text = "登记"
            GroupBox1.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = False
            Button3.Enabled = True

            Call WriteUsedInform("撤销取消配送申请单:" & m_strBillNo)

            m_blnUpdateFlag = True      '刷新订单

            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()

    End Sub

    '获得一个新的 每日配送申请单 单号
    Private Function CreateNewGMSBillNo(ByVal p_datSerDay As Date) As String
        On Error GoTo Err_

        CreateNewGMSBillNo = ""
        Dim l_datSerDay As Date

        ' Year 1900 is taken as "no date given", and the server date is used instead.
        If p_datSerDay.Year = 1900 Then
            l_datSerDay = GetServerDate()
        Else
            l_datSerDay = p_datSerDay
        End If

        Dim l_strBillNoHead As String
        l_strBillNoHead = l_datSerDay.ToString("yyyy-MM-dd")
        l_strBillNoHead = l_strBillNoHead.Replace("-", "")

        ' Bill numbers are the day as yyyyMMdd followed by a four-digit sequence. The query finds
        ' the largest last-four text among that day's numbers, and because all of them are
        ' zero-padded, the text maximum equals the numeric one.
        sqlstr = "SELECT Max(Right(Bill_No,4))As MaxListNo FROM CGS_Bill_Inform Where Bill_No Like '" & Trim(l_strBillNoHead) & "%'"
        mds = GetDateSet(sqlstr, True, False)

        Dim l_lngBillNo As Integer   '流水号
        l_lngBillNo = 0

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) Then
                        l_lngBillNo = CInt(mds.Tables(0).Rows(0).Item("MaxListNo"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        l_lngBillNo = l_lngBillNo + 1
        ' If the largest existing suffix is "0041", the result is the day prefix followed by
        ' "0042". With no bills that day, the null maximum leaves 0 and the first number ends in
        ' "0001".
        CreateNewGMSBillNo = l_strBillNoHead & Trim(l_lngBillNo.ToString("D4"))

        Exit Function
' On error the function returns the empty string set at the start. SaveItem treats that as a
' failure.
Err_:
        Err.Clear()
    End Function

    '转入库单
    Private Sub ButtonA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA.Click
        On Error GoTo Err_
        ' Guards direct calls, since the button is also turned off while the dialog below is open.
        If Not ButtonA.Enabled Then Exit Sub

        If ListView1.Items.Count <= 0 Then
            Exit Sub
        End If

        ' Disabled while the stock dialog runs, and re-enabled on every path that does not finish
        ' the conversion.
        ButtonA.Enabled = False

        Dim j As Integer
        j = ListView1.Items.Count

        Dim i As Integer
        Dim k As Integer
        Dim l_blnSave As Boolean
        Dim l_strBillNo As String
        k = 0
        l_blnSave = True
        ' Counts the rows that RefreshHaveStockFlag did not tick. These rows have no matching
        ' stock item and produce no line in the stock bill.
        For i = 0 To j - 1
            If Trim(ListView1.Items(i).SubItems(9).Text) <> "√" Then
                k = k + 1
            End If
        Next

        If k > 0 Then
            ' Untied rows only cause a warning. Answering No keeps the button usable and leaves
            ' the bill unchanged.
            If MsgBox("有 " & Trim(k.ToString) & " 条项目未关联库存项目，未关联库存项目的将不能生成入库单项目，是否要继续转入库单？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                l_blnSave = False
            End If
        End If

        If Not l_blnSave Then
            ButtonA.Enabled = True
            Exit Sub
        End If

        l_blnSave = False
        l_strBillNo = ""

        Dim l_frmStockBillEditIn As New frmStockBillEditIn
        l_frmStockBillEditIn.m_blnNewFlag = True
        l_frmStockBillEditIn.m_strBillNo = ""
        ' The stock form gets this bill's number as its source and returns the new stock bill
        ' number through its own fields.
        l_frmStockBillEditIn.m_strCGSBillNo = m_strBillNo
        l_frmStockBillEditIn.ShowDialog()

        If l_frmStockBillEditIn.m_blnUpdateFlag Then
            l_strBillNo = l_frmStockBillEditIn.m_strBillNo
            l_blnSave = True
        End If
        l_frmStockBillEditIn.Dispose()
        l_frmStockBillEditIn = Nothing

        If l_blnSave Then
            ' The stock mark is set only when StockFlag is still 0 or null, so repeating the
            ' conversion cannot overwrite an existing mark.
            sqlstr = "Update CGS_Bill_Inform Set StockFlag=1 Where Bill_No='" & Trim(m_strBillNo) & "' And (StockFlag=0 Or StockFlag Is Null)"
            If RunCommSql(sqlstr, True, False, False) Then
                LabelA.Visible = True
                ButtonA.Enabled = False

                Call WriteUsedInform("配送申请单转入库单,配送单:" & m_strBillNo & ",入库单:" & l_strBillNo)

                m_blnUpdateFlag = True      '刷新 订单

                Me.Close()      '退出窗口
                Exit Sub
            End If
        End If

        ' Reached when the stock form made no bill or the flag update failed, so the conversion
        ' can be tried again.
        ButtonA.Enabled = True
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Ticks the list rows whose item number links to a stock item of this bill's chain. It runs
    ''' only from RefreshItemList, and only when the bill is completed.
    ''' </summary>
    Private Sub RefreshHaveStockFlag()
        On Error GoTo Err_

        If ListView1.Items.Count <= 0 Then Exit Sub

        ' The join keeps only the bill items whose Item_No appears as CGS_ItemNo in a stock item,
        ' and whose stock type belongs to the chain held in TextBox4.Tag. Grouping returns each
        ' linked number once.
        sqlstr = "SELECT a.Item_No,Count(a.Item_No)AS ItemNum FROM CGS_Bill_Item a,TR_Item_List b,TR_Item_Type c Where b.TypeListNo=c.ListNo And c.Chain_No='" & Trim(TextBox4.Tag) & "'"
        sqlstr = sqlstr & " And a.Bill_No='" & Trim(m_strBillNo) & "' And a.Item_No=b.CGS_ItemNo Group By a.Item_No Order By a.Item_No ASC"
        ' Clears whatever the caller's query left in the shared result set before it is replaced.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim l_intC As Integer
                    Dim l_intD As Integer
                    Dim l_intE As Integer
                    Dim i As Integer

                    Dim l_strItemNo As String
                    l_intC = mds.Tables(0).Rows.Count
                    l_intE = ListView1.Items.Count

                    For l_intD = 0 To l_intC - 1

                        If Not IsDBNull(mds.Tables(0).Rows(l_intD).Item("Item_No")) Then
                            l_strItemNo = Trim(mds.Tables(0).Rows(l_intD).Item("Item_No"))
                        Else
                            l_strItemNo = ""
                        End If

                        If l_strItemNo.Length > 0 Then

                            For i = 0 To l_intE - 1
                                ' Every list row with this item number is marked, including
                                ' repeats, and rows that match nothing keep the blank placeholder.
                                If Trim(ListView1.Items(i).SubItems(1).Text) = l_strItemNo Then
                                    ListView1.Items(i).UseItemStyleForSubItems = True
                                    ListView1.Items(i).BackColor = System.Drawing.Color.WhiteSmoke    '有关联库存项目
                                    ListView1.Items(i).SubItems(9).Text = "√"
                                End If
                            Next
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
