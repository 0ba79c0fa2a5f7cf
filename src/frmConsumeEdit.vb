' A DotNetBar form for entering a new charge or payment against an order, or for viewing an
' existing one. Load reads the order's state, server time and customer numbers through
' GetOrderInform, fills the payment list through InitBasicItem, then sets button visibility by
' mode. RefreshShowItem lays out the item and payment panels and sizes the form from them. The
' queries share the module-level sqlstr and mds, and each one clears mds before and after use.
' Button1 saves, may auto-trigger a print button, sets m_blnUpdateFlag and closes.
Imports DevComponents.DotNetBar

Partial Public Class frmConsumeEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents Button9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBox0 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button10 As System.Windows.Forms.Button

    ''' <summary>
    ''' True opens the form in entry mode; False opens it read-only, loads the stored record and
    ''' lets RefreshShowItem work out which panels to show.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    Public m_strBListNo As String
    Public m_strListNo As String
    ''' <summary>
    ''' The caller sets these two flags for a new entry; for a viewed entry RefreshShowItem
    ''' overwrites both from the item name and the amount in TextBox8.
    ''' </summary>
    Public m_blnShowSocre As Boolean '------显示消费的信息
    Public m_blnShowPayFor As Boolean '------显示付款的信息
    Public m_strItemName As String
    Public m_blnReckonAddItem As Boolean '------是否允许在对账后进行消费
    Public m_blnIsCreditUpdate As Boolean
    Private m_blnIsFristRefresh As Boolean = True

    Private m_datServerTime As DateTime
    Private m_fltPayForVal As Double
    Private m_fltRoomPrice As Double '---房价数据
    Private m_blnHaveReckonFlag As Boolean '------是否已经对账的标记
    Private m_strVIPSubNo As String
    Private m_strDefCustomNo As String '---默认客户编号
    ''' <summary>
    ''' Holds the payment reference cut out of TextBox10 on load; a WeChat reference is stored with
    ''' a leading "*" so it can be told apart from a scanned one.
    ''' </summary>
    Private m_strBarCodePayBillNo As String '------条纹码消费记录编号
    Private m_blnItemIsReckonFlag As Boolean '----入账的项目是否对账有

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to the handler, which re-enables Button1 so the user can try
        ' again.
        On Error GoTo ErrorHandle
        ' Button1 is disabled during the save, so a second click or an F1 press arriving mid-save
        ' does nothing.
        If Button1.Enabled = False Then
            Exit Sub '---不重复执行
        End If
        Button1.Enabled = False

        '----------------------------判断输入是否合法
        Dim fltVal As Double
        fltVal = main_ParamList.StringToDouble(TextBox5.Text)
        ' A negative amount in TextBox5 has its sign flipped and is rounded to two places, so
        ' "-12.5" becomes "12.5"; TextBox6 is negated in the same step.
        If fltVal < 0 Then
            TextBox5.Text = Math.Round(-fltVal, 2).ToString
            fltVal = main_ParamList.StringToDouble(TextBox6.Text)
            TextBox6.Text = Math.Round(-fltVal, 2).ToString
        End If
        ' If SaveScoreInform returns False the form stays open with Button1 usable again, and
        ' m_blnUpdateFlag keeps the False set on load.
        If SaveScoreInform(False) = False Then '--------对账变更时发生错误
            Button1.Enabled = True
            Button1.Focus()
            Exit Sub
        End If
        ' Auto-printing runs only when a list number is set. A visible Button4 takes priority over
        ' Button3 and is tagged "1" first; its handler is called only when prepay auto-show is on
        ' and the chosen payment type allows auto-print.
        If m_strListNo.Length > 0 Then
            If Button4.Visible = True Then
                Button4.Tag = "1"
                If main_ParamList.m_blnPrepayAutoShowFlag = True Then
                    If (main_ParamList.GetPayForTypeAutoPrint(Trim(ComboBox1.Text)) = True) Then
                        Call Button4_Click(sender, e)
                    End If
                End If
            Else
                If Button3.Visible = True Then
                    If main_ParamList.m_blnScoreAutoShowPrintFlag = True Then
                        Call Button3_Click(sender, e)
                    End If
                End If
            End If
        End If

        ' Left True as the form closes so code holding the form can tell a save happened; Load
        ' resets it to False.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
ErrorHandle:
        Button1.Enabled = True
        Button1.Focus()
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmConsumeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc, F1 and F4 run the Cancel, Save and ButtonA handlers, but only while that button is
        ' enabled, so keys cannot bypass a disabled button.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.F4 Then
            If ButtonA.Enabled = True Then
                Call ButtonA_Click(sender, e)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub GetOrderInform()
        On Error GoTo ErrorHandle

        ' Defaults are set before the query so a failed or empty lookup leaves the order treated
        ' as not reconciled, timed by the local clock, with empty VIP and customer numbers.
        m_blnHaveReckonFlag = False
        m_datServerTime = Now()
        m_strVIPSubNo = ""
        m_strDefCustomNo = ""

        ' GETDATE() is read in the same query so the time shown and used later comes from the
        ' database server, not this machine.
        sqlstr = "SELECT Order_State,GETDATE() AS SerTime,Vip_SubNo,Custom_No"
        sqlstr += " FROM TR_Order_Inform"
        ' Single quotes in the order number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr += " WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) = False Then
                        ' An order state of 3 is the only value that marks the order as
                        ' reconciled.
                        If mds.Tables(0).Rows(0).Item("Order_State") = 3 Then
                            m_blnHaveReckonFlag = True
                        End If
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SerTime")) = False Then
                        m_datServerTime = mds.Tables(0).Rows(0).Item("SerTime")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Vip_SubNo")) = False Then
                        m_strVIPSubNo = Trim(mds.Tables(0).Rows(0).Item("Vip_SubNo"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_No")) = False Then
                        m_strDefCustomNo = Trim(mds.Tables(0).Rows(0).Item("Custom_No"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Sub
ErrorHandle:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub frmConsumeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandle

        Call SetFormIcon(Me)
        Call InitBasicItem()
        Call GetOrderInform()
        m_fltRoomPrice = 0

        If Trim(m_strBListNo) = "" Then
            ' A missing sub-list number shows as "0", and a missing room becomes "主单", which
            ' RefreshShowItem checks before looking up a room deposit.
            m_strBListNo = "0"
        End If
        If Trim(m_strRoomNo) = "" Then
            m_strRoomNo = "主单"
        End If

        TextBox1.Text = ""
        TextBox2.Text = Trim(m_strItemName)
        TextBox2.Tag = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = "1"
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        m_fltPayForVal = 0
        CheckBox1.Tag = "0"
        CheckBox0.Checked = False
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False

        LabelT1.Text = Trim(m_strRoomNo)
        LabelT2.Text = Trim(m_strOrderNo)
        LabelT3.Text = Trim(m_strBListNo)
        LabelT4.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
        LabelT5.Text = Trim(main_ParamList.m_strUserName)
        Button5.Visible = False
        ButtonB1.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        Button9.Visible = False
        ' Button9 shares Button8's position; the two are never both turned on by this code.
        Button9.Top = Button8.Top
        ButtonX1.Visible = False

        If m_blnIsNewFlag = True Then
            Button1.Enabled = True
            ButtonC.Visible = False
            Button10.Visible = False
            Me.Text = "入账操作"
            ' Button5 appears only under credit type 1 and only for a payment-only entry; the
            ' branch after this and the reconciled check can still hide it again.
            If main_ParamList.m_intPayForCreditType = 1 Then
                If m_blnShowSocre = False And m_blnShowPayFor = True Then
                    Button5.Visible = True
                Else
                    Button5.Visible = False
                End If
            End If
            If m_blnShowSocre = False And m_blnShowPayFor = True Then
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
            Else
                If m_blnShowPayFor = True Then Button8.Visible = True
                Button5.Visible = False
            End If
            If m_blnHaveReckonFlag = True Then
                Button5.Visible = False
                ' After reconciliation ButtonB1 is offered only when adding charges after
                ' reconciliation is allowed and the order has a VIP sub-number.
                If m_blnReckonAddItem = True Then '---已经对账的时候，充许再次消费
                    If Trim(m_strVIPSubNo).Length > 0 Then
                        ButtonB1.Visible = True
                    End If
                End If
            End If
        Else
            Me.Text = "账目查看"
            Button1.Enabled = False
            ButtonC.Visible = True
            Button10.Visible = True
            Call GetScoreInform()

            ' The reference is the text between "[/" and "/]" in TextBox10. For
            ' "abc[/1234567890123456/]x", "[/" is found at 4, Mid from 6 leaves
            ' "1234567890123456/]x", "/]" is found at 17, and the first 16 characters are kept;
            ' since 16 exceeds 15, Button9 is shown.
            If Trim(ComboBox1.Text) = "扫码支付" Then
                Dim strTmp As String
                Dim aa, bb As Integer
                strTmp = Trim(TextBox10.Text)
                aa = InStr(strTmp, "[/")
                bb = InStr(strTmp, "/]")
                If aa > 0 Then
                    strTmp = Mid(strTmp, aa + 2)
                    aa = InStr(strTmp, "/]")
                    If aa > 0 Then
                        strTmp = Mid(strTmp, 1, aa - 1)
                        If strTmp.Length > 15 Then
                            m_strBarCodePayBillNo = strTmp
                            Button9.Visible = True
                        End If
                    End If
                End If
            End If

            If Trim(ComboBox1.Text) = "微信支付" Then
                Dim strTmp As String
                Dim aa, bb As Integer
                strTmp = Trim(TextBox10.Text)
                aa = InStr(strTmp, "[/*")
                bb = InStr(strTmp, "*/]")
                If aa > 0 Then
                    strTmp = Mid(strTmp, aa + 3)
                    aa = InStr(strTmp, "*/]")
                    If aa > 0 Then
                        strTmp = Mid(strTmp, 1, aa - 1)
                        If strTmp.Length > 15 Then
                            m_strBarCodePayBillNo = "*" & strTmp
                            Button9.Visible = True
                        End If
                    End If
                End If
            End If

            If Trim(ComboBox1.Text) = "挂账" Then
                ' ButtonX1 is shown just above Button4 only when no matching credit record is
                ' found, including when the lookup fails and returns 0.
                If GetHangDubtListNo() < 1 Then
                    ButtonX1.Top = Button4.Top - 10 - ButtonX1.Height
                    ButtonX1.Visible = True
                End If
            End If

        End If

        ' A reconciled order disables Button9 and Button10 in both modes.
        If m_blnHaveReckonFlag = True Then
            Button9.Enabled = False
            Button10.Enabled = False
        End If

        Call RefreshShowItem()
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Looks for a credit-list row for this charge and returns its ListNo, or 0 when there is no
    ''' row, the value is null or not positive, or the query fails.
    ''' </summary>
    Private Function GetHangDubtListNo() As Long
        On Error GoTo ErrorHandle

        GetHangDubtListNo = 0

        Dim blnIsTrue As Boolean '------是否本类型已经挂账
        blnIsTrue = False

        Dim datTmp As DateTime
        Dim fltScore As Double

        datTmp = main_ParamList.StringToDate(LabelT4.Text)
        ' The cutoff is four minutes before the time shown in LabelT4, cut to whole minutes;
        ' 10:07:30 gives a cutoff of 10:03, so only rows traded after that minute match.
        datTmp = datTmp.AddMinutes(-4)
        fltScore = main_ParamList.StringToDouble(TextBox8.Text)

        sqlstr = "SELECT ListNo FROM TR_Custom_Dubt_List WHERE TradeTime>'" & datTmp.ToString("yyyy-MM-dd HH:mm") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' The amount is matched by exact numeric equality to TextBox8's value. Val turns an empty
        ' list number into 0, so the SQL stays valid.
        sqlstr += " And ScoreValue=" & Trim(fltScore.ToString)
        sqlstr += " And ConsumeListNo=" & CStr(Val(Trim(m_strListNo)))
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                        If mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                            GetHangDubtListNo = mds.Tables(0).Rows(0).Item("ListNo")
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If

        Exit Function
ErrorHandle:
        Err.Clear()
        Exit Function
    End Function

    Private Sub RefreshShowItem()
        On Error GoTo ErrorHandle

        Dim strItemName As String
        Dim fltScore As Double
        strItemName = Trim(TextBox2.Text)
        fltScore = main_ParamList.StringToDouble(TextBox8.Text)

        ' For a viewed entry, the three names 预付款, 预订金 and 总结账 mean payment only; any other item
        ' shows the charge section, plus payment when TextBox8 holds a non-zero amount.
        If m_blnIsNewFlag = False Then

            m_blnShowPayFor = False
            m_blnShowSocre = False
            If strItemName = "预付款" Or strItemName = "预订金" Or strItemName = "总结账" Then
                m_blnShowPayFor = True
            Else
                m_blnShowSocre = True
                If fltScore <> 0 Then
                    m_blnShowPayFor = True
                End If
            End If
        Else
            ' For a new 预付款 entry on a real room (not the "主单" default), TextBox8 is prefilled
            ' with that room's deposit value.
            If strItemName = "预付款" And m_strRoomNo.Length > 0 And m_strRoomNo <> "主单" Then
                TextBox8.Text = GetRoomDispotValue()
            End If
        End If

        ' Three layouts. With both sections, B sits under A and C under B. With charge only, B is
        ' hidden and C moves up to B's slot. With payment only, A is hidden and B moves to the
        ' top. If neither flag is set, the panels keep their positions.
        If m_blnShowSocre = True And m_blnShowPayFor = True Then
            ItemPanelA.Top = 8
            ItemPanelB.Top = 251
            ItemPanelC.Top = 345
            ItemPanelA.Visible = True
            ItemPanelB.Visible = True
            Button3.Visible = True
            Button4.Visible = True
            ButtonA.Enabled = True
            TextBox8.Enabled = False
            TextBox9.Text = "已付"
            TextBox9.Enabled = False
        ElseIf m_blnShowSocre = True Then
            ItemPanelA.Top = 8
            ItemPanelB.Top = 251
            ItemPanelC.Top = 251
            ItemPanelA.Visible = True
            ItemPanelB.Visible = False
            Button3.Visible = True
            Button4.Visible = False
            ButtonA.Enabled = True
            TextBox8.Enabled = False
        ElseIf m_blnShowPayFor = True Then
            ItemPanelA.Top = 8
            ItemPanelB.Top = 8
            ItemPanelC.Top = 165
            ItemPanelA.Visible = False
            ItemPanelB.Visible = True
            Button3.Visible = False
            Button4.Visible = True
            ButtonA.Enabled = False

            ' A payment-only entry fills the item fields with fixed values, and the Tag gets a
            ' short code for each of the three known item names; any other name leaves the Tag as
            ' it was.
            TextBox1.Text = "X0001"
            TextBox2.Text = Trim(m_strItemName)
            TextBox3.Text = "系统"
            TextBox4.Text = "份"
            Select Case m_strItemName
                Case "预付款"
                    TextBox2.Tag = "YFK"
                Case "预订金"
                    TextBox2.Tag = "YDJ"
                Case "总结账"
                    TextBox2.Tag = "ZJZ"
            End Select

            TextBox8.Enabled = True
            If m_blnIsNewFlag = True Then
                ' With automatic bill numbering, TextBox9 is locked and shows the next number, one
                ' past the current counter; otherwise the user types it.
                If main_ParamList.m_blnPayForBillAutoList = True Then
                    TextBox9.Enabled = False
                    TextBox9.Text = Trim((main_ParamList.m_lngPayForBillNowListNo + 1).ToString)
                Else
                    TextBox9.Enabled = True
                End If
            Else
                TextBox9.Enabled = True
            End If
        End If
        ' New entries have the print buttons disabled until saved; viewed entries have ButtonA
        ' disabled regardless of the layout chosen above.
        If m_blnIsNewFlag = True Then
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            ButtonA.Enabled = False
        End If

        If m_blnItemIsReckonFlag = True Then Button10.Visible = False
        ' ItemPanelD is stretched to end where ItemPanelC ends, and the form is 35 pixels taller
        ' than that. If C's top is 165, its height 80 and D's top 0, D becomes 245 tall and the
        ' form 280, which is under 500, so the form is shifted 100 pixels down.
        ItemPanelD.Height = ItemPanelC.Top + ItemPanelC.Height - ItemPanelD.Top
        Me.Height = ItemPanelD.Top + ItemPanelD.Height + 35
        If Me.Height < 500 Then Me.Top = Me.Top + 100
        Exit Sub
ErrorHandle:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        ' The blank first entry lets the combo show no payment type, and the loaded names start at
        ' index 1.
        ComboBox1.Items.Add("")

        Dim aa, bb As Integer
        Dim strName As String
        Dim strItemName As String

        ' The list is filled from the caller's m_blnShowPayFor before RefreshShowItem recomputes
        ' it. The query takes this chain's or global payment types, leaving out 会员卡 and 挂账.
        If m_blnShowPayFor = True Then
            sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='')"
            sqlstr += " AND Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账'"
            sqlstr += " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"

            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    aa = mds.Tables(0).Rows.Count
                    If aa > 0 Then
                        For bb = 0 To aa - 1
                            If IsDBNull(mds.Tables(0).Rows(bb).Item("Item_Type")) = False Then
                                strName = Trim(mds.Tables(0).Rows(bb).Item("Item_Type"))
                            Else
                                strName = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(bb).Item("Item_Name")) = False Then
                                strItemName = Trim(mds.Tables(0).Rows(bb).Item("Item_Name"))
                            Else
                                strItemName = ""
                            End If
                            ComboBox1.Items.Add(strItemName)
                        Next
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' Reading index 1 raises an error when no payment types were loaded; the handler clears
        ' it, and ComboBox1 is still reset to blank only on the success path.
        strItemName = Trim(ComboBox1.Items(1))
        ComboBox1.Text = ""

        Exit Sub
ErrorHandle:
        Err.Clear()
        Exit Sub
    End Sub

End Class
