' Attaches a member card or a contract customer to a booking and turns that choice into
' per-room-type prices in ListView1. It also covers editing pre-consumption records, inverting
' check marks and converting pre-assigned rooms to formal bookings. Button6 and Button8 collect
' the choice through dialogs, fill the labels and the price code in TextBoxP1, then call
' RefreshRoomTypeVIPPricePriceCode or RefreshRoomTypeVIPPrice. Those loaders query prices into the
' shared form field mds and hand each nonzero row to SetRoomTypeListVIPPrice. For a booking that
' is not new (m_blnNewFlag False), SaveOrderInform and SaveCurrentBookRoomTypePrice then write the
' list back. ListView1's last row is never priced or saved.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Data.SqlClient
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports HotelRoomT6.mdlVIPPublic

Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Reads a member card and either detaches the current card or attaches a new one, depending on
    ''' what frmVIPReadCard reports. The dialog gets the current card number from LabelV1 as its
    ''' default and is offered the clear option.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Any error ends the handler through err_err, which reports it. Steps already completed, including
        ' database writes, are not undone.
        On Error GoTo err_err
        '会员卡P1

        Dim blnClearVip As Boolean = False
        ' Both results keep their defaults unless the dialog sets m_blnUpdateFlag, so a cancelled
        ' dialog leaves blnClearVip False and strSubNo empty, and the handler then does nothing.
        Dim strSubNo As String = ""
        Dim frmVIPReadCardX As New frmVIPReadCard
        With frmVIPReadCardX
            .m_strDefSubNo = Trim(LabelV1.Text)
            .m_blnClearVip = True
            .ShowDialog(Me)
            If .m_blnUpdateFlag Then
                strSubNo = Trim(.m_strSelSubNo)
                blnClearVip = .m_blnClearVip
            End If
            .Dispose()
        End With
        frmVIPReadCardX = Nothing

        Dim strSubNo1 As String
        Dim strSubNo2 As String
        ' The clear path works from the card number already shown in LabelV1, not from the
        ' dialog's selection. With LabelV1 empty nothing is cleared.
        If blnClearVip Then
            strSubNo1 = Trim(LabelV1.Text)
            strSubNo2 = Trim(LabelV2.Text)
            '清除会员关联
            If strSubNo1.Length > 0 Then
                ' m_strOrderNo must not be Nothing here. Otherwise the error is reported by
                ' err_err and the card stays attached.
                If m_strOrderNo.Length > 0 Then
                    '清除预排房会员关联
                    sqlstr = "EXECUTE TR_OrderRoomAllSetVIP '" & Replace(strSubNo1, "'", "''") & "','" & Replace(Trim(m_strOrderNo), "'", "''")
                    sqlstr = sqlstr & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','"
                    sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',1"
                    ' The labels and price code are reset only when the stored procedure reports
                    ' success. On failure the card stays on screen and in the order.
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("清除会员关联:" & strSubNo1 & "|" & strSubNo2 & ",清除所有预订房间会员价")

                        LabelV1.Text = ""
                        LabelV2.Text = ""
                        LabelV3.Text = ""
                        LabelV4.Text = ""

                        TextBoxP1.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)

                        ' With no order number there is nothing saved to detach, so the else
                        ' branch below resets only the form and calls RefreshRoomTypeFree instead
                        ' of reloading through InitOrderBillRoomInform.
                        InitOrderBillRoomInform()
                    End If
                Else
                    LabelV1.Text = ""
                    LabelV2.Text = ""
                    LabelV3.Text = ""
                    LabelV4.Text = ""

                    TextBoxP1.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)

                    RefreshRoomTypeFree()
                End If
            End If
        Else
            ' Attaching needs a card number from the read dialog. The detail dialog then confirms
            ' the card for this order, with no room number, bill list number "0" and history
            ' shown.
            If strSubNo.Length > 0 Then
                Dim frmVIPReadInformX As New frmVIPReadInform
                With frmVIPReadInformX
                    .m_blnOnlyPayFor = False
                    .m_blnOnlyReckPswd = False
                    .m_blnShowHisList = True
                    .m_fltDefScoreVal = 0
                    .m_strVIPSubNo = strSubNo
                    .m_strRoomNo = ""
                    .m_strOrderNo = Trim(m_strOrderNo)
                    .m_strBListNo = "0"
                    .ShowDialog(Me)
                    If .m_blnUpdateFlag Then
                        LabelV1.Text = Trim(.m_strVIPSubNo)
                        LabelV2.Text = Trim(.m_strVIPSubName)
                        LabelV3.Text = Trim(.m_strVIPType)
                        LabelV4.Text = Trim(.m_fltLeaveVal.ToString)
                        If main_ParamList.m_blnVIPCustomTypeIsVIPType Then
                            ComboBoxMB2.Items.Add(Trim(LabelV3.Text))
                            ComboBoxMB2.Text = Trim(LabelV3.Text)
                        Else
                            ComboBoxMB2.Text = "会员"
                        End If
                        '获取当前会员关联的价格编码。
                        Dim strPriceCode As String = ""
                        ' Falls back to the default rate name when the card has no linked price
                        ' code. For example, if GetVIPRateName returns "", TextBoxP1 gets
                        ' main_ParamList.m_strDefRoomPriceRateName.
                        strPriceCode = GetVIPRateName(strSubNo)
                        If strPriceCode.Length = 0 Then
                            strPriceCode = Trim(main_ParamList.m_strDefRoomPriceRateName)
                        End If
                        TextBoxP1.Text = strPriceCode

                        ' The first row of the detail dialog's data set supplies contact data. The
                        ' name is copied only when TextBoxMB1 is empty, so an existing group name
                        ' is kept, but phone and company always overwrite when present.
                        Dim mds4 As DataSet = .m_mds
                        '不改换团队名称
                        If mds4 IsNot Nothing Then
                            If mds4.Tables.Count > 0 AndAlso mds4.Tables(0).Rows.Count > 0 Then
                                If Trim(TextBoxMB1.Text) = "" Then
                                    If Not IsDBNull(mds4.Tables(0).Rows(0)("Sub_Name")) Then
                                        TextBoxMB1.Text = Trim(mds4.Tables(0).Rows(0)("Sub_Name"))
                                    End If
                                End If
                                If Not IsDBNull(mds4.Tables(0).Rows(0)("Sub_TelNo")) Then
                                    TextBoxMB3.Text = Trim(mds4.Tables(0).Rows(0)("Sub_TelNo"))
                                End If
                                If Not IsDBNull(mds4.Tables(0).Rows(0)("Sub_Company")) Then
                                    TextBoxMB4.Text = Trim(mds4.Tables(0).Rows(0)("Sub_Company"))
                                End If
                            End If
                        End If

                        '设定房间会员价
                        RefreshRoomTypeVIPPricePriceCode()

                        '保存修改
                        If Not m_blnNewFlag Then
                            ' Only an already saved booking is written back. A new booking just
                            ' shows the new prices in the list.
                            SaveOrderInform()
                            SaveCurrentBookRoomTypePrice()
                            If main_ParamList.m_blnUseVipSameCityFlag Then
                                ' Recomputes the order's intVIPCity from the card number and chain
                                ' through TR_GetVipSameCity. The RunCommSql result is not checked.
                                sqlstr = "UPDATE TR_Order_Inform SET intVIPCity=dbo.TR_GetVipSameCity('" & Replace(Trim(LabelV1.Text), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                                RunCommSql(sqlstr, True, True, False)
                            End If
                            WriteUsedInform("读会员卡:" & Trim(LabelV1.Text) & "|" & Trim(LabelV2.Text) & ",应用所有房间会员价格.预订")

                            ' Tabs 0 and 1 show the check-in room lists, so they are reloaded at
                            ' once. For other tabs, only m_blnIsRefreshRoomList is cleared.
                            If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                                RefreshCheckInRoomList()
                            Else
                                m_blnIsRefreshRoomList = False
                            End If
                        End If
                    End If
                    .Dispose()
                End With
                frmVIPReadInformX = Nothing
            End If
        End If
        Exit Sub
err_err:
        ' Reports the error text in a message box, then clears Err so the handler ends normally.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Selects a contract customer, optionally checks the customer's password, and applies the
    ''' customer's prices. Unlike Button6, any error here is cleared silently without a message.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo err_err
        'C2 协议通道
        Dim frmCustomSelListX As New frmCustomSelList
        With frmCustomSelListX
            .ShowDialog(Me)
            If .m_blnUpdateFlag Then
                Dim blnGoFlag As Boolean = True
                ' The password dialog runs only when m_blnCustomCheckInPswd is set, and it
                ' receives every value of the selection. Cancelling it sets blnGoFlag False and
                ' discards the selection.
                If main_ParamList.m_blnCustomCheckInPswd Then
                    Dim frmCustomPswdCheckX As New frmCustomPswdCheck
                    With frmCustomPswdCheckX
                        .m_blnIsCheckInFlag = True
                        .m_fltDoWithValue = 0

                        .m_blnSelCanHangFlag = frmCustomSelListX.m_blnSelCanHangFlag
                        .m_fltSelLimitValue = frmCustomSelListX.m_fltSelLimitValue
                        .m_fltSelSumHangVal = frmCustomSelListX.m_fltSelSumHangVal
                        .m_fltSelSumScoreVal = frmCustomSelListX.m_fltSelSumScoreVal
                        .m_strSelCustomNo = frmCustomSelListX.m_strSelCustomNo
                        .m_strSelCustomName = frmCustomSelListX.m_strSelCustomName
                        .m_strSelCustomPswd = frmCustomSelListX.m_strSelCustomPswd
                        .m_strSelCustomType = frmCustomSelListX.m_strSelCustomType
                        .m_strSelRemarks = frmCustomSelListX.m_strSelRemarks

                        .ShowDialog(Me)
                        ' A confirmed password needs no action. blnGoFlag simply stays True.
                        If .m_blnUpdateFlag Then

                        Else
                            blnGoFlag = False
                        End If
                        .Dispose()
                    End With
                    frmCustomPswdCheckX = Nothing
                End If
                If blnGoFlag Then
                    LabelX1.Text = Trim(frmCustomSelListX.m_strSelCustomNo)
                    LabelX2.Text = Trim(frmCustomSelListX.m_strSelCustomName)
                    LabelX3.Text = Trim(frmCustomSelListX.m_strSelCustomType)

                    ' When customers use price codes, the customer's rate name becomes the price
                    ' code, with the default rate name used if it is empty. Otherwise TextBoxP1 is
                    ' left unchanged.
                    If main_ParamList.m_blnCustomUsedPriceCode Then
                        TextBoxP1.Text = Trim(frmCustomSelListX.m_strSelRateName)
                        If Trim(TextBoxP1.Text).Length = 0 Then
                            TextBoxP1.Text = Trim(main_ParamList.m_strDefRoomPriceRateName)
                        End If
                    End If

                    ' Remaining credit is the limit minus the amount already hung, rounded to 2
                    ' places. For example, 5000 - 1234.567 gives 3765.433, shown as 3765.43.
                    Dim fltFreeVal As Double = Math.Round(frmCustomSelListX.m_fltSelLimitValue - frmCustomSelListX.m_fltSelSumHangVal, 2)
                    LabelX4.Text = Trim(fltFreeVal.ToString)
                    If main_ParamList.m_blnCustomTypeIsXYType Then
                        ComboBoxMB2.Items.Add(Trim(LabelX3.Text))
                        ComboBoxMB2.Text = Trim(LabelX3.Text)
                    Else
                        ComboBoxMB2.Text = "协议"
                    End If
                    TextBoxMB4.Text = LabelX2.Text
                    ComboBoxS1.Items.Add(Trim(frmCustomSelListX.m_strSelSalerName))
                    ComboBoxS1.Text = Trim(frmCustomSelListX.m_strSelSalerName)

                    ' Chooses the price source. Either the rate code in TextBoxP1 is used, or the
                    ' customer's own room-type list, which is read by passing an empty card number
                    ' so RefreshRoomTypeVIPPrice takes its customer branch.
                    If main_ParamList.m_blnCustomUsedPriceCode Then
                        RefreshRoomTypeVIPPricePriceCode()
                    Else
                        RefreshRoomTypeVIPPrice("", Trim(LabelX1.Text))
                    End If
                    If Not m_blnNewFlag Then
                        SaveOrderInform()
                        SaveCurrentBookRoomTypePrice()
                        WriteUsedInform("选择协议客户:" & Trim(LabelX1.Text) & "|" & Trim(LabelX2.Text) & ",应用所有房间协议价格.预订")

                        If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                            RefreshCheckInRoomList()
                        Else
                            m_blnIsRefreshRoomList = False
                        End If
                    End If
                End If
            End If
            .Dispose()
        End With
        frmCustomSelListX = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes the prices shown in ListView1 to TR_Book_RoomType and then to every room of the
    ''' order. With fewer than two rows nothing is written. With 3 rows, only rows 0 and 1 are
    ''' examined. Errors are cleared silently.
    ''' </summary>
    Private Sub SaveCurrentBookRoomTypePrice()
        On Error GoTo err_Err
        Dim blnRoomPriceOk As Boolean = False
        Dim fltRoomPrice As Double
        Dim strRoomType As String

        Dim intNum As Integer
        Dim iLoop As Integer
        intNum = ListView1.Items.Count
        If intNum > 1 Then
            For iLoop = 0 To intNum - 2
                ' A row is saved only if sub-item 4 has text, and its price is read from sub-item
                ' 2.
                If Trim(ListView1.Items(iLoop).SubItems(4).Text).Length > 0 Then
                    strRoomType = Trim(ListView1.Items(iLoop).Text)
                    fltRoomPrice = main_ParamList.StringToDouble(ListView1.Items(iLoop).SubItems(2).Text)
                    sqlstr = "UPDATE TR_Book_RoomType SET RoomPrice=" & Trim(fltRoomPrice.ToString) & " WHERE Room_Type='" & Replace(Trim(strRoomType), "'", "''") & "' AND Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                    ' The result of each update is ignored, so blnRoomPriceOk turns True once a
                    ' row qualifies, even if that update failed.
                    RunCommSql(sqlstr, True, True, False)
                    blnRoomPriceOk = True
                End If
            Next
            If blnRoomPriceOk Then
                ' Alias c limits the join to this order. Every room in TR_Order_Room_List of this
                ' order whose type has a TR_Book_RoomType row takes that row's price, including
                ' types whose row was not updated above.
                sqlstr = "UPDATE TR_Order_Room_List SET RoomPrice=b.RoomPrice FROM TR_Order_Room_List a,TR_Book_RoomType b,TR_Book_RoomType c WHERE a.Order_No=c.Order_No AND b.Order_No=c.Order_No AND a.Room_Type=b.Room_Type AND c.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                RunCommSql(sqlstr, True, True, False)
            End If
        End If
        Exit Sub
err_Err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Loads member or contract room-type prices into ListView1. A card number takes precedence
    ''' over a customer number, and with both empty the method returns without touching mds or the
    ''' list.
    ''' </summary>
    Private Sub RefreshRoomTypeVIPPrice(ByVal p_strSubNo As String, ByVal p_strCustomNo As String)
        On Error GoTo err_err
        '刷新房间类型会员价
        '根据会员卡号设定
        p_strSubNo = Trim(p_strSubNo)
        p_strCustomNo = Trim(p_strCustomNo)
        If p_strSubNo.Length > 0 Then
            ' Member prices come from the module entries of the card's member type within the
            ' current chain. Contract prices come from the room-type list of the customer's record
            ' in the chain.
            sqlstr = "SELECT a.Modul_Name AS RoomType,Modul_Price AS RoomPrice FROM VIP_Type_List a,VIP_Item b,VIP_Main c WHERE b.VIP_No=c.VIP_No AND a.Type_Name=c.VIP_Type AND b.Sub_No='" & Replace(Trim(p_strSubNo), "'", "''")
            sqlstr = sqlstr & "' AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.Modul_Name ASC"
        ElseIf p_strCustomNo.Length > 0 Then
            sqlstr = "SELECT RoomType,RoomPrice FROM TR_Custom_RoomType_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.CustomNo='" & Replace(Trim(p_strCustomNo), "'", "''") & "' AND b.Chain_No='"
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY RoomType ASC"

        Else
            Exit Sub
        End If
        ' mds is a form-level data set shared with RefreshRoomTypeVIPPricePriceCode. It is cleared
        ' and then replaced by the new query result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                Dim iLoop As Integer
                Dim intNum As Integer = mds.Tables(0).Rows.Count
                Dim strRoomType As String
                Dim fltVIPPrice As Double

                For iLoop = 0 To intNum - 1
                    If Not IsDBNull(mds.Tables(0).Rows(iLoop).Item("RoomType")) Then
                        strRoomType = Trim(mds.Tables(0).Rows(iLoop).Item("RoomType"))
                    Else
                        strRoomType = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(iLoop).Item("RoomPrice")) Then
                        fltVIPPrice = CDbl(mds.Tables(0).Rows(iLoop).Item("RoomPrice"))
                    Else
                        fltVIPPrice = 0
                    End If
                    ' Rows with a zero or NULL price are skipped, so those room types keep
                    ' whatever price the list already shows.
                    If fltVIPPrice <> 0 Then
                        SetRoomTypeListVIPPrice(strRoomType, fltVIPPrice)
                    End If
                Next
            End If
            ' mds is emptied after use, so no other method sees these price rows later.
            mds.Clear()
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Loads one day's rates for the price code in TextBoxP1, using the current chain and the date
    ''' in DateTimeMB1 formatted as yyyy-MM-dd, and writes each nonzero rate into ListView1. A
    ''' change of date or code needs another call.
    ''' </summary>
    Private Sub RefreshRoomTypeVIPPricePriceCode()
        On Error GoTo err_err
        '刷新房间类型会员价
        '根据价格编码设定
        sqlstr = "SELECT Room_Type,RatePrice FROM dbo.TR_GetRateDayRoomTypePrice('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','"
        sqlstr = sqlstr & Replace(Trim(TextBoxP1.Text), "'", "''") & "','" & DateTimeMB1.Value.ToString("yyyy-MM-dd") & "')"
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                Dim iLoop As Integer
                Dim intNum As Integer = mds.Tables(0).Rows.Count
                Dim strRoomType As String
                Dim fltVIPPrice As Double

                For iLoop = 0 To intNum - 1
                    If Not IsDBNull(mds.Tables(0).Rows(iLoop).Item("Room_Type")) Then
                        strRoomType = Trim(mds.Tables(0).Rows(iLoop).Item("Room_Type"))
                    Else
                        strRoomType = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(iLoop).Item("RatePrice")) Then
                        fltVIPPrice = CDbl(mds.Tables(0).Rows(iLoop).Item("RatePrice"))
                    Else
                        fltVIPPrice = 0
                    End If
                    If fltVIPPrice <> 0 Then
                        SetRoomTypeListVIPPrice(strRoomType, fltVIPPrice)
                    End If
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes a price into sub-item 2 of the first ListView1 row whose trimmed text equals the room
    ''' type. The loop stops at Count-2, so the last row is never matched, and a one-row list runs
    ''' no iterations. Room types not in the list are ignored.
    ''' </summary>
    Private Sub SetRoomTypeListVIPPrice(ByVal p_strRoomType As String, ByVal p_fltRoomPrice As Double)
        On Error GoTo err_err
        p_strRoomType = Trim(p_strRoomType)
        Dim intNum As Integer = ListView1.Items.Count
        Dim iLoop As Integer
        If intNum > 0 Then
            For iLoop = 0 To intNum - 2
                If Trim(ListView1.Items(iLoop).Text) = p_strRoomType Then
                    ListView1.Items(iLoop).SubItems(2).Text = Trim(p_fltRoomPrice.ToString)
                    Exit For
                End If
            Next
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens the selected pre-consumption record for editing, taking its list number from the
    ''' item's Tag and the room number from sub-item 6. The row whose text is "合计:" is ignored. The
    ''' list is not reloaded after the dialog closes.
    ''' </summary>
    Private Sub ListViewA3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewA3.DoubleClick
        On Error GoTo err_err
        '预消费记录
        If ListViewA3.Items.Count > 0 Then
            If ListViewA3.SelectedItems.Count > 0 Then
                If Trim(ListViewA3.SelectedItems.Item(0).Text) = "合计:" Then
                    Exit Sub
                End If
                Dim frmConsumeEditX As New frmConsumeEdit

                With frmConsumeEditX
                    .m_blnIsNewFlag = False
                    .m_blnShowPayFor = False
                    .m_blnShowSocre = False
                    .m_strBListNo = "0"
                    .m_strItemName = ""
                    .m_strListNo = Trim(CStr(ListViewA3.SelectedItems.Item(0).Tag))
                    .m_strOrderNo = Trim(m_strOrderNo)
                    .m_strRoomNo = Trim(ListViewA3.SelectedItems.Item(0).SubItems(6).Text)

                    .ShowDialog()
                    .Dispose()
                End With
                frmConsumeEditX = Nothing
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inverts the check mark of every row in the list of the current tab, ListViewA1 for tab 0 and
    ''' ListViewA2 for tab 1. Other tabs are left alone. For example, 3 rows with one checked end
    ''' with the other two checked.
    ''' </summary>
    Private Sub ButtonR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonR5.Click
        On Error GoTo err_err
        '全选
        Dim lvwListView As System.Windows.Forms.ListView
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                lvwListView = ListViewA1
            Case 1
                lvwListView = ListViewA2
            Case Else
                Exit Sub
        End Select

        If lvwListView.Items.Count > 0 Then
            Dim iLoop As Integer
            Dim intNum As Integer
            intNum = lvwListView.Items.Count
            For iLoop = 0 To intNum - 1
                If lvwListView.Items(iLoop).Checked Then
                    lvwListView.Items(iLoop).Checked = False
                Else
                    lvwListView.Items(iLoop).Checked = True
                End If
            Next
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Converts each checked pre-assigned room on tab 0 into a formal booking. Disabling ButtonR4
    ''' blocks re-entry while the work runs, and every exit path, including the error path, enables
    ''' it again.
    ''' </summary>
    Private Sub ButtonR4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonR4.Click
        On Error GoTo err_err

        If Not ButtonR4.Enabled Then Exit Sub
        ButtonR4.Enabled = False

        '转正式预订
        If SuperTabControl1.SelectedTabIndex = 0 Then
            If MsgBox("确实要将选择的预排房信息转为正式预订排房吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                ButtonR4.Enabled = True
                Exit Sub
            End If

            Dim blnDoIt As Boolean = False
            Dim intNum As Integer
            Dim iLoop As Integer
            Dim strRoomNo As String
            Dim RoomListNo As Int64
            Dim strNoList As String = ""
            intNum = ListViewA1.Items.Count

            For iLoop = 0 To intNum - 1
                If ListViewA1.Items(iLoop).Checked Then
                    strRoomNo = Trim(ListViewA1.Items(iLoop).Text)
                    ' The room list number comes from the item's Tag. A room whose stored
                    ' procedure call fails is skipped silently and left out of the logged list.
                    RoomListNo = main_ParamList.StringToLong(CStr(ListViewA1.Items(iLoop).Tag))
                    sqlstr = "EXECUTE TR_BookRoomToBookOk '" & Replace(Trim(strRoomNo), "'", "''") & "'," & Trim(RoomListNo.ToString) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        blnDoIt = True
                        ' Builds the log text with a trailing comma. For example, two successful
                        ' rooms 101 and 102 give "101,102,".
                        strNoList = strNoList & strRoomNo & ","
                    End If
                End If
            Next

            ' Refreshes only if at least one conversion succeeded. If none was checked or none
            ' succeeded, the same prompt is shown as for a wrong tab.
            If blnDoIt Then
                m_blnUpdateFlag = True
                WriteUsedInform("预排房转正式排房:" & strNoList)
                ' This branch is reached only on tab 0, so RefreshCheckInRoomList runs here.
                If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                    RefreshCheckInRoomList()
                Else
                    m_blnIsRefreshRoomList = False
                End If
            Else
                ShowTostMessage(Me, "请选择要转为正式排房的预排房信息！房号前勾选！", 3500, True)
            End If
        Else
            ShowTostMessage(Me, "请选择要转为正式排房的预排房信息！房号前勾选！", 3500, True)
        End If
        ButtonR4.Enabled = True
        Exit Sub
err_err:
        ButtonR4.Enabled = True
        Err.Clear()
    End Sub

End Class
