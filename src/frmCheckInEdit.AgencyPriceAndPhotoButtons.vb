Imports System.Management
Imports System.Drawing.Printing
Imports DotNetBarcode
Imports System.Net.Sockets
Imports Newtonsoft.Json

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Pressing Enter moves focus to the next guest field only when that field is enabled.
    ''' Otherwise focus stays put. The handlers below chain the companion fields A1→A4→A2→A3→B1 and
    ''' B1→B4→B2→B3 in the same way.
    ''' </summary>
    Private Sub TextBoxM7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM7.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxM10.Enabled = True Then
                TextBoxM10.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Companion A's chain starts here. Each handler only moves focus. The ID field handler further
    ''' down also fills derived data.
    ''' </summary>
    Private Sub TextBoxA1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxA4.Enabled = True Then
                TextBoxA4.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxA4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxA2.Enabled = True Then
                TextBoxA2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on companion A's ID field both advances focus and derives the address and birth date
    ''' from the ID text.
    ''' </summary>
    Private Sub TextBoxA2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxA3.Enabled = True Then
                TextBoxA3.Focus()
            End If
            ' An address shorter than 5 characters, including an empty one, is replaced by the
            ' area derived from the ID. A longer address typed by the user is kept. This runs even
            ' when TextBoxA3 is disabled.
            If Trim(TextBoxA3.Text).Length < 5 Then
                TextBoxA3.Text = GetManAreaFromManID(Trim(TextBoxA2.Text))
            End If
            ' The birth date is overwritten from the ID on every Enter, whatever was shown before.
            DateTimeA.Value = GetManBorthFromManID(Trim(TextBoxA2.Text))
        End If
    End Sub
    ''' <summary>
    ''' This links companion A's last field to companion B's first field.
    ''' </summary>
    Private Sub TextBoxA3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxB1.Enabled = True Then
                TextBoxB1.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxB4.Enabled = True Then
                TextBoxB4.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxB4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxB2.Enabled = True Then
                TextBoxB2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' This mirrors TextBoxA2_KeyDown for companion B: an address under 5 characters is refilled
    ''' from the ID, and the birth date is always replaced.
    ''' </summary>
    Private Sub TextBoxB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxB3.Enabled = True Then
                TextBoxB3.Focus()
            End If
            If Trim(TextBoxB3.Text).Length < 5 Then
                TextBoxB3.Text = GetManAreaFromManID(Trim(TextBoxB2.Text))
            End If
            DateTimeB.Value = GetManBorthFromManID(Trim(TextBoxB2.Text))
        End If

    End Sub
    '''''客人名单相关
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error GoTo lineerr
        ' A room line number of "0" is the value for which RefreshButtonEnabled disables this
        ' button, so the report is also skipped here.
        If Trim(m_strBListNo) = "0" Then
            Exit Sub
        End If
        Dim frm As New frmRPTCheckIn
        frm.m_strBListNo = Trim(m_strBListNo)
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its values are read.
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    '选择中介
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        '中介公司增加|修改
        On Error GoTo lineerr
        ' Free rooms (CheckBox1) and hourly rooms (CheckBox2) are refused before any dialog opens,
        ' so agency data and price stay unchanged.
        If CheckBox1.Checked = True Or CheckBox2.Checked = True Then
            ShowTostMessage(Me, "钟点房和免费房不处理中介计算！", 2000, True)
            Exit Sub
        End If

        Dim blnDelSet As Boolean = False
        Dim blnSetOther As Boolean = False
        ' The old agency number and name are kept for the log line, because both labels may be
        ' blanked before the log is written.
        Dim strOldAG1 As String = LabelAG1.Text
        Dim strOldAG2 As String = LabelAG2.Text
        Dim frm As New frmAgencySelList
        frm.m_strDefText = Trim(LabelAG1.Text)
        '开启显示清除功能
        frm.m_blnDisplayClear = True
        frm.ShowDialog(Me)
        If frm.m_blnUpdateFlag = True Then
            If frm.m_blnDisplayClear = True Then
                blnDelSet = True
                LabelAG1.Text = ""
                LabelAG2.Text = ""
            Else
                LabelAG1.Text = Trim(frm.m_strSelCustomNo)
                LabelAG2.Text = Trim(frm.m_strSelCustomName)
            End If
            ' blnSetOther is also set when clearing. The ElseIf below means the set branch runs
            ' only when blnDelSet is False.
            blnSetOther = True
        End If
        frm.Dispose()
        frm = Nothing
        If blnDelSet = True Then
            '中介无效 
            '清除中介相关
            Dim m_fltNewPrice As Double
            ' The procedure's last argument selects the action: 1 clears the agency and 0 sets it
            ' (see the set branch). LabelAG1 is already blank here, so an empty agency number is
            ' passed. The chain number and user name have single quotes doubled for the SQL
            ' literal.
            sqlstr = "EXECUTE TR_AgencySetRoomBill '" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "'," & Trim(m_strBListNo) & ",'" & Replace(Trim(LabelAG1.Text), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',1"
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("清除中介关联:单号" & Trim(m_strOrderNo) & ",房号" & Trim(LabelR1.Text) & ",中介:" & strOldAG1 & "|" & strOldAG2)
                '读取最新的房价
                m_fltNewPrice = main_ParamList.StringToDouble(TextBox2.Text)
                sqlstr = "SELECT RoomPrice FROM TR_Order_Room_List WHERE ListNo=" & Trim(m_strBListNo)
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                ' mds is a dataset shared across the form. It is cleared before it is replaced and
                ' again after reading, so no rows carry over.
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("RoomPrice")) = False Then
                            m_fltNewPrice = CDbl(mds.Tables(0).Rows(0).Item("RoomPrice"))
                        End If
                    End If
                    mds.Clear()
                End If
                TextBox2.Text = Trim(m_fltNewPrice.ToString)
                ' Syncing m_fltOldRoomPrice keeps ButtonX6_Click from logging this agency-driven
                ' price change as a manual change, because it logs only when the old and new
                ' prices differ.
                m_fltOldRoomPrice = m_fltNewPrice
                '显示退出本函数
                '避免原有不是中介类型的判定
                Exit Sub
            End If
        ElseIf blnSetOther = True Then
            '设置中介
            Dim m_fltNewPrice As Double
            ' This is the same procedure with a last argument of 0, which links the agency now
            ' shown in LabelAG1. The room price is then reread, because the procedure may change
            ' it.
            sqlstr = "EXECUTE TR_AgencySetRoomBill '" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "'," & Trim(m_strBListNo) & ",'" & Replace(Trim(LabelAG1.Text), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',0"
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("关联中介:单号" & Trim(m_strOrderNo) & ",房号" & Trim(LabelR1.Text) & ",中介:" & LabelAG1.Text & "|" & LabelAG2.Text)
                '读取最新的房价
                m_fltNewPrice = main_ParamList.StringToDouble(TextBox2.Text)
                sqlstr = "SELECT RoomPrice FROM TR_Order_Room_List WHERE ListNo=" & Trim(m_strBListNo)
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("RoomPrice")) = False Then
                            m_fltNewPrice = CDbl(mds.Tables(0).Rows(0).Item("RoomPrice"))
                        End If
                    End If
                    mds.Clear()
                End If
                TextBox2.Text = Trim(m_fltNewPrice.ToString)
                m_fltOldRoomPrice = m_fltNewPrice
            End If
        End If
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo lineerr
        ' Clipboard.SetText throws on an empty string. An empty order number therefore jumps to
        ' the handler before the button is disabled. After a successful copy, the button stays
        ' disabled, because nothing in this handler enables it again.
        Clipboard.SetText(m_strOrderNo)
        ButtonX4.Enabled = False
        Exit Sub
lineerr:
        Err.Clear()
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo lineerr
        Dim m_tmpListNo As String = ""
        ' Guest history is picked in two steps. First a list search seeded with the typed name
        ' returns a list number, then a detail dialog for that number returns the guest's fields.
        Dim frm As New frmHisCustomSelList
        frm.m_strDefText = Trim(TextBoxM1.Text)
        frm.ShowDialog(Me)
        If frm.m_blnUpdateFlag = True Then
            m_tmpListNo = Trim(frm.m_strSelListNo)
        End If
        frm.Dispose()
        frm = Nothing
        ' If the list dialog was cancelled or returned an empty number, no detail dialog is shown
        ' and focus is not moved.
        If m_tmpListNo.Length = 0 Then
            Exit Sub
        End If
        Dim frm2 As New frmHisCustomSelOne
        frm2.m_strListNo = Trim(m_tmpListNo)
        frm2.m_blnByManID = False
        frm2.m_strManName = ""
        frm2.ShowDialog(Me)
        If frm2.m_blnUpdateFlag = True Then
            TextBoxM1.Text = Trim(frm2.m_strSelManName)
            TextBoxM2.Text = Trim(frm2.m_strSelIDNo)
            TextBoxM3.Text = Trim(frm2.m_strSelArea)
            TextBoxM4.Text = Trim(frm2.m_strSelTelNo)
            TextBoxM5.Text = Trim(frm2.m_strSelAddres)
            TextBoxM6.Text = Trim(frm2.m_strSelCompany)
            ' m_strHisRemarks takes the remarks box's current text, not a value from the dialog.
            m_strHisRemarks = Trim(TextBoxM11.Text)
            DateTime1.Value = frm2.m_datSelBorth
            ComboBox1.Text = Trim(frm2.m_strSelManSex)
            ComboBox3.Text = Trim(frm2.m_strSelGuoJi)
            ComboBox4.Text = Trim(frm2.m_strSelMinZu)
            ComboBox5.Text = Trim(frm2.m_strSelIDType)
            ' m_tmpListNo is reused to hold the ID number. An ID of 5 or more characters looks up
            ' check-in history by ID (second argument True), and a shorter one looks it up by
            ' name.
            m_tmpListNo = Trim(TextBoxM2.Text)
            If m_tmpListNo.Length < 5 Then
                GetGuestCheckInform(Trim(TextBoxM1.Text), False, False, False)
            Else
                GetGuestCheckInform(Trim(TextBoxM2.Text), True, False, False)
            End If
        End If
        frm2.Dispose()
        frm2 = Nothing
        TextBoxM4.Focus()
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    '应用于所有的同房型房间
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo lineerr
        ' The button disables itself while working, and every exit path, including the error
        ' handler, enables it again. The first check drops a repeat click while it is disabled.
        If ButtonX6.Enabled = False Then
            Exit Sub
        End If
        ButtonX6.Enabled = False
        If CheckBox2.Checked = True Then
            ShowTostMessage(Me, "本房间为 钟点房,不允许应用所有！", 3000, True)
            ButtonX6.Enabled = True
            Exit Sub
        End If
        Dim m_roomtype As String = Trim(LabelR3.Text)
        If MsgBox("确实要将当前 价格 应用本单据中 " & m_roomtype & " 的所有房间吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            ButtonX6.Enabled = True
            Exit Sub
        End If
        Dim m_fltNewPrice As Double = main_ParamList.StringToDouble(TextBox2.Text)
        ' A price change is recorded with an old→new room kind label. For example, an old day room
        ' now marked free gives "应用同类:日租房->免费房".
        If m_fltOldRoomPrice <> m_fltNewPrice Then
            '记录房价变化
            Dim m_remarks As String = "应用同类:"
            If m_blnOldTimeFlag = True Then
                m_remarks += "钟点房"
            ElseIf m_blnOldFreeFlag Then
                m_remarks += "免费房"
            Else
                m_remarks += "日租房"
            End If
            If CheckBox2.Checked = True Then
                m_remarks += "->钟点房"
            ElseIf CheckBox1.Checked = True Then
                m_remarks += "->免费房"
            Else
                m_remarks += "->日租房"
            End If
            ' The price log entry is written before the UPDATE runs, so it exists even if the
            ' UPDATE fails.
            AddRoomPriceList(m_strBListNo, m_fltOldRoomPrice, m_fltNewPrice, m_remarks)
        End If
        ' The free flag from CheckBox1 is written to every matching room along with the price and
        ' the rate name from LabelR5.
        If CheckBox1.Checked = True Then
            sqlstr = "UPDATE TR_Order_Room_List SET RoomPrice=" & Trim(m_fltNewPrice.ToString) & ",Sited_FreeFlag=1,RateName='" & Replace(Trim(LabelR5.Text), "'", "''") & "'"
        Else
            sqlstr = "UPDATE TR_Order_Room_List SET RoomPrice=" & Trim(m_fltNewPrice.ToString) & ",Sited_FreeFlag=0,RateName='" & Replace(Trim(LabelR5.Text), "'", "''") & "'"
        End If
        ' Only rooms of the same order and room type with Room_BillState 1 or 2 and a time flag of
        ' 0 or NULL are updated, so hourly rooms keep their own price.
        sqlstr &= " WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND Room_Type='" & Replace(m_roomtype, "'", "''") & "' AND (Room_BillState=1 OR Room_BillState=2)"
        sqlstr &= " AND (Sited_TimeFlag=0 OR Sited_TimeFlag IS NULL)"
        If RunCommSql(sqlstr, True, True, False) = True Then
            ' After success the stored old price and time flag match the new state, so a second
            ' apply at the same price writes no log entry.
            m_fltOldRoomPrice = m_fltNewPrice
            m_blnOldTimeFlag = False
            WriteUsedInform("应用房价:" & Trim(m_fltNewPrice.ToString) & "到所有类型为:" & m_roomtype & "的房间,单号:" & m_strOrderNo & ",当前房号:" & Trim(LabelR1.Text))
            RefreshCheckInRoomList()
        End If
        ButtonX6.Enabled = True
        Exit Sub
lineerr:
        ButtonX6.Enabled = True
        Err.Clear()
    End Sub
    '应用于所有的同中介房间
    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo lineerr
        If ButtonX7.Enabled = False Then
            Exit Sub
        End If
        ButtonX7.Enabled = False
        Dim m_agNo As String = Trim(LabelAG1.Text)
        ' Without an agency number there is nothing to apply, so the method exits and enables the
        ' button again.
        If m_agNo.Length = 0 Then
            ButtonX7.Enabled = True
            Exit Sub
        End If
        If MsgBox("确实要将中介公司关联信息应用到所有同行房间吗？" & vbCrLf & vbCrLf & "中介协议价格也一并应用到同行房间！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            ButtonX7.Enabled = True
            Exit Sub
        End If
        Dim m_fltNewPrice As Double = main_ParamList.StringToDouble(TextBox2.Text)
        ' TR_AgencySetRoomBillAll receives the chain number, the room line number as a numeric
        ' argument, the agency number and the user name. Which rooms count as same-party is
        ' decided inside the procedure.
        sqlstr = "EXECUTE TR_AgencySetRoomBillAll '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & m_strBListNo & ",'" & Replace(m_agNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log uses m_strRoomNo, whereas the agency and price handlers above log LabelR1.
            WriteUsedInform("应用中介到同行房,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",中介:" & m_agNo & "|" & LabelAG2.Text)
            ShowTostMessage(Me, "成功应用中介到同行房！", 2000, True)
        End If
        ButtonX7.Enabled = True
        Exit Sub
lineerr:
        ButtonX7.Enabled = True
        Err.Clear()
    End Sub
    '特批改价
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error GoTo lineerr
        Dim m_NewPrice As Double
        Dim frm As New frmRoomPriceSet
        frm.m_strBListNo = m_strBListNo
        frm.m_blnIsBookFlag = False
        frm.m_strRoomType = Trim(LabelR3.Text)
        frm.ShowDialog(Me)
        ' Only a confirmed dialog changes the displayed price and writes a log entry, using the
        ' remarks the dialog returns. Cancelling leaves TextBox2 unchanged.
        If frm.m_blnUpdateFlag = True Then
            m_NewPrice = frm.m_fltNewPrice
            TextBox2.Text = Trim(frm.m_fltNewPrice.ToString)
            '保存日志
            WriteUsedInform("权限改价:" & frm.m_strRemarks)
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub

    '早餐
    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        On Error GoTo lineerr
        Dim frm As New frmBreakFastEdit
        ' The breakfast editor opens in new-record mode for this room line, with "0" as its
        ' m_strCListNo.
        frm.m_blnNewFlag = True
        frm.m_strBListNo = Trim(m_strBListNo)
        frm.m_strCListNo = "0"
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    '日租房 长住房录入
    Private Sub ButtonX9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX9.Click
        On Error GoTo lineerr
        Dim frm As New frmCheckInEditPriceList
        ' Only the date parts of arrival and departure are passed, so the price list editor works
        ' in whole days.
        frm.m_datCheckInDay = DateTime2.Value.Date
        frm.m_datCheckOutDay = DateTime4.Value.Date
        frm.m_strOrderNo = Trim(m_strOrderNo)
        frm.m_strRoomNo = Trim(m_strRoomNo)
        frm.m_strBListNo = Trim(m_strBListNo)
        frm.m_strRateName = Trim(LabelR5.Text)
        frm.ShowDialog()
        ' Form fields are copied back only when the dialog saved a long-stay entry. Checkout,
        ' first-day price and remarks are then replaced and CheckBox3 is checked.
        If frm.m_blnUpdateFlag = True AndAlso frm.m_blnIsLongRoomFlag = True Then
            '录入了长住房信息
            DateTime4.Value = frm.m_datCheckOutDay
            TextBox2.Text = Trim(frm.m_intRoomFristDayPrice.ToString)
            TextBoxM11.Text = Trim(frm.m_strRoomLongRemarks)
            CheckBox3.Checked = True
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    '身份证获取资料
    Private Sub ButtonP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP1.Click
        On Error GoTo lineerr
        ' An ID shorter than 16 characters skips the photo dialog. A longer one sends the main
        ' guest's name, sex, ethnicity, ID, birth date in yyyy-MM-dd form and address.
        If Trim(TextBoxM2.Text).Length < 16 Then
            Exit Sub
        End If
        Dim frm As New frmManIDPhoto
        frm.m_strManName = Trim(TextBoxM1.Text)
        frm.m_strManSex = Trim(ComboBox1.Text)
        frm.m_strNation = Trim(ComboBox4.Text)
        frm.m_strManID = Trim(TextBoxM2.Text)
        frm.m_strBorth = DateTime1.Value.ToString("yyyy-MM-dd")
        frm.m_strAddress = Trim(TextBoxM5.Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' This is the same flow for companion A, using the A fields and ComboBoxA1 and ComboBoxA3.
    ''' </summary>
    Private Sub ButtonP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP2.Click
        On Error GoTo lineerr
        If Trim(TextBoxA2.Text).Length < 16 Then
            Exit Sub
        End If
        Dim frm As New frmManIDPhoto
        frm.m_strManName = Trim(TextBoxA1.Text)
        frm.m_strManSex = Trim(ComboBoxA1.Text)
        frm.m_strNation = Trim(ComboBoxA3.Text)
        frm.m_strManID = Trim(TextBoxA2.Text)
        frm.m_strBorth = DateTimeA.Value.ToString("yyyy-MM-dd")
        frm.m_strAddress = Trim(TextBoxA3.Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' This is the same flow for companion B, using the B fields and ComboBoxB1 and ComboBoxB3.
    ''' </summary>
    Private Sub ButtonP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP3.Click
        On Error GoTo lineerr
        If Trim(TextBoxB2.Text).Length < 16 Then
            Exit Sub
        End If
        Dim frm As New frmManIDPhoto
        frm.m_strManName = Trim(TextBoxB1.Text)
        frm.m_strManSex = Trim(ComboBoxB1.Text)
        frm.m_strNation = Trim(ComboBoxB3.Text)
        frm.m_strManID = Trim(TextBoxB2.Text)
        frm.m_strBorth = DateTimeB.Value.ToString("yyyy-MM-dd")
        frm.m_strAddress = Trim(TextBoxB3.Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
lineerr:
        Err.Clear()
    End Sub

    ''返回仅数字的微信验证码
    Private Sub RefreshWeiXinRoomCode()
        ' The label and its Tag are reset first, so a new bill or any error leaves no code shown
        ' and an empty Tag.
        On Error GoTo losterr
        LabelWX.Text = "微信绑定验证码: "
        LabelWX.Tag = ""
        If m_blnNewFlag = True Then
            Exit Sub
        End If
        Dim i As Integer
        Dim j As Integer
        Dim intCheck As Integer
        Dim strGet As String
        Dim strListNo As String
        Dim strCheckSUM As String
        Dim strCheckCode As String
        Dim strValue As String
        ' Six digits come from the arrival time, and four from the last four characters of the
        ' room line number, padded on the left when it is shorter.
        strGet = DateTime2.Value.ToString("HH:mm:ss")
        strGet = strGet.Replace(":", "")
        strListNo = Trim(m_strBListNo)
        j = strListNo.Length
        If j > 3 Then
            j = 4
        End If
        If j = 4 Then
            ' Mid with a start of Length-3 keeps the last four characters, so "123456" becomes
            ' "3456".
            strListNo = Mid(strListNo, strListNo.Length - 3)
        ElseIf j = 3 Then
            strListNo = "0" & strListNo
        ElseIf j = 2 Then
            strListNo = "35" & strListNo
        ElseIf j = 1 Then
            strListNo = "914" & strListNo
        End If

        ' The code is the length indicator j followed by the time and list digits in a fixed
        ' interleaved order. With list "12" and arrival 14:30:25, strListNo becomes "3512" and
        ' strValue becomes "24135102532".
        strValue = Trim(j.ToString) & Mid(strGet, 2, 1) & Mid(strListNo, 3, 1) & Mid(strGet, 3, 1) & Mid(strListNo, 2, 1) & Mid(strGet, 1, 1) & Mid(strGet, 4, 1) & Mid(strListNo, 4, 1) & Mid(strGet, 6, 1) & Mid(strListNo, 1, 1) & Mid(strGet, 5, 1)
        intCheck = 0
        ' The checksum is the sum of the 11 digits, so it is at most 99 and always fits in two
        ' characters after zero-padding. For the example above the sum is 28.
        For i = 1 To strValue.Length
            intCheck += main_ParamList.StringToLong(Mid(strValue, i, 1))
        Next
        strCheckSUM = intCheck.ToString
        If strCheckSUM.Length < 2 Then
            strCheckSUM = "0" & strCheckSUM
        End If
        ' The checksum's second digit is put in front and its first digit at the end. This makes
        ' "8241351025322" for the example, displayed as "8241 3510 2532 2".
        strCheckCode = Mid(strCheckSUM, 2, 1) & strValue & Mid(strCheckSUM, 1, 1)
        LabelWX.Text = "微信绑定验证码: " & Mid(strCheckCode, 1, 4) & " " & Mid(strCheckCode, 5, 4) & " " & Mid(strCheckCode, 9, 4) & " " & Mid(strCheckCode, 13, 1)
        ' The Tag holds the unspaced 13-character code, while the label shows it in groups of
        ' four.
        LabelWX.Tag = strCheckCode
        Exit Sub
losterr:
        Err.Clear()
    End Sub

End Class
