' Associates member cards with a check-in order, handles the room-list context menu and
' member-card consumption, and reloads the member and agreement-customer summary labels.
' ReadVIPAndRefreshOrder drives the member flow. It finds a member sub number by card dialog or
' ID-number lookup, then opens frmVIPReadInform, whose results fill LabelV1–LabelV4, LabelR5, the
' guest fields, the price and the departure time. For a saved order it also calls
' TR_OrderRoomAllSetVIP on every room. The methods reuse the shared dataset variable mds and clear
' it after reading. They refresh the room or consumption list only while its tab is selected, and
' otherwise just reset the matching refresh flag. Every routine swallows runtime errors by jumping
' to a label that clears Err and leaves.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' p_strManID chooses the lookup. Under 5 characters (for example "" or "1234") it opens the
    ''' card-reading dialog. Anything longer is treated as an ID number and searched in VIP_Item.
    ''' </summary>
    Private Sub ReadVIPAndRefreshOrder(ByVal p_strManID As String)
        On Error GoTo L0
        '半自动读卡片并刷新单据数据(在住) 2020-06-09
        Dim m_strDefIDNo As String = ""
        Dim m_strVipSubNo As String = ""
        '按人ID自动检索
        Dim m_blnReadCard As Boolean
        Dim frmR As frmVIPReadCard
        Dim m_blnNoUseVIPInform As Boolean

        If p_strManID.Length < 5 Then
            '读卡
            m_blnReadCard = False
            frmR = New frmVIPReadCard
            ' The current member sub number is offered as the dialog default, and m_blnClearVip is
            ' set True going in. When the dialog is confirmed, its returned value decides between
            ' clearing and applying.
            frmR.m_strDefSubNo = Trim(Me.LabelV1.Text)
            frmR.m_blnClearVip = True
            frmR.ShowDialog(Me)
            If frmR.m_blnUpdateFlag = True Then
                m_strVipSubNo = Trim(frmR.m_strSelSubNo)
                m_blnReadCard = frmR.m_blnClearVip
            End If
            frmR.Dispose()
            frmR = Nothing
            ' Clear path: it removes the member association and ends the routine with Exit Sub, so
            ' the member information dialog is never shown.
            If m_blnReadCard = True Then
                '自动刷新会员
                Dim m_strTrueSubNo As String
                Dim m_strTrueVipName As String
                m_strTrueSubNo = Trim(Me.LabelV1.Text)
                m_strTrueVipName = Trim(Me.LabelV2.Text)
                If m_strTrueSubNo.Length > 0 Then
                    ' An order number longer than 10 characters is treated as a saved order. The
                    ' procedure's last argument 1 clears member prices on all rooms, and the
                    ' labels are reset only if that command succeeds.
                    If Me.m_strOrderNo.Length > 10 Then
                        sqlstr = "EXECUTE TR_OrderRoomAllSetVIP '" & Replace(m_strTrueSubNo, "'", "''") & "','" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',1"
                        If RunCommSql(sqlstr, True, False, False) = True Then
                            WriteUsedInform("清除会员关联:" & m_strTrueSubNo & "|" & m_strTrueVipName & ",清除所有房间会员价")
                            Me.LabelV1.Text = ""
                            Me.LabelV2.Text = ""
                            Me.LabelV3.Text = ""
                            Me.LabelV4.Text = ""
                            Me.LabelR5.Text = ""
                            ' The bill room information is reloaded so it no longer shows the
                            ' member price just cleared.
                            Me.InitOrderBillRoomInform()
                            If Me.SuperTabControl1.SelectedTabIndex = 2 Then
                                Me.RefreshCheckInRoomList()
                            Else
                                m_blnIsRefreshRoomList = False
                            End If
                        End If
                    Else
                        ' For an unsaved order nothing touches the database. Only the labels are
                        ' cleared and the price box goes back to m_fltRoomPriceS.
                        Me.LabelV1.Text = ""
                        Me.LabelV2.Text = ""
                        Me.LabelV3.Text = ""
                        Me.LabelV4.Text = ""

                        '恢复原价
                        Me.TextBox2.Text = Trim(Me.m_fltRoomPriceS.ToString)
                        Me.LabelR5.Text = ""
                    End If
                End If
                Exit Sub
            End If
        Else
            ' Newest registration first, so the first row is the most recent member record for
            ' that ID number.
            sqlstr = "SELECT a.Sub_No,a.VIP_No,a.Sub_Name,a.Sub_IDType,a.Sub_IDNo,a.Sub_TelNo,a.Sub_State,a.RegisterTime,a.Sub_Borth,b.VIP_Type,b.VIP_UsedSum,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No And a.Sub_IDNo='" & Replace(p_strManID, "'", "''") & "' ORDER BY a.RegisterTime DESC"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Exactly one match is used directly and several open a selection dialog.
                        ' With zero matches m_strVipSubNo stays empty, so the member block below
                        ' is skipped.
                        If mds.Tables(0).Rows.Count = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("Sub_No")) = False Then
                                m_strVipSubNo = Trim(mds.Tables(0).Rows(0)("Sub_No"))
                            End If
                        Else
                            '提示选择具体的
                            Dim frmS As New frmVIPSelManIDList
                            frmS.m_mds = mds
                            frmS.ShowDialog()
                            If frmS.m_blnUpdateFlag = True Then
                                m_strVipSubNo = frmS.m_strSelVIPSubNo
                            End If
                            frmS.Dispose()
                            frmS = Nothing
                        End If
                    End If
                End If
                ' Cleared only after the modal selection dialog has closed, because frmS reads the
                ' rows from this same dataset.
                mds.Clear()
            End If
        End If

        '检查会员是否存在
        If m_strVipSubNo.Length > 0 Then
            ' These default to "no points exchange" and are overwritten only when the member
            ' dialog is confirmed.
            Dim m_blnDHIntegralFlag As Boolean = False
            Dim m_intDHCheckDays As Integer = 0
            Dim m_strDHItemName As String = ""
            Dim m_fltDHIntegralVal As Double = 0

            ' Opened in full-information mode with history shown, not the pay-only mode used by
            ' Button7_Click.
            Dim frmV As New frmVIPReadInform
            frmV.m_blnOnlyPayFor = False
            frmV.m_blnOnlyReckPswd = False
            frmV.m_blnShowHisList = True
            frmV.m_fltDefScoreVal = 0
            frmV.m_strVIPSubNo = m_strVipSubNo
            frmV.m_strRoomNo = Trim(Me.m_strRoomNo)
            frmV.m_strOrderNo = Trim(Me.m_strOrderNo)
            frmV.m_strBListNo = Trim(Me.m_strBListNo)
            frmV.m_strDefCustomName = Trim(Me.TextBoxM1.Text)
            frmV.ShowDialog(Me)
            If frmV.m_blnUpdateFlag = True Then
                Dim m_strTrueSubNo As String = Trim(frmV.m_strVIPSubNo)
                Dim m_strTrueVipName As String = Trim(frmV.m_strVIPSubName)
                ' A points-for-room exchange forces m_blnNoUseVIPInform back to False, so the
                ' guest fields are still filled from the member record.
                m_blnNoUseVIPInform = frmV.m_blnNoUseVIPInform
                '积分换房 2020-01-08
                If frmV.m_blnDHIntegralFlag = True Then
                    m_blnNoUseVIPInform = False
                End If
                Me.LabelV1.Text = m_strTrueSubNo
                Me.LabelV2.Text = m_strTrueVipName
                Me.LabelV3.Text = Trim(frmV.m_strVIPType)
                Me.LabelV4.Text = Trim(frmV.m_fltLeaveVal.ToString)
                ' Takes the member's price-rate name and falls back to the default rate name when
                ' the lookup returns nothing.
                Me.LabelR5.Text = GetVIPRateName(Trim(frmV.m_strVIPSubNo))
                If Trim(Me.LabelR5.Text).Length = 0 Then
                    Me.LabelR5.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)
                End If

                ' The setting decides whether the customer type shows the member's card type or
                ' the fixed text "会员".
                If main_ParamList.m_blnVIPCustomTypeIsVIPType = True Then
                    Call DisplayCustomType(Trim(frmV.m_strVIPType))
                Else
                    Call DisplayCustomType("会员")
                End If

                m_intDHCheckDays = frmV.m_intDHCheckDays
                m_blnDHIntegralFlag = frmV.m_blnDHIntegralFlag
                m_strDHItemName = frmV.m_strDHItemName
                m_fltDHIntegralVal = frmV.m_fltDHIntegralVal

                ' Copies guest data from the first row of the dialog's dataset. The name is filled
                ' only when empty, while the other fields overwrite what was typed, and null
                ' columns are skipped.
                If m_blnNoUseVIPInform = False Then
                    Dim mdsT As DataSet
                    mdsT = frmV.m_mds
                    If Not mdsT Is Nothing Then
                        If mdsT.Tables.Count > 0 Then
                            If mdsT.Tables(0).Rows.Count > 0 Then
                                If Trim(Me.TextBoxM1.Text) = "" Then
                                    If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Name")) = False Then Me.TextBoxM1.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Name"))
                                End If

                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Sex")) = False Then Me.ComboBox1.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Sex"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_National")) = False Then Me.ComboBox3.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_National"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Nation")) = False Then Me.ComboBox4.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Nation"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_IDType")) = False Then Me.ComboBox5.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_IDType"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_IDNo")) = False Then
                                    ' Kept so that the check after the member block can use the ID
                                    ' number.
                                    m_strDefIDNo = Trim(mdsT.Tables(0).Rows(0)("Sub_IDNo"))
                                    Me.TextBoxM2.Text = m_strDefIDNo
                                End If
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Area")) = False Then Me.TextBoxM3.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Area"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_TelNo")) = False Then Me.TextBoxM4.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_TelNo"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Addres")) = False Then Me.TextBoxM5.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Addres"))
                                If IsDBNull(mdsT.Tables(0).Rows(0)("Sub_Company")) = False Then Me.TextBoxM6.Text = Trim(mdsT.Tables(0).Rows(0)("Sub_Company"))
                            End If
                        End If
                    End If
                End If
                '积分换房 2020-01-08
                If m_blnDHIntegralFlag = True Then
                    ' Points exchange: the first checkbox is set and the other two cleared, the
                    ' price is fixed at 0 and locked, and the remark records the member, item and
                    ' points used.
                    Me.CheckBox1.Checked = True
                    Me.CheckBox2.Checked = False
                    Me.CheckBox3.Checked = False
                    Call DisplayCustomType("积分换房")
                    Me.TextBoxM11.Text = "积分换房：" & Trim(Me.LabelV1.Text) & "|" & Trim(Me.LabelV2.Text) & "," & m_strDHItemName & ",消耗积分" & Trim(m_fltDHIntegralVal.ToString)
                    ' Days are at least 1. For 0 or 1 day, DateTime4 is m_datDefOneDayTime plus 0
                    ' days. For 3 days it is that time plus 2 days.
                    If m_intDHCheckDays < 1 Then
                        m_intDHCheckDays = 1
                    End If
                    Me.TextBox1.Text = Trim(m_intDHCheckDays.ToString)
                    Me.TextBox2.Text = "0"
                    TextBox2.Enabled = False
                    Me.m_blnIsFristRef = True
                    Me.DateTime4.Value = m_datDefOneDayTime.AddDays(m_intDHCheckDays - 1)
                    m_blnIsVipIntegToRoomFlag = True
                Else
                    Dim fltVipPrice As Double
                    Dim intVipDelayHourRZ As Integer
                    Dim intVipDelayHourZD As Integer
                    ' Looks up the member price and the two delay-hour values for room type
                    ' LabelR3 at rate LabelR5. Nothing here changes if the lookup fails.
                    If GetXYRoomTypePricePriceCode(Trim(Me.LabelR3.Text), Trim(Me.LabelR5.Text), fltVipPrice, intVipDelayHourRZ, intVipDelayHourZD) = True Then
                        m_fltVipPrice = fltVipPrice
                        m_intVipDelayHourRZ = intVipDelayHourRZ
                        m_intVipDelayHourZD = intVipDelayHourZD
                        ' The price box is left alone when CheckBox1 is checked. With CheckBox2
                        ' checked it takes m_fltVipPriceT, which is not set in this routine, and
                        ' otherwise the member price just found.
                        If CheckBox1.Checked = False Then
                            If CheckBox2.Checked = True Then
                                Me.TextBox2.Text = m_fltVipPriceT.ToString
                            Else
                                Me.TextBox2.Text = m_fltVipPrice.ToString
                            End If
                        End If

                        ' Rebuilds the departure time as the chosen day at the default checkout
                        ' time plus the check-in delay hours. Default 12:00 with 2 hours gives
                        ' 14:00 on the same day.
                        If CheckBox2.Checked = False And m_intVipDelayHourRZ > 0 Then
                            Me.DateTime4.Value = DateAdd(DateInterval.Hour, m_intVipDelayHourRZ, main_ParamList.StringToDate(Me.DateTime4.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm")))
                        End If
                        ' Saved orders also store both delay-hour values on the order.
                        If m_blnNewFlag = False Then
                            UpdateRoomOrderDelayHour(Trim(Me.m_strOrderNo), m_intVipDelayHourRZ, m_intVipDelayHourZD, "")
                        End If
                    End If
                End If

                If m_blnNewFlag = False Then
                    ' The form is saved before the procedure runs with last argument 0, which
                    ' applies member prices to all rooms. Its result is not checked, and the log
                    ' line is written either way.
                    Call SaveOrderInform()
                    sqlstr = "EXECUTE TR_OrderRoomAllSetVIP '" & Replace(m_strTrueSubNo, "'", "''") & "','" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',0"
                    Call RunCommSql(sqlstr, True, False, False)
                    WriteUsedInform("读会员卡:" & m_strTrueSubNo & "|" & m_strTrueVipName & ",应用所有房间会员价")
                    If Me.SuperTabControl1.SelectedTabIndex = 2 Then
                        Me.RefreshCheckInRoomList()
                    Else
                        m_blnIsRefreshRoomList = False
                    End If
                End If
            End If
            ' The dialog is disposed whether or not it was confirmed.
            frmV.Dispose()
            frmV = Nothing
        End If
        ' Only an ID number longer than 10 characters, taken from the member record, triggers the
        ' in-house guest check.
        If Trim(m_strDefIDNo).Length > 10 Then
            Call JudgeSitedCustomByManID(m_strDefIDNo)
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Selects p_strItem in ComboBox2. It first adds the item if no existing entry matches after
    ''' trimming, so repeated calls do not create duplicates.
    ''' </summary>
    Private Sub DisplayCustomType(ByVal p_strItem As String)
        On Error GoTo L0
        p_strItem = Trim(p_strItem)
        Dim blnHaveItem As Boolean = False
        Dim intItemsCount As Integer = Me.ComboBox2.Items.Count
        If intItemsCount > 0 Then
            For l_intRow As Integer = 0 To intItemsCount - 1
                If Trim(Me.ComboBox2.Items(l_intRow)) = p_strItem Then
                    blnHaveItem = True
                    Exit For
                End If
            Next
        End If
        If blnHaveItem = False Then
            Me.ComboBox2.Items.Add(p_strItem)
        End If
        Me.ComboBox2.Text = Trim(p_strItem)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each context menu item reuses the matching button handler or the list refresh, passing the
    ''' same sender and event arguments.
    ''' </summary>
    Private Sub 编辑排房信息ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 编辑排房信息ToolStripMenuItem.Click
        ButtonR2_Click(sender, e)
    End Sub

    Private Sub 删除排房信息ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除排房信息ToolStripMenuItem.Click
        ButtonR3_Click(sender, e)
    End Sub

    Private Sub 刷新排房信息ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新排房信息ToolStripMenuItem.Click
        RefreshCheckInRoomList()
    End Sub

    '转主账房
    Private Sub 设置为主账房ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置为主账房ToolStripMenuItem.Click
        On Error GoTo L0
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' Only the first selected row is used. Its index is kept to move the main-room
                ' icon afterwards, and its Tag holds the room list number.
                Dim m_intLineRow As Integer = Me.ListView1.SelectedItems(0).Index
                Dim m_strListNo As String = Trim(Me.ListView1.SelectedItems(0).Tag)
                Dim m_strRoomNo As String = Trim(Me.ListView1.SelectedItems(0).Text)
                Dim m_blnIsZHPOk As Boolean = False
                Dim m_strManName As String = ""
                '是否为在住状态
                sqlstr = "SELECT Room_BillState,Man_Name FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "' AND ListNo=" & CLng(m_strListNo).ToString()
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_BillState")) = False Then
                                ' Only state 2 is accepted, which the warning below describes as
                                ' in-residence.
                                If mds.Tables(0).Rows(0)("Room_BillState") = 2 Then
                                    m_blnIsZHPOk = True
                                    If IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) = False Then
                                        m_strManName = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                                    End If
                                End If
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If m_blnIsZHPOk = False Then
                    MsgBox("您选择的房号 " & m_strRoomNo & " 不是在住状态,不能设置为主账房！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                Else
                    Dim m_intMyResult As Integer = MsgBox("确实要设置 " & m_strRoomNo & " 为主账房吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示")
                    ' MsgBox returns 6 for Yes.
                    If m_intMyResult = 6 Then
                        ' All other rooms are cleared first and then the selected one is set, so a
                        ' successful pair leaves one main room per order.
                        sqlstr = "UPDATE TR_Order_Room_List SET IsMainRoom=0 WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "' AND ListNo<>" & CLng(m_strListNo).ToString()
                        RunCommSql(sqlstr, True, True, False)

                        sqlstr = "UPDATE TR_Order_Room_List SET IsMainRoom=1 WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "' AND ListNo=" & CLng(m_strListNo).ToString()
                        RunCommSql(sqlstr, True, True, False)
                        ' The main room's guest name becomes the order's customer name, both on
                        ' screen and in TR_Order_Inform, unless that name is empty.
                        If m_strManName.Length > 0 Then
                            Me.TextBoxMB1.Text = m_strManName
                            sqlstr = "UPDATE TR_Order_Inform Set Custom_Name='" & Replace(m_strManName, "'", "''") & "' WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "'"
                            RunCommSql(sqlstr, True, True, False)
                        End If
                        Dim m_intSumRow As Integer = Me.ListView1.Items.Count
                        For l_IntRow As Integer = 0 To m_intSumRow - 1
                            ' ImageIndex 0 marks the new main room, and every other row loses its
                            ' icon.
                            If l_IntRow = m_intLineRow Then
                                Me.ListView1.Items(l_IntRow).ImageIndex = 0
                            Else
                                Me.ListView1.Items(l_IntRow).ImageIndex = -1
                            End If
                        Next
                    End If
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '读卡消费
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo L0
        ' Works only on an order that has already been saved.
        If m_blnNewFlag = True Then Exit Sub
        If Button7.Enabled = False Then
            Exit Sub
        Else
            ' The button stays disabled while the dialog is open, which blocks repeat clicks, and
            ' each normal path re-enables it.
            Button7.Enabled = False
            ' When there is a room number but no bill list number (empty or "0"), a toast shows
            ' for 3500 ms and nothing is charged.
            If (Trim(Me.m_strBListNo) = "" Or Me.m_strBListNo = "0") And Me.m_strRoomNo.Length > 0 Then
                ShowTostMessage(Me, "获取单据信息失败,请重新打开单据！", 3500, True)
                Button7.Enabled = True
                Exit Sub
            End If

            Dim m_strTrueSubNo As String = Trim(Me.LabelV1.Text)
            ' Does nothing without an associated member sub number in LabelV1.
            If m_strTrueSubNo.Length > 0 Then
                Dim frmR As New frmVIPReadInform
                ' Pay-only mode, with the current price box as the default amount.
                frmR.m_blnOnlyPayFor = True
                frmR.m_blnShowHisList = False
                frmR.m_fltDefScoreVal = main_ParamList.StringToDouble(Me.TextBox2.Text)
                frmR.m_strVIPSubNo = m_strTrueSubNo
                frmR.m_strRoomNo = Trim(Me.m_strRoomNo)
                frmR.m_strOrderNo = Trim(Me.m_strOrderNo)
                frmR.m_strBListNo = Trim(Me.m_strBListNo)
                frmR.ShowDialog(Me)
                If frmR.m_blnUpdateFlag = True Then
                    ' Marks the whole form as changed so callers can tell data was written.
                    Me.m_blnUpdateFlag = True
                    If Me.SuperTabControl1.SelectedTabIndex = 1 Then
                        Me.RefreshConsumeList()
                    Else
                        Me.m_blnIsRefreshConsume = False
                    End If
                End If
                frmR.Dispose()
                frmR = Nothing
            End If
            Button7.Enabled = True
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reloads the member labels (V2–V4) and the agreement-customer labels (X2–X4) with one UNION
    ''' query. Member rows carry MRID 1 and customer rows MRID 2, and the query runs if either
    ''' number label is filled.
    ''' </summary>
    Private Sub GetOrderVIPAndOther()
        On Error GoTo L0
        Dim MRID As Integer
        Dim fltLeaveVal As Double
        Dim intI As Integer
        If Trim(Me.LabelV1.Text).Length > 0 Or Trim(Me.LabelX1.Text).Length > 0 Then
            sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(Me.LabelV1.Text), "'", "''") & "'"
            ' The customer's remaining amount is HangLimit minus HangSumAll. A limit of 5000 with
            ' 1200 used shows 3800. Only customers in the current chain match.
            sqlstr = sqlstr & " UNION SELECT 2 AS MRID,CustomName AS Sub_Name,CustomType AS VIP_Type,(HangLimit-HangSumAll)AS VIP_LiftSum FROM TR_Custom_Inform"
            sqlstr = sqlstr & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND CustomNo='" & Replace(Trim(Me.LabelX1.Text), "'", "''") & "'"
            sqlstr = sqlstr & " ORDER BY MRID ASC"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        For intI = 0 To mds.Tables(0).Rows.Count - 1
                            ' A null MRID becomes 0, which matches no case, so that row is
                            ' ignored.
                            If IsDBNull(mds.Tables(0).Rows(intI).Item("MRID")) = False Then
                                MRID = mds.Tables(0).Rows(intI).Item("MRID")
                            Else
                                MRID = 0
                            End If
                            Select Case MRID
                                Case 1
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("Sub_Name")) = False Then
                                        Me.LabelV2.Text = Trim(mds.Tables(0).Rows(intI).Item("Sub_Name"))
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_Type")) = False Then
                                        Me.LabelV3.Text = Trim(mds.Tables(0).Rows(intI).Item("VIP_Type"))
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_LiftSum")) = False Then
                                        ' A null balance shows as 0, and a non-numeric value
                                        ' raises an error that ends the routine silently.
                                        fltLeaveVal = CType(Trim(mds.Tables(0).Rows(intI).Item("VIP_LiftSum")), Double)
                                    Else
                                        fltLeaveVal = 0
                                    End If
                                    Me.LabelV4.Text = Trim(fltLeaveVal.ToString)
                                Case 2
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("Sub_Name")) = False Then
                                        Me.LabelX2.Text = Trim(mds.Tables(0).Rows(intI).Item("Sub_Name"))
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_Type")) = False Then
                                        Me.LabelX3.Text = Trim(mds.Tables(0).Rows(intI).Item("VIP_Type"))
                                    End If
                                    If IsDBNull(mds.Tables(0).Rows(intI).Item("VIP_LiftSum")) = False Then
                                        fltLeaveVal = CType(Trim(mds.Tables(0).Rows(intI).Item("VIP_LiftSum")), Double)
                                    Else
                                        fltLeaveVal = 0
                                    End If
                                    Me.LabelX4.Text = Trim(fltLeaveVal.ToString)
                            End Select
                        Next
                    End If
                End If
                mds.Clear()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
