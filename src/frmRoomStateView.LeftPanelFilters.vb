' Handles the left filter panel of the room-state view and two room context-menu actions. The
' filter chips come in groups: A (room state) and D (type panel) always keep one chip selected,
' while B (customer source) and C (arrival or departure kind) can be toggled off. Each group's
' choice is stored in the Tag of LabelS1 to LabelS4, and the room-property choice in ButtonT0.Tag,
' before RefreshRoomViewData(False) is called. That call is skipped while m_blnIsFristRefresh is
' set, except by ButtonS1, ButtonS2, ButtonT6, Timer2 and the Enter key. The member-card action
' registers a card and then posts a charge row, and every handler ends at a label that clears the
' error.
Imports DevComponents.DotNetBar

Partial Public Class frmRoomStateView
    Inherits OfficeForm

    ''' <summary>
    ''' Opens the VIP card editor for the selected room's bill. If the editor reports a save, the
    ''' handler looks up the catalog item named 会员卡 ("member card") for the current chain and the
    ''' open order holding that bill, then inserts one consume row for the card price. Each lookup
    ''' that finds nothing ends the posting quietly, with no message.
    ''' </summary>
    Private Sub 登记会员卡ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登记会员卡ToolStripMenuItem.Click
        On Error GoTo salfkllsl
        Dim p_strRoomState As String, p_strBListNo As String, p_strListNo As String, p_strRoomNo As String
        p_strRoomState = "" : p_strListNo = "" : p_strBListNo = ""
        ' The three strings start empty so that the Length tests below still work if the call
        ' leaves any of them untouched.
        p_strRoomNo = RoomView1.GetSelectRoomNo(p_strRoomState, p_strBListNo, p_strListNo)
        Dim p_blnUpdateFlag As Boolean
        ' This flag also drives the error handler. It turns True only after the editor reports a
        ' save, so an error raised before that point shows no message.
        p_blnUpdateFlag = False
        If p_strRoomNo.Length > 0 And p_strRoomState.Length > 0 Then
            Dim frmInfo As New frmVIPNewEdit
            frmInfo.m_blnIsNewFlag = True
            frmInfo.m_strBListNo = p_strBListNo
            frmInfo.ShowDialog()
            If frmInfo.m_blnUpdateFlag Then p_blnUpdateFlag = True
            frmInfo.Dispose()
            frmInfo = Nothing
            ' The editor has already run at this point, so only the charge is skipped. A ListNo
            ' shorter than 10 characters, or an empty or "0" bill number, counts as no bill to
            ' post to.
            If p_strListNo.Length < 10 Or p_strBListNo = "" Or p_strBListNo = "0" Then Exit Sub
            If p_blnUpdateFlag Then
                Dim p_dblItemPrice As Double
                Dim p_intStockFlag As Integer, p_intVip_Flag As Integer, p_intRoomBar As Integer
                Dim p_strItem_No As String, p_strItem_Name As String, p_strItem_Spell As String, p_strType_No As String, p_strItemUnite As String
                p_strItem_No = "" : p_strItem_Name = "" : p_strItem_Spell = "" : p_strType_No = "" : p_strItemUnite = ""
                p_dblItemPrice = 0 : p_intStockFlag = 0 : p_intVip_Flag = 0 : p_intRoomBar = 0
                '获取会员卡信息
                sqlstr = "SELECT a.Item_No,a.Item_Name,a.Item_Spell,a.Item_Unite,b.Item_Type,a.Item_Price,a.StockFlag,a.VIP_Flag,a.RoomBar FROM TR_Item_List a,TR_Item_Type b"
                ' The chain number has its single quotes doubled before it goes into the literal.
                ' If several catalog rows match, only the first row is used.
                sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Item_Name='会员卡'"
                ' mds is a dataset shared across the form, so it is cleared before each reuse and
                ' again after its row has been read.
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        ' Each column is read only when it is not DBNull; otherwise the empty
                        ' string or 0 set above is kept.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_No")) Then _
                            p_strItem_No = Trim(mds.Tables(0).Rows(0).Item("Item_No"))
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Name")) Then _
                            p_strItem_Name = Trim(mds.Tables(0).Rows(0).Item("Item_Name"))
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Spell")) Then _
                            p_strItem_Spell = Trim(mds.Tables(0).Rows(0).Item("Item_Spell"))
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then _
                            p_strType_No = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Unite")) Then _
                            p_strItemUnite = Trim(mds.Tables(0).Rows(0).Item("Item_Unite"))
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Price")) Then _
                            p_dblItemPrice = mds.Tables(0).Rows(0).Item("Item_Price")
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("StockFlag")) Then _
                            p_intStockFlag = mds.Tables(0).Rows(0).Item("StockFlag")
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Flag")) Then _
                            p_intVip_Flag = mds.Tables(0).Rows(0).Item("VIP_Flag")
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBar")) Then _
                            p_intRoomBar = mds.Tables(0).Rows(0).Item("RoomBar")
                    End If : mds.Clear()
                End If
                ' With no catalog item found, there is nothing to charge.
                If p_strItem_No.Length > 0 Then
                    Dim p_strCurrentRoomNo As String, p_strCurrentOrderNo As String
                    p_strCurrentOrderNo = "" : p_strCurrentRoomNo = ""
                    sqlstr = "SELECT a.Order_No,a.Room_No FROM TR_Order_Room_List a,TR_Order_Inform b WHERE" & _
                        " a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
                    ' Only orders whose Order_State is 0 or 1, and room lines with Room_BillState
                    ' 2, qualify. The bill number goes in as a bare numeric literal, not a quoted
                    ' one.
                    sqlstr = sqlstr & "' AND a.ListNo=" & Trim(p_strBListNo) & " AND (b.Order_State=0 OR b.Order_State=1) AND a.Room_BillState=2"
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then _
                                p_strCurrentOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then _
                                p_strCurrentRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        End If : mds.Clear()
                    End If
                    ' If no qualifying order is found, no row is written and the user sees no
                    ' message, even though the card was registered.
                    If p_strCurrentOrderNo.Length > 0 Then
                        ' The column list and the VALUES list must stay in the same order, because
                        ' values are matched by position.
                        sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
                        sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
                        sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) VALUES('" & Replace(Trim(p_strCurrentOrderNo), "'", "''")
                        ' BListNo and OrigBListNo both take the selected bill number, and
                        ' TradeTime uses the server's GetDate() rather than the client clock.
                        sqlstr = sqlstr & "'," & p_strBListNo & "," & p_strBListNo & ",'" & Replace(Trim(p_strCurrentRoomNo), "'", "''") & "',GetDate(),'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                        sqlstr = sqlstr & ",'" & Replace(p_strItem_No, "'", "''") & "','" & Replace(p_strItem_Name, "'", "''") & "','" & Replace(p_strItem_Spell, "'", "''") & "','" & Replace(p_strType_No, "'", "''") & "'"
                        ' Item_Count is fixed at 1, so Item_Value always equals Item_Price; a
                        ' price of 100 gives count 1 and value 100. The Remarks column holds 办理会员卡
                        ' ("member card issued").
                        sqlstr = sqlstr & ",'" & Replace(p_strItemUnite, "'", "''") & "'," & Trim(p_dblItemPrice.ToString) & ",1," & Trim(p_dblItemPrice.ToString) & ",'','',0,'办理会员卡'"
                        ' The remaining flag and link columns are written as 0 or empty, except
                        ' Stock_Flag and VIP_Flag, which are copied from the catalog item.
                        sqlstr = sqlstr & ",0,0,0," & Trim(p_intStockFlag.ToString) & "," & Trim(p_intVip_Flag.ToString) & ",0,0,0,0,'',"
                        sqlstr = sqlstr & Trim(p_intRoomBar.ToString) & ",'')"
                        ' On success, a usage log entry is written; otherwise the user is told
                        ' that the card was registered but the charge was not posted.
                        If RunCommSql(sqlstr, True, False, False) Then
                            WriteUsedInform("前台登记会员卡,会员卡入账！")
                        Else
                            MessageBox.Show("会员卡已登记，但入账失败！")
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
' Every error in this handler is cleared here. Once a card is registered, the user is told that no charge was posted.
salfkllsl:
        ' The message appears only when the editor had already saved, because only then does a
        ' card exist without a matching charge.
        If p_blnUpdateFlag Then MessageBox.Show("会员卡已登记，但入账失败！")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Throttles the night no-check query with a call counter. The query runs only when the counter
    ''' exceeds 15, and the counter is then reset to 0 and raised to 1. From there, calls seeing 1
    ''' to 15 only count up, so the query repeats on the 16th call. When the state is positive, the
    ''' counter is set to 10 and ends at 11, so the next query comes on the 6th call.
    ''' </summary>
    Private Sub RefreshNightNoCheckScan()
        On Error GoTo asdklfs
        If m_intNightNotCheckScan > 15 Then
            ' The flag is cleared before the query, so it stays False if the query fails or
            ' returns nothing.
            m_intNightNotCheckScan = 0 : m_blnNightNotCheckState = False
            Dim p_dsenden As New DataSet
            If p_dsenden IsNot Nothing Then p_dsenden.Clear()
            ' The same query also returns the server time, which refreshes
            ' main_ParamList.m_datServerDate on each poll.
            p_dsenden = GetDateSet("SELECT dbo.TR_GetNightNoCheckState('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',GetDate()) AS NoCheckState,GetDate() AS ServerTime", False, True)
            If p_dsenden IsNot Nothing Then
                If p_dsenden.Tables.Count > 0 AndAlso p_dsenden.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(p_dsenden.Tables(0).Rows(0).Item("NoCheckState")) Then
                        ' Any NoCheckState above 0 counts as a pending state; 0 or a negative
                        ' value leaves the flag False.
                        If p_dsenden.Tables(0).Rows(0).Item("NoCheckState") > 0 Then
                            m_intNightNotCheckScan = 10 : m_blnNightNotCheckState = True
                        End If
                    End If
                    If Not IsDBNull(p_dsenden.Tables(0).Rows(0).Item("ServerTime")) Then _
                        main_ParamList.m_datServerDate = p_dsenden.Tables(0).Rows(0).Item("ServerTime")
                End If
                p_dsenden.Clear()
            End If
            If p_dsenden IsNot Nothing Then p_dsenden.Dispose()
            p_dsenden = Nothing
        End If
        ' The counter is raised on every call that reaches this line, whether or not the query
        ' ran.
        m_intNightNotCheckScan = m_intNightNotCheckScan + 1
        Exit Sub
asdklfs:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the lend-out editor only when all four selection values are present and the room state
    ''' is 在住房 (occupied) or 钟点房 (hourly). The editor receives only the room number; the customer
    ''' name, order and list number start empty.
    ''' </summary>
    Private Sub 物品出租MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 物品出租MenuItem.Click
        On Error GoTo salflklsa
        Dim p_strRoomState As String, p_strBListNo As String, p_strListNo As String, p_strRoomNo As String
        p_strRoomState = "" : p_strListNo = "" : p_strBListNo = ""
        p_strRoomNo = RoomView1.GetSelectRoomNo(p_strRoomState, p_strBListNo, p_strListNo)
        Dim p_blnUpdateFlag As Boolean
        p_blnUpdateFlag = False
        If p_strRoomNo.Length > 0 And p_strRoomState.Length > 0 And p_strListNo.Length > 0 And p_strBListNo.Length > 0 Then
            If Trim(p_strRoomState) = "在住房" Or Trim(p_strRoomState) = "钟点房" Then
                Dim frmInfo As New frmLendOutEdit
                frmInfo.m_blnIsNewFlag = True
                frmInfo.m_strDefCustomName = ""
                frmInfo.m_strDefOrderNo = ""
                frmInfo.m_strDefRoomNo = Trim(p_strRoomNo)
                frmInfo.m_strListNo = ""
                frmInfo.m_blnIsCancelRoom = False
                frmInfo.ShowDialog()
                frmInfo.Dispose()
                frmInfo = Nothing
            End If
        End If
        Exit Sub
salflklsa:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Unchecks every room-property item and empties ButtonT0.Tag, which means no property filter.
    ''' It then hides the panel and, unless the first refresh is running, refreshes the view.
    ''' </summary>
    Private Sub ButtonRP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRP1.Click
        On Error GoTo salkjfls
        Dim p_intCont As Integer = Me.ListViewRP.Items.Count
        If p_intCont > 0 Then
            For i As Integer = 0 To p_intCont - 1
                If ListViewRP.Items(i).Checked = True Then
                    ListViewRP.Items(i).Checked = False
                End If
            Next
        End If
        Me.ButtonT0.Tag = ""
        PanelRP.Visible = False
        If Not m_blnIsFristRefresh Then
            TextBox1.Focus() : RefreshRoomViewData(False)
        End If
        ButtonT0.Checked = False
        Exit Sub
salkjfls:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Joins the text of each checked property item, comma-separated. For example, checked items
    ''' "A" and "B" build ",A,B", and Mid(...,2) cuts this to "A,B". With nothing checked, the Tag
    ''' becomes "".
    ''' </summary>
    Private Sub ButtonRP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRP2.Click
        On Error GoTo saklfjls
        Dim p_intCont As Integer, p_intLoop As Integer, p_strRoomPro As String = ""
        p_intCont = Me.ListViewRP.Items.Count
        If p_intCont > 0 Then
            For p_intLoop = 0 To p_intCont - 1
                If ListViewRP.Items(p_intLoop).Checked = True Then
                    p_strRoomPro = p_strRoomPro & "," & Trim(ListViewRP.Items(p_intLoop).Text)
                End If
            Next
        End If
        ' Mid is applied only to a non-empty string, which always starts with the leading comma
        ' added in the loop.
        If p_strRoomPro.Length > 0 Then
            p_strRoomPro = Mid(p_strRoomPro, 2)
        End If
        Me.ButtonT0.Tag = p_strRoomPro
        PanelRP.Visible = False
        If Not m_blnIsFristRefresh Then
            TextBox1.Focus() : RefreshRoomViewData(False)
        End If
        ButtonT0.Checked = False
        Exit Sub
saklfjls:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggles the room-property panel. ButtonT0.Checked mirrors the panel's visibility, and focus
    ''' moves into the list when the panel opens.
    ''' </summary>
    Private Sub ButtonT0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT0.Click
        On Error GoTo alsdjflsdf
        If PanelRP.Visible Then
            PanelRP.Visible = False : ButtonT0.Checked = False
        Else
            ButtonT0.Checked = True
            PanelRP.Visible = True
            ListViewRP.Focus()
        End If
        Exit Sub
alsdjflsdf:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works as a one-shot timer by disabling itself first. A Tag of "1" skips exactly one tick and
    ''' resets the Tag to "".
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo salfkssi
        Timer2.Enabled = False
        If Timer2.Tag = "1" Then
            Timer2.Tag = ""
            Exit Sub
        End If
        ' The refresh runs only when the auto-refresh setting m_blnRoomViewAutoLocal is on.
        If main_ParamList.m_blnRoomViewAutoLocal Then _
            RefreshRoomViewData(False)
        Exit Sub
salfkssi:
        Err.Clear()
    End Sub

    Private Sub ButtonT5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT5.Click
        On Error GoTo salfjksl
        Dim frmInfo As New frmRoomStateViewTJ
        frmInfo.ShowDialog()
        frmInfo.Dispose()
        frmInfo = Nothing
        Exit Sub
salfjksl:
        Err.Clear()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        On Error GoTo saklfjls
        ' Only the Enter key triggers a refresh; other keys pass through.
        If e.KeyCode = Keys.Enter Then _
            RefreshRoomViewData(False)
        Exit Sub
saklfjls:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Configures every filter chip. Only the all-states chip starts with a count,
    ''' m_intFixRoomMaxCount; all others start at "0". The 住脏 (occupied-dirty) and 脏房 (dirty) chips
    ''' reuse the occupied and checked-out colours, and the 临时锁房 (temporary lock) chip uses the
    ''' colour for 锁房 (locked room).
    ''' </summary>
    Private Sub InituctLableA()
        On Error GoTo asdfssll
        UctLableA0.SetSuitConfig(0, "所有状态", "", Trim(m_intFixRoomMaxCount.ToString), UctLableA0.BackColor, Color.White, "所有状态")
        UctLableA1.SetSuitConfig(1, "空房", "", "0", GetStateColor("空房"), Color.White, "空房")
        UctLableA2.SetSuitConfig(1, "预订房", "", "0", GetStateColor("预订房"), Color.Black, "预订房")
        UctLableA3.SetSuitConfig(1, "在住房", "", "0", GetStateColor("在住房"), Color.White, "在住房")
        UctLableA4.SetSuitConfig(1, "钟点房", "", "0", GetStateColor("钟点房"), Color.White, "钟点房")
        UctLableA5.SetSuitConfig(1, "退客房", "", "0", GetStateColor("退客房"), Color.White, "退客房")
        UctLableA6.SetSuitConfig(1, "维修房", "", "0", GetStateColor("维修房"), Color.White, "维修房")
        UctLableA7.SetSuitConfig(1, "免费房", "", "0", GetStateColor("免费房"), Color.White, "免费房")
        UctLableA8.SetSuitConfig(1, "长包房", "", "0", GetStateColor("长包房"), Color.White, "长包房")
        UctLableA9.SetSuitConfig(1, "临时锁房", "", "0", GetStateColor("锁房"), Color.White, "临时锁房")
        UctLableAA.SetSuitConfig(1, "住脏", "", "0", GetStateColor("在住房"), Color.White, "住脏房")
        UctLableAB.SetSuitConfig(1, "脏房", "", "0", GetStateColor("退客房"), Color.White, "脏房")
        ' Group A starts on the all-states chip, and LabelS1.Tag is set to the same text so that
        ' clicking that chip again is ignored.
        UctLableA0.SetSelectCheck(True) : LabelS1.Tag = "所有状态"
        UctLableB1.SetSuitConfig(2, "散客", "散", "0", Color.RoyalBlue, Color.White, "散客")
        UctLableB2.SetSuitConfig(2, "协议", "协", "0", Color.RoyalBlue, Color.White, "协议客户")
        UctLableB3.SetSuitConfig(2, "会员", "会", "0", Color.RoyalBlue, Color.White, "会员卡")
        UctLableB4.SetSuitConfig(2, "团队", "团", "0", Color.RoyalBlue, Color.White, "团队")
        UctLableB5.SetSuitConfig(2, "携程OTA", "携", "0", Color.CornflowerBlue, Color.White, "携程")
        UctLableB6.SetSuitConfig(2, "美团OTA", "美", "0", Color.LawnGreen, Color.Black, "美团")
        UctLableB7.SetSuitConfig(2, "飞猪OTA", "飞", "0", Color.GreenYellow, Color.Black, "飞猪")
        UctLableB8.SetSuitConfig(2, "抖音OTA", "抖", "0", Color.Black, Color.White, "抖音")
        UctLableB9.SetSuitConfig(2, "月租", "月", "0", Color.RoyalBlue, Color.White, "月租")
        UctLableB0.SetSuitConfig(2, "其他", "其", "0", Color.DarkCyan, Color.White, "其他")
        ' Groups B and C start with no selection, shown as an empty Tag.
        LabelS2.Tag = ""
        ' The group C chips are configured with an empty last argument; their click handler
        ' matches on m_strItemText instead.
        UctLableC1.SetSuitConfig(2, "当日到", "到", "0", Color.RoyalBlue, Color.White, "")
        UctLableC2.SetSuitConfig(2, "当日离", "离", "0", Color.RoyalBlue, Color.White, "")
        UctLableC3.SetSuitConfig(2, "凌晨房", "凌", "0", Color.RoyalBlue, Color.White, "")
        UctLableC4.SetSuitConfig(2, "续住房", "续", "0", Color.RoyalBlue, Color.White, "")
        LabelS3.Tag = ""
        Dim p_tipAffiche As New ToolTip, p_strMesg As String
        ' The tooltip lists which customer labels the 协议 (agreement), 会员 (member) and 团队 (group)
        ' chips cover.
        p_strMesg = "协议：协议/协议客户/协议公司/协议单位/关联过协议号的单据" + vbCrLf + "会员：会员/会员卡/关联过会员号的单据" + vbCrLf + "团队：团队/团体/旅游团"
        p_tipAffiche.SetToolTip(Me.LabelS2, p_strMesg)
        Exit Sub
asdfssll:
        Err.Clear()
    End Sub

    Private Sub UctLableA1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UctLableA1.Click, _
        UctLableA0.Click, UctLableA2.Click, UctLableA3.Click, UctLableA4.Click, _
        UctLableA5.Click, UctLableA6.Click, UctLableA7.Click, UctLableA8.Click, _
        UctLableA9.Click, UctLableAA.Click, UctLableAB.Click
        On Error GoTo asdfssll
        ' The cast assumes that only uctLable controls are wired to this handler.
        Dim p_TypeItem As uctLable = CType(sender, uctLable)
        ' Group A is single-select: clicking the chip that is already selected does nothing, so
        ' one chip always remains selected.
        If p_TypeItem.m_strItemTag = LabelS1.Tag Then Exit Sub
        ClearAllCheckA()
        p_TypeItem.SetSelectCheck(True)
        LabelS1.Tag = Trim(p_TypeItem.m_strItemTag)
        If Not m_blnIsFristRefresh Then _
            RefreshRoomViewData(False)
        Exit Sub
asdfssll:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Every chip in group A must be listed here, otherwise an old selection stays highlighted
    ''' after a new one is made.
    ''' </summary>
    Private Sub ClearAllCheckA()
        On Error GoTo saklsl
        UctLableA0.SetSelectCheck(False)
        UctLableA1.SetSelectCheck(False)
        UctLableA2.SetSelectCheck(False)
        UctLableA3.SetSelectCheck(False)
        UctLableA4.SetSelectCheck(False)
        UctLableA5.SetSelectCheck(False)
        UctLableA6.SetSelectCheck(False)
        UctLableA7.SetSelectCheck(False)
        UctLableA8.SetSelectCheck(False)
        UctLableA9.SetSelectCheck(False)
        UctLableAA.SetSelectCheck(False)
        UctLableAB.SetSelectCheck(False)
        Exit Sub
saklsl:
        Err.Clear()
    End Sub

    Private Sub UctLableB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UctLableB1.Click, _
        UctLableB2.Click, UctLableB3.Click, UctLableB4.Click, UctLableB0.Click, _
        UctLableB5.Click, UctLableB6.Click, UctLableB7.Click, UctLableB8.Click, _
        UctLableB9.Click
        On Error GoTo saklfslsssd
        Dim p_TypeItem As uctLable = CType(sender, uctLable), p_blnIsHadItem As Boolean
        p_blnIsHadItem = False
        ' Group B is a toggle: clicking the selected chip clears the whole group and empties
        ' LabelS2.Tag, which removes the source filter.
        If p_TypeItem.m_strItemTag = Trim(LabelS2.Tag) Then _
            p_blnIsHadItem = True
        ClearAllCheckB()
        If Not p_blnIsHadItem Then
            p_TypeItem.SetSelectCheck(True)
            LabelS2.Tag = Trim(p_TypeItem.m_strItemTag)
        Else
            LabelS2.Tag = ""
        End If
        If Not m_blnIsFristRefresh Then
            TextBox1.Focus() : RefreshRoomViewData(False)
        End If
        Exit Sub
saklfslsssd:
        Err.Clear()
    End Sub

    Private Sub ClearAllCheckB()
        On Error GoTo saklsl
        UctLableB1.SetSelectCheck(False)
        UctLableB2.SetSelectCheck(False)
        UctLableB3.SetSelectCheck(False)
        UctLableB4.SetSelectCheck(False)
        UctLableB5.SetSelectCheck(False)
        UctLableB6.SetSelectCheck(False)
        UctLableB7.SetSelectCheck(False)
        UctLableB8.SetSelectCheck(False)
        UctLableB9.SetSelectCheck(False)
        UctLableB0.SetSelectCheck(False)
        Exit Sub
saklsl:
        Err.Clear()
    End Sub

    Private Sub UctLableC1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        UctLableC1.Click, UctLableC2.Click, UctLableC3.Click, UctLableC4.Click
        On Error GoTo salsdlfk
        Dim p_TypeItem As uctLable = CType(sender, uctLable), p_blnIsHadItem As Boolean
        p_blnIsHadItem = False
        ' Unlike groups A and B, group C compares and stores the chip's m_strItemText, not its
        ' m_strItemTag.
        If p_TypeItem.m_strItemText = Trim(LabelS3.Tag) Then
            p_blnIsHadItem = True
        End If
        ClearAllCheckC()
        If Not p_blnIsHadItem Then
            p_TypeItem.SetSelectCheck(True)
            LabelS3.Tag = Trim(p_TypeItem.m_strItemText)
        Else
            LabelS3.Tag = ""
        End If
        If Not m_blnIsFristRefresh Then
            TextBox1.Focus() : RefreshRoomViewData(False)
        End If
        Exit Sub
salsdlfk:
        Err.Clear()
    End Sub

    Private Sub ClearAllCheckC()
        On Error GoTo saklsl
        UctLableC1.SetSelectCheck(False)
        UctLableC2.SetSelectCheck(False)
        UctLableC3.SetSelectCheck(False)
        UctLableC4.SetSelectCheck(False)
        Exit Sub
saklsl:
        Err.Clear()
    End Sub

    Private Sub ButtonS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS1.Click
        ' Clears the source filter only when one is set. It refreshes without checking
        ' m_blnIsFristRefresh and has no error handler of its own.
        If LabelS2.Tag = "" Then Exit Sub
        ClearAllCheckB() : LabelS2.Tag = ""
        RefreshRoomViewData(False)
    End Sub

    Private Sub ButtonS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonS2.Click
        ' Does the same as ButtonS1 for the group C filter in LabelS3.Tag.
        If LabelS3.Tag = "" Then Exit Sub
        ClearAllCheckC() : LabelS3.Tag = ""
        RefreshRoomViewData(False)
    End Sub

    ''' <summary>
    ''' Group D is single-select in the same way as group A; only UctLableD0 is wired to this
    ''' handler.
    ''' </summary>
    Private Sub UctLableD0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UctLableD0.Click
        On Error GoTo saklfsfsd
        Dim p_TypeItem As uctLable = CType(sender, uctLable)
        ' The stored Tag is trimmed before the comparison, and the new tag is trimmed when saved,
        ' so surrounding spaces do not defeat the same-chip check.
        If p_TypeItem.m_strItemTag = Trim(LabelS4.Tag) Then Exit Sub
        ClearAllCheckD()
        p_TypeItem.SetSelectCheck(True)
        LabelS4.Tag = Trim(p_TypeItem.m_strItemTag)
        If Not m_blnIsFristRefresh Then
            RefreshRoomViewData(False)
        End If
        Exit Sub
saklfsfsd:
        Err.Clear()
    End Sub

    Private Sub ClearAllCheckD()
        On Error GoTo asdsdsdse
        ' Expects every control in PanelType to be a uctLable; a different control makes the cast
        ' fail, and the remaining items are left unchanged.
        Dim p_intCont As Integer, p_uctItem As uctLable, p_intLoop As Integer
        p_intCont = Me.PanelType.Controls.Count
        For p_intLoop = 0 To p_intCont - 1
            p_uctItem = CType(Me.PanelType.Controls.Item(p_intLoop), uctLable)
            p_uctItem.SetSelectCheck(False)
        Next
        Exit Sub
asdsdsdse:
        Err.Clear()
    End Sub

    Private Sub PanelType_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelType.Resize
        On Error GoTo salkfsd
        PanelTypeResize()
        Exit Sub
salkfsd:
        Err.Clear()
    End Sub

    Private Sub PanelTypeResize()
        On Error GoTo saklfsyy
        ' Layout is skipped during the first refresh.
        If m_blnIsFristRefresh Then Exit Sub
        ' PanelType.Tag remembers the last layout, "1" with the scrollbar and "0" without it.
        ' Widths are therefore recomputed only when the scrollbar's visibility changes, not on
        ' every resize.
        If Me.PanelType.VerticalScroll.Visible Then
            If Me.PanelType.Tag = "1" Then Exit Sub
            ReSiteItemWidth(True)
            Me.PanelType.Tag = "1"
        Else
            If Me.PanelType.Tag = "0" Then Exit Sub
            ReSiteItemWidth(False)
            Me.PanelType.Tag = "0"
        End If
        Exit Sub
saklfsyy:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets each item's width to the panel width minus 25 when the scrollbar shows, or minus 10
    ''' otherwise; a 200-pixel panel gives 175 or 190. RefreshSuit then redraws the item at its new
    ''' width.
    ''' </summary>
    Private Sub ReSiteItemWidth(ByVal p_blnHadScroll As Boolean)
        On Error GoTo saklsflsl
        Dim p_intCont As Integer, p_intLoop As Integer, p_uctItem As uctLable
        p_intCont = Me.PanelType.Controls.Count
        For p_intLoop = 0 To p_intCont - 1
            p_uctItem = CType(Me.PanelType.Controls.Item(p_intLoop), uctLable)
            If p_blnHadScroll Then
                p_uctItem.Width = Me.PanelType.Width - 25
            Else
                p_uctItem.Width = Me.PanelType.Width - 10
            End If
            p_uctItem.RefreshSuit()
        Next
        Exit Sub
saklsflsl:
        Err.Clear()
    End Sub

    '清除房态信息查询时信息错误
    Private Sub ButtonT6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT6.Click
        On Error GoTo saklsdlks
        ' Runs TR_ClearRoomViewError for the current chain. Only if it succeeds does the view
        ' refresh and show a 500 ms toast saying the room state was updated; on failure nothing is
        ' shown.
        sqlstr = "EXECUTE TR_ClearRoomViewError '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If RunCommSql(sqlstr, False, False, False) Then
            RefreshRoomViewData(False) : ShowTostMessage(Me, "已更新房态信息！", 500, True)
        End If
        Exit Sub
saklsdlks:
        Err.Clear()
    End Sub

End Class
