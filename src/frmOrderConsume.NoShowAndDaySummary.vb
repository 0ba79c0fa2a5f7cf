' Event handlers on the order consumption form: they mark an OTA order as no-show, total room
' prices for an order, open the account top-up and remarks dialogs, and show a collapsible per-day
' summary of consumption lines. RefreshDaySum runs a grouped SQL query over TR_Consume_List and
' fills ListViewD with one row per trade day. A fixed "all dates" row sits above those rows and
' takes the grand totals. Selecting a row in ListViewD calls RefershConsumeMain, except while
' m_blnIsFristRefresh is raised around the first fill. The queries share the form-level sqlstr and
' mds, and most handlers clear any runtime error and leave the form as it is.
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm



    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrHand

        If MsgBox("确实要将该OTA订单设置为NoShow状态吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
            ' Single quotes in the order number are doubled so the value stays inside the SQL
            ' string literal.
            sqlstr = "Update TR_Order_Inform Set OTANoShow=1 WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) = True Then
                ' Disabling the button after a successful update stops the flag from being set
                ' twice, and m_blnUpdateFlag is raised for the rest of the form.
                ButtonX1.Enabled = False
                m_blnUpdateFlag = True
            End If
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Counts the days from check-in to the server date. A check-in hour before the morning end
    ''' hour counts from the previous day. Example: with a morning end hour of 6, a check-in at
    ''' 05:30 on the 10th and a server date of the 12th give 3, while a 14:00 check-in gives 2. On
    ''' error it returns whatever intDays holds at that point.
    ''' </summary>
    Private Function NowSitedDays(ByVal p_datCheckIn As Date) As Integer

        Dim intDays As Integer = 0

        On Error GoTo ErrHand

        ''计算入住的总天数（包括准备入住的天数）

        If p_datCheckIn.Hour < main_ParamList.m_datMorningEndTime.Hour Then
            p_datCheckIn = p_datCheckIn.Date.AddDays(-1)
        Else
            p_datCheckIn = p_datCheckIn.Date
        End If
        intDays = DateDiff(DateInterval.Day, p_datCheckIn, m_datServerTime.Date)

        ' A same-day stay counts as one day. Negative differences pass through unchanged.
        If intDays = 0 Then intDays = 1

        Return intDays

ErrHand:
        Err.Clear()
        Return intDays
    End Function

    Private Sub ButtonItemP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemP.Click

        Dim m_douSumPrice As Double
        Dim m_douSumValidPrice As Double
        Dim m_douRoomPrice As Double
        Dim m_intAddNextFlag As Integer
        Dim m_intI As Integer

        On Error GoTo ErrHand

        m_douSumPrice = 0
        m_douSumValidPrice = 0

        ' Only rooms with Room_BillState=2 are summed, and the message reports these as the rooms
        ' currently in residence.
        sqlstr = "SELECT RoomPrice,AddNextFlag FROM TR_Order_Room_List " _
            & "WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' And Room_BillState=2"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For m_intI = 0 To mds.Tables(0).Rows.Count - 1
                        ''----------------
                        If IsDBNull(mds.Tables(0).Rows(m_intI).Item("RoomPrice")) = False Then
                            m_douRoomPrice = CDbl(mds.Tables(0).Rows(m_intI).Item("RoomPrice"))
                        Else
                            m_douRoomPrice = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(m_intI).Item("AddNextFlag")) = False Then
                            m_intAddNextFlag = CInt(mds.Tables(0).Rows(m_intI).Item("AddNextFlag"))
                        Else
                            m_intAddNextFlag = 0
                        End If

                        m_douSumPrice = m_douSumPrice + m_douRoomPrice

                        ''------
                        If m_intAddNextFlag < 1 Then
                            m_douSumValidPrice = m_douSumValidPrice + m_douRoomPrice
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' The message is shown even when no rows come back, and then it reports 0 for both totals.
        MsgBox("当前在住房间的房费合计为：" & vbCrLf & vbCrLf _
            & "房费合计：" & Trim(m_douSumPrice.ToString) & vbCrLf _
            & "房费合计（不包含已续住的房间）：" & Trim(m_douSumValidPrice.ToString), vbInformation, "提示")

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonV1_Click(sender As Object, e As EventArgs) Handles ButtonV1.Click
        On Error GoTo ErrHand

        ' Without a sub-account number there is nothing to top up, so focus simply goes back to
        ' TextBoxA3.
        If m_strVIPSubNo.Length < 1 Then
            If TextBoxA3.Enabled = True Then TextBoxA3.Focus()
            Exit Sub
        End If
        If GetUserLimits("men_bar30") = False Then
            ShowTostMessage(Me, "没有使用账户充值的权限！", 1500, True)
            If TextBoxA3.Enabled = True Then TextBoxA3.Focus()
            Exit Sub
        End If

        Dim m_frmVIP As New frmVIPInputCash

        ' The dialog receives only the sub-account number and name plus the current chain number.
        ' The main VIP number and name are left blank.
        m_frmVIP.m_strVIPNo = ""
        m_frmVIP.m_strVIPSubNo = Trim(m_strVIPSubNo)
        m_frmVIP.m_strVIPName = ""
        m_frmVIP.m_strVIPSubName = Trim(m_strVIPSubName)
        m_frmVIP.m_strVIPChainNo = Trim(main_ParamList.m_strCurrentChainNo)

        m_frmVIP.ShowDialog()

        ' VIP data is reloaded only when the dialog reports that it changed something.
        If m_frmVIP.m_blnUpdateFlag = True Then
            GetOrderVIPAndOther(4)
        End If

        m_frmVIP.Dispose()
        m_frmVIP = Nothing

        If TextBoxA3.Enabled = True Then TextBoxA3.Focus()

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub RefreshDaySum()

        Dim m_dou_rowcount As Integer
        Dim m_intI As Integer
        Dim m_itemRows As ListViewItem
        Dim m_fltSumPay As Double
        Dim m_fltSumVal As Double
        Dim m_fltVal As Double

        On Error GoTo ErrHand

        ListViewD.Items.Clear()

        ' The summary row is added first so that it is always Items(0). Its two sub-items are
        ' placeholders filled after the loop.
        m_itemRows = New ListViewItem
        m_itemRows.Text = "所有日期"
        m_itemRows.SubItems.Add(" ")
        m_itemRows.SubItems.Add(" ")
        m_itemRows.UseItemStyleForSubItems = True
        m_itemRows.BackColor = Color.WhiteSmoke
        ListViewD.Items.Add(m_itemRows)

        sqlstr = "SELECT TradeDay,Sum(Item_Value)AS SumVal,Sum(Item_Count)AS SumCount,Sum(PayFor_Value)AS SumPay FROM("
        ' CONVERT style 23 yields yyyy-mm-dd text, so grouping by it groups by calendar day, and
        ' the descending sort lists the newest day first.
        sqlstr = sqlstr & " SELECT CONVERT(varchar(10),TradeTime,23)AS TradeDay,Item_Value,Item_Count,PayFor_Value FROM TR_Consume_List " _
            & "Where Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & ") t GROUP BY t.TradeDay Order By t.TradeDay DESC"

        If Not mds Is Nothing Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    m_dou_rowcount = mds.Tables(0).Rows.Count - 1
                    For m_intI = 0 To m_dou_rowcount
                        m_itemRows = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(m_intI).Item("TradeDay")) = False Then
                            m_itemRows.Text = CStr(mds.Tables(0).Rows(m_intI).Item("TradeDay"))
                        Else
                            m_itemRows.Text = " "
                        End If

                        ' Each day's value is shown on its own row and added to the grand total.
                        ' Example: days with 120 and 80 leave 200 on the summary row. A NULL sum
                        ' shows as 0 and adds nothing.
                        If IsDBNull(mds.Tables(0).Rows(m_intI).Item("SumVal")) = False Then
                            m_fltVal = CDbl(mds.Tables(0).Rows(m_intI).Item("SumVal"))
                            m_fltSumVal = m_fltSumVal + m_fltVal
                        Else
                            m_fltVal = 0
                        End If
                        m_itemRows.SubItems.Add(Trim(m_fltVal.ToString))

                        If IsDBNull(mds.Tables(0).Rows(m_intI).Item("SumPay")) = False Then
                            m_fltVal = CDbl(mds.Tables(0).Rows(m_intI).Item("SumPay"))
                            m_fltSumPay = m_fltSumPay + m_fltVal
                        Else
                            m_fltVal = 0
                        End If
                        m_itemRows.SubItems.Add(Trim(m_fltVal.ToString))

                        ListViewD.Items.Add(m_itemRows)

                    Next

                    ' The totals are written only when the query returned rows. Otherwise the
                    ' summary row keeps its blank placeholders.
                    ListViewD.Items(0).SubItems(1).Text = Trim(m_fltSumVal.ToString)
                    ListViewD.Items(0).SubItems(2).Text = Trim(m_fltSumPay.ToString)
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub


    Private Sub CheckBoxD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxD.CheckedChanged
        On Error GoTo ErrHand

        If CheckBoxD.Checked = True Then
            ' The list is refilled only when the panel is being shown from a hidden state. Ticking
            ' the box while the panel is already visible does not query again.
            If ToolDay.Visible = False Then
                ' The flag stops ListViewD_SelectedIndexChanged from calling RefershConsumeMain
                ' while rows are being added.
                m_blnIsFristRefresh = True
                RefreshDaySum()
                m_blnIsFristRefresh = False

                If ToolDay.Expanded = False Then
                    ToolDay.Expanded = True
                End If
            End If

            ToolDay.Visible = True
            ListViewD.Focus()
        Else
            ToolDay.Visible = False
            ListViewT1.Focus()
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListViewD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewD.SelectedIndexChanged
        ' Selection changes during the first fill are ignored. Every other selection change
        ' refreshes the main consumption list.
        If m_blnIsFristRefresh = True Then Exit Sub
        RefershConsumeMain()
    End Sub

    Private Sub ToolDay_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolDay.ExpandedChanged
        On Error GoTo ErrHand

        If e.NewExpandedValue = True Then
            ToolDay.TitleStyle.BackColor1.Color = Color.AntiqueWhite
            ' Expanded the panel is 230 wide at Left 651, set in ExpandedChanging. Collapsed it is
            ' 120 wide at Left 760, so the right edge stays near 880 in both states.
            ToolDay.Width = 230
        Else

            ToolDay.Width = 120
            ToolDay.Left = 760
            ToolDay.TitleStyle.BackColor1.Color = Color.DarkKhaki
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ToolDay_ExpandedChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolDay.ExpandedChanging
        On Error GoTo ErrHand

        If e.NewExpandedValue = True Then
            ' Left is moved before expansion starts, so the widened panel grows leftward rather
            ' than past the right edge.
            ToolDay.Left = 651
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand

        Dim m_frmNewRemark As New frmOrderRemarks

        m_frmNewRemark.m_strOrderNo = m_strOrderNo
        m_frmNewRemark.ShowDialog()

        m_frmNewRemark.Dispose()
        m_frmNewRemark = Nothing

        ' The caret is reset to the start of TextBoxA3 before it takes focus back from the remarks
        ' dialog.
        If TextBoxA3.Enabled = True Then
            TextBoxA3.SelectionStart = 0
            TextBoxA3.SelectionLength = 0
            TextBoxA3.Focus()
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListViewT1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewT1.DoubleClick
        On Error GoTo ErrHand

        If ListViewT1.Items.Count > 0 Then
            If ListViewT1.SelectedItems.Count > 0 Then
                ' Only rows whose third column reads "预付款" react to a double-click, and they do so
                ' by running ButtonB8's handler, provided ButtonB8 is enabled.
                If ListViewT1.SelectedItems(0).SubItems(2).Text = "预付款" Then
                    If ButtonB8.Enabled = True Then
                        ButtonB8_Click(sender, e)
                    End If
                End If
            End If
        End If

        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
