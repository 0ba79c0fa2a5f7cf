' Event handlers for the check-in edit form: they keep the stay length in days and the planned end
' time in step, switch between the normal, zero-price and hourly room rates, flag edits to the
' main bill, cancel an order, record a prepayment and load tab contents on demand. The shared flag
' m_blnIsFristRef makes the handlers skip their work. Code sets it True around its own writes to
' DateTime4 so that a programmatic change does not start the day recount again. m_datDefOneDayTime
' is the date that counts as day one for both the day count and the end time.
Imports System.ServiceModel
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Newtonsoft.Json

Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm


    '判断是否并住房 和  腾房 时 用到该值.

    Private Sub DateTime4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime4.ValueChanged
        On Error GoTo Err_

        ' Skipped while the flag is set, so the day-count buttons and the hourly-room branch can
        ' move DateTime4 without TextBox1 being recomputed.
        If m_blnIsFristRef = True Then Exit Sub

        Dim i As Integer

        '计算天数
        i = DateDiff(DateInterval.Day, m_datDefOneDayTime, DateTime4.Value) + 1
        If i = 0 Then i = 1
        TextBox1.Text = Trim(i.ToString)


        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButTime1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTime1.Click
        On Error GoTo Err_

        Dim intTimeDay As Integer

        ' Adds one day to the count. The end time is then set to day-one plus (count - 1) days,
        ' the inverse of the formula in DateTime4_ValueChanged. For example, "2" becomes 3 and the
        ' end moves to day-one plus 2 days.
        intTimeDay = main_ParamList.StringToLong(TextBox1.Text) + 1

        TextBox1.Text = Trim(Str(intTimeDay.ToString))
        ' The flag is raised only for this assignment, so the ValueChanged handler does not
        ' overwrite the count that was just written.
        m_blnIsFristRef = True
        DateTime4.Value = m_datDefOneDayTime.AddDays(intTimeDay - 1)
        m_blnIsFristRef = False

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButTime2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTime2.Click
        On Error GoTo Err_

        Dim intTimeDay As Integer

        intTimeDay = main_ParamList.StringToLong(TextBox1.Text)

        ' A count of 0 is not lowered further. A count of 1 becomes 0 and puts the end one day
        ' before the day-one date.
        If intTimeDay = 0 Then Exit Sub

        intTimeDay = intTimeDay - 1

        TextBox1.Text = Trim(Str(intTimeDay.ToString))
        m_blnIsFristRef = True
        DateTime4.Value = m_datDefOneDayTime.AddDays(intTimeDay - 1)
        m_blnIsFristRef = False
        ' When the count has dropped to 0 but the end is still later than DateTime2, the box shows
        ' 1 instead of 0.
        If Me.TextBox1.Text = "0" Then
            '如果天数为0时 手动修改DateTime4
            If Me.DateTime4.Value > Me.DateTime2.Value Then
                Me.TextBox1.Text = "1"
            End If
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles CheckBox1.CheckedChanged

        ' While the flag is set, this handler and the one for CheckBox2 leave the price and the
        ' other boxes untouched.
        If m_blnIsFristRef = True Then Exit Sub

        '时间房
        If CheckBox1.Checked = True Then
            ' Checked means the zero-price case: the price is locked at 0 and the hourly-room
            ' option is cleared and disabled, so the two cannot be combined.
            TextBox2.Text = "0"
            TextBox2.Enabled = False
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
        Else
            '更新时 ,不自动改变价格
            If m_blnNewFlag Then
                ' For a new record, a non-empty LabelV1 selects the VIP price instead of the
                ' standard price. For an existing record, the standard price is always restored.
                If Trim(LabelV1.Text).Length > 0 Then
                    TextBox2.Text = Trim(m_fltVipPrice.ToString)
                Else
                    TextBox2.Text = Trim(m_fltRoomPriceS.ToString)
                End If
            Else
                TextBox2.Text = Trim(m_fltRoomPriceS.ToString)
            End If
            ' The price box is editable again only when m_blnCanInputPrice allows manual prices.
            If m_blnCanInputPrice = True Then
                TextBox2.Enabled = True
            Else
                TextBox2.Enabled = False
            End If
            CheckBox2.Enabled = True
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles CheckBox2.CheckedChanged
        '点时房

        If m_blnIsFristRef = True Then Exit Sub

        If CheckBox2.Checked = True Then
            '选择时房
            If HaveMoreRoomTime() Then
                Dim blnIsNormal As Boolean = True
                Dim frmTempText As New frmRoomTimeSel
                frmTempText.m_strRoomNo = Trim(m_strRoomNo)
                frmTempText.ShowDialog()

                If frmTempText.m_blnUpdateFlag Then
                    CheckBox2.Tag = Trim(frmTempText.m_strSelListNo)
                    TextBox2.Text = Trim(frmTempText.m_fltTimePrice.ToString)
                    CheckBox1.Checked = False
                    CheckBox1.Enabled = False
                    CheckBox3.Enabled = False
                    m_blnIsFristRef = True
                    ' The end time is DateTime2 plus the chosen hours plus m_intVipDelayHourZD.
                    ' For example, a 14:00 start with 4 hours and a delay of 1 ends at 19:00.
                    DateTime4.Value = Me.DateTime2.Value.AddHours(frmTempText.m_intTimeHours + m_intVipDelayHourZD)
                    '选择时房后  默认天服务数都为1,以免转房又强制退房时多收房费
                    TextBox1.Text = "1"
                    m_blnIsFristRef = False
                    blnIsNormal = False
                Else
                    CheckBox2.Tag = "0"
                End If
                frmTempText.Dispose()
                frmTempText = Nothing
                ' The default-rate assignments below run only when no option was taken from the
                ' dialog.
                If blnIsNormal = False Then
                    Exit Sub
                End If
            End If

            TextBox2.Text = Trim(m_fltRoomPriceT.ToString)
            CheckBox1.Checked = False
            CheckBox1.Enabled = False
            CheckBox3.Enabled = False
            m_blnIsFristRef = True
            ' Default case: the hourly price m_fltRoomPriceT and main_ParamList.m_intTimeRoomHours
            ' take the place of the values from the dialog.
            DateTime4.Value = Me.DateTime2.Value.AddHours(main_ParamList.m_intTimeRoomHours + m_intVipDelayHourZD)
            '选择时房后  默认天服务数都为1,以免转房又强制退房时多收房费
            TextBox1.Text = "1"
            m_blnIsFristRef = False
        Else
            '取消时房
            '更新时 ,不自动改变价格
            If m_blnNewFlag Then
                If Trim(LabelV1.Text).Length > 0 Then
                    TextBox2.Text = Trim(m_fltVipPrice.ToString)
                Else
                    TextBox2.Text = Trim(m_fltRoomPriceS.ToString)
                End If
            Else
                TextBox2.Text = Trim(m_fltRoomPriceS.ToString)
            End If
            ' CheckBox1 is enabled again only when its Tag is "1". CheckBox3 is always enabled
            ' again.
            If CheckBox1.Tag = "1" Then  '不允许输入房价的
                CheckBox1.Enabled = True
            End If
            CheckBox3.Enabled = True
            '回复一天
            If m_intVipDelayHourRZ > 0 Then
                ' With a positive m_intVipDelayHourRZ, the end is the day-one date at the default
                ' checkout clock time plus that many hours. For example, a 12:00 checkout with 2
                ' hours gives 14:00 on the day-one date.
                DateTime4.Value = DateAdd(DateInterval.Hour, m_intVipDelayHourRZ, main_ParamList.StringToDate(Me.m_datDefOneDayTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm")))
            Else
                DateTime4.Value = m_datDefOneDayTime
            End If
            TextBox1.Text = "1"
            m_blnIsFristRef = False
        End If

    End Sub


    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.GotFocus
        On Error GoTo ExitHere
        TextBox2.SelectionStart = 0
        TextBox2.SelectionLength = Len(TextBox2.Text)

        ' The price held when the box gains focus is kept in m_fltOldFocusPrice. The whole text is
        ' selected so that typing replaces it.
        m_fltOldFocusPrice = main_ParamList.StringToDouble(TextBox2.Text)
        Exit Sub
ExitHere:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If m_blnIsFristRef = True Then Exit Sub
        ' Any user edit to a main-bill field sets m_blnSaveMainBill. Changes made while loading
        ' are ignored.
        m_blnSaveMainBill = True
    End Sub

    Private Sub TextBoxMB1_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMB1.ModifiedChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub TextBoxMB2_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMB2.ModifiedChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub TextBoxMB3_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMB3.ModifiedChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub TextBoxMB4_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMB4.ModifiedChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub TextBoxMB5_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxMB5.ModifiedChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub ComboBoxMB1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMB1.SelectedIndexChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub IntInputMB1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntInputMB1.ValueChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub IntInputMB2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntInputMB2.ValueChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True
    End Sub

    Private Sub DateTimeMB1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeMB1.ValueChanged
        On Error GoTo Err_

        Dim i As Integer

        If m_blnIsFristRef = True Then Exit Sub
        '计算天数
        i = DateDiff(DateInterval.Day, DateTimeMB1.Value, DateTimeMB2.Value)
        If i = 0 Then i = 1
        TextBoxMB6.Text = Trim(i.ToString)

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub DateTimeMB2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimeMB2.ValueChanged
        On Error GoTo Err_

        Dim i As Integer
        '计算天数
        i = DateDiff(DateInterval.Day, DateTimeMB1.Value, DateTimeMB2.Value)
        If i = 0 Then i = 1
        TextBoxMB6.Text = Trim(i.ToString)

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ComboBoxS1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxS1.SelectedIndexChanged
        If m_blnIsFristRef = True Then Exit Sub
        m_blnSaveMainBill = True

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        On Error GoTo ExitHere
        '取消
        '检查 现在入住 还是 入住后修改时间,如果是入住后修改则不允许取消
        Dim fltConsume As Double
        Dim fltCreditVal As Double
        ' Only an existing order can be cancelled. A new record returns without doing anything.
        If m_blnNewFlag Then Exit Sub

        '担保客户-担保单
        If Me.CheckBox7.Checked Then
            ' An order marked with CheckBox7 needs an extra confirmation before the normal checks.
            If MsgBox("该单据为 担保订单 确实要取消吗！" & vbCrLf & "请核实后再取消，一旦取消不能恢复！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        m_datServerTime = GetServerDate()
        Dim intMins As Integer
        ' Minutes since the order was made are measured against the server clock. Above
        ' m_intTempTimeOrderMinute the permission "men_bar340" is required, otherwise
        ' "men_bar339". For example, with a limit of 30, an order 45 minutes old needs
        ' "men_bar340".
        intMins = DateDiff(DateInterval.Minute, m_datOrderMadeTime, m_datServerTime)

        If intMins > main_ParamList.m_intTempTimeOrderMinute Then
            If GetUserLimits("men_bar340") = False Then '如果单据入住超过
                MsgBox("对不起,该单据已经入住超过" & intMins & "分钟,不能取消单据！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
        Else
            If GetUserLimits("men_bar339") = False Then '如果人员没有权限
                MsgBox("对不起,该单据已经入住超过" & intMins & "分钟,您没有权限取消,不能取消单据！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
        End If

        If MsgBox("确实要取消该单据吗,一旦取消不能恢复！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        '检查账目是否已经产生
        fltConsume = 0
        fltCreditVal = 0

        ' The inner query returns two rows: the consumption totals, and the prepayment total for
        ' rows with StateFlag below 1. The outer SUM folds them into one row. Single quotes in the
        ' order number are doubled so the value stays inside the SQL literal.
        sqlstr = "SELECT SUM(SumScore)AS SumScore,Sum(SumPayFor)AS SumPayFor FROM("
        sqlstr = sqlstr & "SELECT SUM(Item_Value)AS SumScore,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumScore,SUM(CreditVal)AS SumPayFor FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' And StateFlag<1)t"
        If mds Is Nothing = False Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                        fltConsume = mds.Tables(0).Rows(0).Item("SumScore")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayFor")) = False Then
                        fltCreditVal = mds.Tables(0).Rows(0).Item("SumPayFor")
                    End If
                End If
            End If
            mds.Clear()
        End If


        ' Any non-zero consumption or prepayment blocks cancellation, so only an order with no
        ' accounts can be cancelled.
        If fltConsume <> 0 Or fltCreditVal <> 0 Then
            MsgBox("该单据已有账目 或 预授权 产生,不能取消单据！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If


        ' The stored procedure is given the order number, the current user name and a fixed reason
        ' text.
        sqlstr = "EXECUTE TR_CancelOrderNo '" & Replace(m_strOrderNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','入住取消单据'"

        If RunCommSql(sqlstr, True, False, False) = True Then

            LabelT2.Text = "取消"
            '保存单据为已经取消
            m_blnUpdateFlag = True
            WriteUsedInform("取消单据:" & m_strOrderNo & "," & m_strRoomNo & "," & m_strOldName & "," & m_strBListNo)

            RefreshButtonEnabled()
        End If

        Exit Sub
ExitHere:
        Err.Clear()

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        On Error GoTo ExitHere

        ' The button is disabled for the duration of the call, so repeated clicks cannot open a
        ' second dialog. The error path re-enables it.
        If Button4.Enabled = False Then Exit Sub

        Button4.Enabled = False

        ' A room with no usable number in m_strBListNo (blank or "0") cannot take a payment, so
        ' the user is asked to reopen the record.
        If (Trim(m_strBListNo) = "" Or m_strBListNo = "0") And m_strRoomNo.Length > 0 Then
            ShowTostMessage(Me, "获取单据信息失败,请重新打开单据！", 3500, True)
            Button4.Enabled = True
            Exit Sub
        End If

        Dim frmTempText As New frmConsumeEditB
        frmTempText.m_strOrderNo = Trim(m_strOrderNo)
        frmTempText.m_strRoomNo = Trim(m_strRoomNo)
        frmTempText.m_strBListNo = Trim(m_strBListNo)
        ' List numbers "0" and the preset item name make the consume dialog record a new
        ' prepayment entry.
        frmTempText.m_strListNo = "0"
        frmTempText.m_strListNo2 = "0"
        frmTempText.m_strItemName = "预付款"
        frmTempText.ShowDialog(Me)

        If frmTempText.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            '加载账目
            If SuperTabControl1.SelectedTabIndex = 1 Then
                RefreshConsumeList()
            Else
                m_blnIsRefreshConsume = False
                RefreshSumPayForSum()
            End If
        End If

        frmTempText.Dispose()
        frmTempText = Nothing

        Button4.Enabled = True
        Exit Sub
ExitHere:
        Button4.Enabled = True
        Err.Clear()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged

        On Error GoTo ExitHere

        ' Tab 2 shows all three ButtonR buttons and tab 1 and the others show only ButtonR1,
        ' unless the form is read-only, in which case visibility is left unchanged. Each list is
        ' loaded once, on first view, and never for a new record.
        If SuperTabControl1.SelectedTabIndex = 2 Then
            '并房 日记账都按钮显示
            If m_blnReadOnlyFlag = False Then
                ButtonR1.Visible = True
                ButtonR2.Visible = True
                ButtonR3.Visible = True
            End If
            '加载主单  新单据不需要加载
            If m_blnNewFlag = False Then
                '已加载则不加载
                If m_blnIsRefreshRoomList = False Then
                    RefreshCheckInRoomList()
                End If
            End If
        ElseIf SuperTabControl1.SelectedTabIndex = 1 Then
            If m_blnReadOnlyFlag = False Then
                ButtonR1.Visible = True
                ButtonR2.Visible = False
                ButtonR3.Visible = False
            End If
            '加载账目  新单据 不需加载
            If m_blnNewFlag = False Then
                '已加载则不加载
                If m_blnIsRefreshConsume = False Then
                    RefreshConsumeList()
                End If
            End If
        Else
            If m_blnReadOnlyFlag = False Then
                ButtonR1.Visible = True
                ButtonR2.Visible = False
                ButtonR3.Visible = False
            End If
        End If

        Exit Sub
ExitHere:
        Err.Clear()
    End Sub

End Class
