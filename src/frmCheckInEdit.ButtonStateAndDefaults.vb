' Sets up this check-in form's control state and default values. RefreshButtonEnabled enables
' nearly every control, then narrows that set by the read-only flag, the new-bill flag, the room
' status in LabelR2, the bill status in LabelT2, the bill number and GetUserLimits permission
' keys, and finally masks guest fields on cancelled or completed bills. InitBillDateTime fills
' default times for a new bill and computes the default checkout time in m_datDefOneDayTime.
' InitBasicItem loads lookup lists from TR_Basic_Item into the combo boxes and picks default
' entries for new bills. All three read m_blnNewFlag, and RefreshButtonEnabled compares DateTime2
' with m_datServerTime, which InitBillDateTime refreshes only for new bills.
Imports System.Data.SqlClient
Imports TDialogView
Imports SyncHotelInfo
Imports Newtonsoft.Json
Imports RoomInterface.RoomView

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Works in layers, and later layers win: first a broad enable, then status-based disabling,
    ''' then bill-number and permission checks. Most later steps only switch controls off, so moving
    ''' a block changes which rule prevails.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        ' Any runtime error jumps to ErrorHandler, which clears it, so the remaining steps are
        ' skipped and controls keep whatever state they had reached.
        On Error GoTo ErrorHandler
        ' Without a linked server nothing is touched, and every control keeps its previous state.
        If Not m_blnHaveLinkServer Then
            Exit Sub
        End If
        Button1.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = True
        Button7.Enabled = True
        Button8.Enabled = True
        Button9.Enabled = True
        Button10.Enabled = True
        Button11.Enabled = True
        Button12.Enabled = True
        ButtonR1.Enabled = True
        ButtonR2.Enabled = True
        ButtonR3.Enabled = True
        ButtonR4.Enabled = True

        ButtonX2.Enabled = True
        ButtonX5.Enabled = True
        ButtonX6.Enabled = True
        ButtonX7.Enabled = True
        ' ButtonX9 starts disabled. Only the 预订 and 入住 bill statuses below turn it on, and a bill
        ' number of "0" turns it off again.
        ButtonX9.Enabled = False
        ButtonX8.Enabled = True
        ButtonX10.Enabled = True

        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        CheckBox6.Enabled = False
        ItemRoom1.Enabled = True
        ItemRoom2.Enabled = True
        ItemRoom3.Enabled = True
        ItemRoom4.Enabled = True
        Me.TabControlRoom1.Enabled = True

        ' Button13 and ButtonS1 start disabled. ButtonS1 is enabled for the 入住 and 完成 bill
        ' statuses, and Button13 only for 入住 when permission men_bar346 is held.
        Button13.Enabled = False
        ButtonS1.Enabled = False

        ' Element 6 of m_blnReportCheckFlag alone decides whether TextBox3 is editable.
        If main_ParamList.m_blnReportCheckFlag(6) Then
            TextBox3.Enabled = True
        Else
            TextBox3.Enabled = False
        End If
        ' ButtonX8 and ButtonX10 are shown only when both the global parameter and this form's own
        ' flag are true. Their Enabled state is set separately.
        If main_ParamList.m_blnBreakFastEnabled Then
            If m_blnCanBreakFastFlag Then
                ButtonX8.Visible = True
            Else
                ButtonX8.Visible = False
            End If
        Else
            ButtonX8.Visible = False
        End If
        If main_ParamList.m_blnCarParkingEnabled Then
            If m_blnCanCarParkingFlag Then
                ButtonX10.Visible = True
            Else
                ButtonX10.Visible = False

            End If
        Else
            ButtonX10.Visible = False

        End If
        ' In read-only mode the editing buttons are disabled, Button11 stays enabled, and the
        ' method returns at once. The panel, bill-number, permission, price and masking steps
        ' below never run. Button9, ButtonX2, ButtonX8 and ButtonX10 keep the baseline state set
        ' above.
        If m_blnReadOnlyFlag Then
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button8.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = True
            Button12.Enabled = False
            ButtonR1.Enabled = False
            ButtonR2.Enabled = False
            ButtonR3.Enabled = False
            ButtonR4.Enabled = False

            ButtonX5.Enabled = False
            ButtonX6.Enabled = False
            ButtonX7.Enabled = False
            Exit Sub
        End If
        ' A new bill disables the actions listed here but does not return, so the room-status,
        ' permission and price rules below still apply to it.
        If m_blnNewFlag Then
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button7.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
            ButtonR1.Enabled = False
            ButtonR2.Enabled = False
            ButtonR3.Enabled = False
            ButtonR4.Enabled = False

            ButtonX6.Enabled = False
            ButtonX7.Enabled = False
            ButtonX8.Enabled = False
            ButtonX10.Enabled = False

        Else
            ' A room in 预订 status hides tabs 1 and 2 and returns early. Button1, Button5 and
            ' Button11 stay enabled, and the permission checks further down are skipped.
            If Trim(LabelR2.Text) = "预订" Then
                SuperTabControl1.Tabs(1).Visible = False
                SuperTabControl1.Tabs(2).Visible = False
                Button3.Enabled = False
                Button4.Enabled = False
                Button6.Enabled = False
                Button7.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False
                Button10.Enabled = False
                Button12.Enabled = False
                ButtonR1.Enabled = False
                ButtonR2.Enabled = False
                ButtonR3.Enabled = False
                ButtonR4.Enabled = False

                Exit Sub
            End If

            ' For any other room status, the bill status in LabelT2 decides the next adjustments.
            ' A status not listed here leaves the baseline unchanged.
            Select Case Trim(LabelT2.Text)
                Case "预订"
                    Button10.Enabled = False
                    ButtonX9.Enabled = True
                Case "入住"
                    CheckBox6.Enabled = True
                    ButtonX9.Enabled = True
                    ' The permission key consulted depends on CheckBox2's current state:
                    ' men_bar350 when it is unchecked and men_bar351 when it is checked.
                    If CheckBox2.Checked = False Then
                        If GetUserLimits("men_bar350") Then
                            CheckBox2.Enabled = True
                        Else
                            CheckBox2.Enabled = False
                        End If
                    Else
                        If GetUserLimits("men_bar351") Then
                            CheckBox2.Enabled = True
                        Else
                            CheckBox2.Enabled = False
                        End If
                    End If

                    If GetUserLimits("men_bar346") Then
                        Button13.Enabled = True
                    End If
                    ButtonS1.Enabled = True
                ' The 取消 and 完成 statuses disable almost the same set as read-only mode but do not
                ' return. The rules after this Select still run, and 完成 additionally re-enables
                ' ButtonS1.
                Case "取消"
                    Button1.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    Button8.Enabled = False
                    Button10.Enabled = False
                    Button11.Enabled = True
                    Button12.Enabled = False
                    ButtonR1.Enabled = False
                    ButtonR2.Enabled = False
                    ButtonR3.Enabled = False
                    ButtonR4.Enabled = False

                    ButtonX5.Enabled = False
                    ButtonX6.Enabled = False
                    ButtonX7.Enabled = False
                    ButtonX8.Enabled = False
                    ButtonX10.Enabled = False
                Case "完成"
                    Button1.Enabled = False
                    Button3.Enabled = False
                    Button4.Enabled = False
                    Button5.Enabled = False
                    Button6.Enabled = False
                    Button7.Enabled = False
                    Button8.Enabled = False
                    Button10.Enabled = False
                    Button11.Enabled = True
                    Button12.Enabled = False
                    ButtonR1.Enabled = False
                    ButtonR2.Enabled = False
                    ButtonR3.Enabled = False
                    ButtonR4.Enabled = False

                    ButtonX5.Enabled = False
                    ButtonX6.Enabled = False
                    ButtonX7.Enabled = False
                    ButtonS1.Enabled = True
                    ButtonX8.Enabled = False
                    ButtonX10.Enabled = False

                    ' ButtonF3 is only ever made visible here. This method never hides it.
                    If m_blnCanModifyRemarks Then
                        ButtonF3.Visible = True

                    End If
            End Select
        End If
        ' The panels and ItemRoom3/4 are re-enabled on every call, so only the current room status
        ' decides them. Of the statuses listed, only 退房 and 取消 disable them.
        Panel1.Enabled = True
        Panel2.Enabled = True
        ItemRoom3.Enabled = True
        ItemRoom4.Enabled = True

        Select Case Trim(LabelR2.Text)
            Case "预排"
            Case "预订"
            Case "入住"

            Case "退房"
                Panel1.Enabled = False
                Panel2.Enabled = False
                ItemRoom3.Enabled = False
                ItemRoom4.Enabled = False
            Case "取消"
                Panel1.Enabled = False
                Panel2.Enabled = False
                ItemRoom3.Enabled = False
                ItemRoom4.Enabled = False

        End Select


        ' A bill number of "0" is applied after the status rules, so it overrides any enabling
        ' they did for these controls, including the room tab control.
        If m_strBListNo = "0" Then
            Button5.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
            ButtonX6.Enabled = False
            ButtonX7.Enabled = False
            ButtonX9.Enabled = False
            ItemRoom1.Enabled = False
            ItemRoom2.Enabled = False
            ItemRoom3.Enabled = False
            ItemRoom4.Enabled = False
            TabControlRoom1.Enabled = False
        End If
        '权限
        If GetUserLimits("men_bar353") = False Then
            ' The Tag mirrors the permission result: "1" when men_bar353 is held, and cleared
            ' otherwise.
            CheckBox1.Enabled = False
            CheckBox1.Tag = ""
        Else
            CheckBox1.Enabled = True
            CheckBox1.Tag = "1"
        End If
        ' Keeps CheckBox1 and CheckBox2 mutually exclusive. If both arrive checked, this test
        ' clears CheckBox2 first, so the next test finds it unchecked and CheckBox1 wins.
        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
            ' This runs after the 入住 case and overrides any permission-based enabling of
            ' CheckBox2.
            CheckBox2.Enabled = False
        End If
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
        End If
        ' DateTime4 is editable only with permission men_bar352.
        If GetUserLimits("men_bar352") Then
            DateTime4.Enabled = True
        Else
            DateTime4.Enabled = False
        End If
        If GetUserLimits("men_bar343") = False Then
            ' The following permission checks can only disable. A control already disabled by
            ' status or bill number stays disabled even when the permission is held.
            ButtonR3.Enabled = False
        End If
        If GetUserLimits("men_bar355") = False Then
            Button5.Enabled = False
        End If
        If GetUserLimits("men_bar384") = False Then
            Button9.Enabled = False
        End If
        '检查是否能修改价格
        m_blnCanInputPrice = True
        ' Price entry is reset to allowed on every call and then narrowed. A checked CheckBox1
        ' locks TextBox2 but leaves m_blnCanInputPrice true, while a missing men_bar344 clears
        ' both.
        TextBox2.Enabled = True
        ButtonX2.Enabled = True
        If CheckBox1.Checked Then
            TextBox2.Enabled = False
        End If
        If GetUserLimits("men_bar344") = False Then
            m_blnCanInputPrice = False
            TextBox2.Enabled = False
        End If
        If GetUserLimits("men_bar345") = False Then
            ButtonX2.Enabled = False
        End If
        ' For existing bills, a time-based lock applies. A check-in on a different calendar day
        ' than the server date needs men_bar349. A same-day check-in older than
        ' m_intTempTimeSitedMinute needs men_bar347. Example: with a threshold of 30, a check-in
        ' at 10:00 and a server time of 10:45, DateDiff gives 45, which exceeds 30, so men_bar347
        ' is required.
        If Not m_blnNewFlag Then
            If DateTime2.Value.Date <> m_datServerTime.Date Then
                If GetUserLimits("men_bar349") = False Then
                    m_blnCanInputPrice = False
                    TextBox2.Enabled = False
                    ButtonX2.Enabled = False
                End If

            Else
                If DateDiff(DateInterval.Minute, DateTime2.Value, m_datServerTime) > main_ParamList.m_intTempTimeSitedMinute Then
                    If GetUserLimits("men_bar347") = False Then
                        m_blnCanInputPrice = False
                        TextBox2.Enabled = False
                        ButtonX2.Enabled = False
                    End If
                End If
            End If
        End If
        ' Cancelled or completed bills keep each guest field's original text in its Tag and
        ' display the CreateGuestInformPSW result instead. The first argument, 0 to 3, selects the
        ' treatment per field kind. The original survives in Tag only if this runs once per loaded
        ' value, because a second run copies the transformed text into Tag.
        If Trim(LabelT2.Text) = "取消" Or Trim(LabelT2.Text) = "完成" Then
            TextBoxM1.Tag = TextBoxM1.Text
            TextBoxM1.Text = main_ParamList.CreateGuestInformPSW(0, TextBoxM1.Text)
            TextBoxM2.Tag = TextBoxM2.Text
            TextBoxM2.Text = main_ParamList.CreateGuestInformPSW(1, TextBoxM2.Text)
            TextBoxM4.Tag = TextBoxM4.Text
            TextBoxM4.Text = main_ParamList.CreateGuestInformPSW(2, TextBoxM4.Text)
            TextBoxM5.Tag = TextBoxM5.Text
            TextBoxM5.Text = main_ParamList.CreateGuestInformPSW(3, TextBoxM5.Text)

            TextBoxA1.Tag = TextBoxA1.Text
            TextBoxA1.Text = main_ParamList.CreateGuestInformPSW(0, TextBoxA1.Text)
            TextBoxA2.Tag = TextBoxA2.Text
            TextBoxA2.Text = main_ParamList.CreateGuestInformPSW(1, TextBoxA2.Text)
            TextBoxA4.Tag = TextBoxA4.Text
            TextBoxA4.Text = main_ParamList.CreateGuestInformPSW(2, TextBoxA4.Text)
            TextBoxA3.Tag = TextBoxA3.Text
            TextBoxA3.Text = main_ParamList.CreateGuestInformPSW(3, TextBoxA3.Text)

            TextBoxB1.Tag = TextBoxB1.Text
            TextBoxB1.Text = main_ParamList.CreateGuestInformPSW(0, TextBoxB1.Text)
            TextBoxB2.Tag = TextBoxB2.Text
            TextBoxB2.Text = main_ParamList.CreateGuestInformPSW(1, TextBoxB2.Text)
            TextBoxB4.Tag = TextBoxB4.Text
            TextBoxB4.Text = main_ParamList.CreateGuestInformPSW(2, TextBoxB4.Text)
            TextBoxB3.Tag = TextBoxB3.Text
            TextBoxB3.Text = main_ParamList.CreateGuestInformPSW(3, TextBoxB3.Text)

            ' The MB fields use only treatments 0 and 2.
            TextBoxMB2.Tag = TextBoxMB2.Text
            TextBoxMB2.Text = main_ParamList.CreateGuestInformPSW(0, TextBoxMB2.Text)
            TextBoxMB3.Tag = TextBoxMB3.Text
            TextBoxMB3.Text = main_ParamList.CreateGuestInformPSW(2, TextBoxMB3.Text)
        End If
        Exit Sub
' Errors are cleared and discarded, leaving controls partly updated.
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' For a new bill, sets one day, reads the server time into m_datServerTime and DateTime2, and
    ''' sets DateTime3 to 23.99 hours after midnight, which is 23:59:24. It then computes the
    ''' default checkout time for both new and existing bills.
    ''' </summary>
    Private Sub InitBillDateTime()
        '初始化日期时间

        On Error GoTo ErrorHandler
        If m_blnNewFlag Then
            TextBox1.Text = "1"
            TextBoxMB6.Text = "1"
            m_datServerTime = GetServerDate()
            DateTime2.Value = m_datServerTime
            DateTime3.Value = m_datServerTime.Date.AddHours(23.99)
            DateTimeMB1.Value = DateTime3.Value
        End If
        Dim intDay As Integer
        intDay = mdlPublic.main_ParamList.StringToLong(TextBox1.Text)
        '计算天数和日期
        '计算消费日期
        Dim datCurBeginTime As Date
        Dim datDefEndTime As Date
        Dim datDefOneDayTime As Date
        ' Both times are placed on the fixed date 2001-01-01, so the comparison depends only on
        ' the time of day.
        datCurBeginTime = CDate("2001-01-01 " & DateTime2.Value.ToString("HH:mm:ss"))
        datDefEndTime = CDate("2001-01-01 " & main_ParamList.m_datMorningEndTime.ToString("HH:mm:ss"))
        ' A check-in later in the day than m_datMorningEndTime gets its default checkout on the
        ' next day at m_datCheckOutDefaultTime. An earlier check-in gets the same day. Example:
        ' with a morning end of 06:00 and a checkout time of 12:00, a check-in at 14:30 gives
        ' 12:00 tomorrow, while one at 03:00 gives 12:00 today.
        If datCurBeginTime > datDefEndTime Then
            '大于夜晚时间则为第二天早上默认时间
            datDefOneDayTime = DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss")
            datDefOneDayTime = datDefOneDayTime.AddDays(1)
        Else
            '否则为当日默认时间
            datDefOneDayTime = DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm:ss")
        End If
        ' Stored on every call, including for existing bills, using whatever DateTime2 currently
        ' holds.
        m_datDefOneDayTime = datDefOneDayTime
        If m_blnNewFlag Then
            DateTime4.Value = datDefOneDayTime
            DateTimeMB1.Value = datDefOneDayTime
            ' After an early-morning check-in the default checkout is today, so 23:59:24 today
            ' would fall after it. DateTime3 is therefore moved back one day. Example: check-in at
            ' 03:00 gives a checkout of 12:00 today, and DateTime3 becomes 23:59:24 yesterday.
            If DateTime3.Value > DateTime4.Value Then
                DateTime3.Value = DateTime3.Value.AddDays(-1)
            End If
        End If


        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the lookup combo boxes from a single query and then applies defaults. Existing
    ''' bills get blank texts, and new bills get preset choices.
    ''' </summary>
    Private Sub InitBasicItem()
        '初始化基本表
        On Error GoTo ErrorHandler
        '初始化客源\国籍\民族\证件类型
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        ComboBoxA2.Items.Clear()
        ComboBoxB2.Items.Clear()
        ComboBoxMB1.Items.Clear()
        ComboBoxS1.Items.Clear()
        ComboBox7.Items.Clear()
        ComboBoxA3.Items.Clear()
        ComboBoxB3.Items.Clear()

        ' An empty entry is placed first in each of these lists, ahead of the loaded names.
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        ComboBox4.Items.Add("")
        ComboBox5.Items.Add("")
        ComboBoxA2.Items.Add("")
        ComboBoxB2.Items.Add("")
        ComboBoxMB1.Items.Add("")
        ComboBoxS1.Items.Add("")
        ComboBox7.Items.Add("")
        ComboBoxA3.Items.Add("")
        ComboBoxB3.Items.Add("")

        ComboBoxP1.Items.Clear()
        ' The payment list always starts with 现金. The query below excludes 现金, 会员卡, 挂账 and 扫码支付,
        ' so none of these come from the table.
        ComboBoxP1.Items.Add("现金")


        ' Reads rows for the current chain plus rows with an empty Chain_No, with single quotes
        ' doubled. Sorting by type, OrderNo and name fixes the order in which each list is filled.
        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        sqlstr = sqlstr & "' OR Chain_No='') AND (Item_Type='客源类型' OR Item_Type='国籍' OR Item_Type='民族' OR Item_Type='证件类型' OR Item_Type='预订方式' OR Item_Type='营销员' OR Item_Type='客源渠道' OR (Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' AND Item_Name<>'现金' AND Item_Name<>'扫码支付'))"
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"
        ' mds is a shared form-level DataSet. It is cleared before being replaced and again after
        ' the rows are copied.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intRecordCount As Integer
                intRecordCount = mds.Tables(0).Rows.Count
                If intRecordCount > 0 Then
                    Dim intII As Integer
                    Dim strNAME As String
                    Dim strTYPE As String
                    For intII = 0 To intRecordCount - 1
                        ' A DBNull type or name becomes an empty string. A row with an empty type
                        ' matches no case and is skipped, but an empty name is still added.
                        If Not IsDBNull(mds.Tables(0).Rows(intII)("Item_Type")) Then
                            strTYPE = Trim(mds.Tables(0).Rows(intII)("Item_Type"))
                        Else
                            strTYPE = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intII)("Item_Name")) Then
                            strNAME = Trim(mds.Tables(0).Rows(intII)("Item_Name"))
                        Else
                            strNAME = ""
                        End If
                        Select Case strTYPE
                            Case "客源类型"
                                ComboBox2.Items.Add(strNAME)

                            Case "国籍"
                                ComboBox3.Items.Add(strNAME)

                            ' Ethnicity and ID-type names each feed three combo boxes, one per
                            ' guest section.
                            Case "民族"
                                ComboBox4.Items.Add(strNAME)
                                ComboBoxA3.Items.Add(strNAME)
                                ComboBoxB3.Items.Add(strNAME)

                            Case "证件类型"
                                ComboBox5.Items.Add(strNAME)
                                ComboBoxA2.Items.Add(strNAME)
                                ComboBoxB2.Items.Add(strNAME)

                            Case "预订方式"
                                ComboBoxMB1.Items.Add(strNAME)

                            Case "营销员"
                                ComboBoxS1.Items.Add(strNAME)
                            Case "客源渠道"
                                ComboBox7.Items.Add(strNAME)
                            Case "付款方式"
                                ComboBoxP1.Items.Add(strNAME)
                        End Select
                    Next
                End If
            End If

            mds.Clear()
        End If
        ' Existing bills start with blank selections in these combos. ComboBoxA3 and ComboBoxB3
        ' are not reset in this branch.
        If m_blnNewFlag = False Then
            '如果是旧的话
            ComboBox2.Text = ""
            ComboBox3.Text = ""
            ComboBox4.Text = ""
            ComboBox5.Text = ""
            ComboBoxA2.Text = ""
            ComboBoxB2.Text = ""
            ComboBoxMB1.Text = ""
            ComboBoxS1.Text = ""
            ComboBox7.Text = ""
        Else
            ComboBox2.Text = "散客"
            ComboBox3.Text = "中国"
            ComboBox4.Text = "汉族"
            ComboBox5.Text = "身份证"

            ComboBoxA2.Text = "身份证"
            ComboBoxB2.Text = "身份证"
            ComboBoxMB1.Text = "电话预订"
            ComboBoxS1.Text = ""
            ComboBox7.Text = ""
            ComboBoxA3.Text = "汉族"
            ComboBoxB3.Text = "汉族"
        End If
        ' The payment method defaults to 现金 for both new and existing bills.
        ComboBoxP1.Text = "现金"
        Exit Sub
' Any error is cleared, and the lists keep whatever was added before it.
ErrorHandler:
    Err.Clear()
    End Sub



End Class
