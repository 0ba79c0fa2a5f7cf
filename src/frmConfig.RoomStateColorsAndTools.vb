' Manages the room-state colour grid and several maintenance buttons on the configuration form.
' InitGridView loads each state's name, remarks and colours into DataGridView1. Entering a row
' copies its header colours into two colour pickers, and picking a new colour writes it back to
' TR_Room_State as an ARGB integer that StringToColor parses on the next load. The form fields
' m_intSelRowIndex and m_blnIsAutoRefresh link the row handler to the picker handlers. The buttons
' save two bill counters, open helper dialogs, reset settings or clear branch data through SQL
' built with doubled single quotes, and most methods clear errors silently.
Option Strict Off
Option Explicit On

Partial Public Class frmConfig
    Inherits DevComponents.DotNetBar.OfficeForm

    '--------------------------------------------------------
    'Purpose:保存登录不显示操作员姓名的标志
    '--------------------------------------------------------
    Private Sub SaveLoginNoShowUser()
        ' Writes the inverse of m_blnLoginCanSelUserFlag into NoShowUser for the selected chain:
        ' True stores 0 and False stores 1. The chain number is trimmed and its single quotes are
        ' doubled so it stays inside the SQL literal. Any error is cleared and the method returns
        ' without notice.
        On Error GoTo errSetLoginNoShowUser
        If main_ParamList.m_blnLoginCanSelUserFlag Then
            sqlstr = "UPDATE Chain_Infor SET NoShowUser=0 WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = "UPDATE Chain_Infor SET NoShowUser=1 WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        End If
        RunCommSql(sqlstr, True, False, False)
        Exit Sub
errSetLoginNoShowUser:
        Err.Clear()
    End Sub

    '--------------------------------------------------------
    'Purpose:初始化GridView控制
    '--------------------------------------------------------
    Private Sub InitGridView()
        ' Fills DataGridView1 from TR_Room_State in ListNo order. Column 0 gets the state name and
        ' column 1 the remarks, and each row header acts as a swatch whose back and fore colours
        ' come from State_Color and TextColor. The name in column 0 later serves as the key for
        ' the colour updates, so it must match the table. Errors show a message box.
        On Error GoTo errInitGridView
        sqlstr = "SELECT State_Name,State_Color,Remarks,TextColor FROM TR_Room_State Order By ListNo ASC"
        If Not (mds Is Nothing) Then
            ' Empties any previous data set before the new query replaces it.
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim v_intRowCount As Integer
                v_intRowCount = mds.Tables(0).Rows.Count
                If v_intRowCount > 0 Then
                    ' All rows are added in one call and then filled by index from 0, so grid row
                    ' i matches data row i.
                    DataGridView1.Rows.Add(v_intRowCount)
                    Dim i As Integer
                    Dim v_color As Color
                    Dim v_strColor As String
                    Dim v_strFontColor As String
                    For i = 0 To v_intRowCount - 1
                        '设置房态名称
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("State_Name")) Then
                            DataGridView1.Rows(i).Cells(0).Value = Trim(mds.Tables(0).Rows(i).Item("State_Name"))
                        Else
                            DataGridView1.Rows(i).Cells(0).Value = ""
                        End If
                        '颜色
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("State_Color")) Then
                            v_strColor = Trim(mds.Tables(0).Rows(i).Item("State_Color"))
                        Else
                            v_strColor = ""
                        End If
                        ' An empty or NULL State_Color becomes Linen through StringToColor.
                        v_color = StringToColor(v_strColor)
                        '文本颜色
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TextColor")) Then
                            v_strFontColor = Trim(mds.Tables(0).Rows(i).Item("TextColor"))
                        Else
                            v_strFontColor = ""
                        End If
                        Dim v_colorFont As Color
                        ' An empty TextColor is handled here rather than in StringToColor, so a
                        ' missing text colour gives Black instead of Linen.
                        If v_strFontColor = "" Then
                            v_colorFont = Color.Black
                        Else
                            v_colorFont = StringToColor(v_strFontColor)
                        End If
                        '设置备注名称
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            DataGridView1.Rows(i).Cells(1).Value = Trim(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            DataGridView1.Rows(i).Cells(1).Value = ""
                        End If
                        ' The header text is the same for every row; only its colours vary.
                        DataGridView1.Rows(i).HeaderCell.Value = "文本颜色"
                        DataGridView1.Rows(i).HeaderCell.Style.BackColor = v_color
                        DataGridView1.Rows(i).HeaderCell.Style.ForeColor = v_colorFont
                    Next
                End If
            End If
            ' The data is emptied after copying, so the grid holds the only copy of the values.
            mds.Clear()
        End If
        Exit Sub
errInitGridView:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取房态资料失败")
        Err.Clear()
    End Sub

    '--------------------------------------------------------
    'Purpose:字符串转换成颜色
    '--------------------------------------------------------
    Private Function StringToColor(ByVal p_strColor As String) As Color
        ' Parses a string written by Color.ToArgb back into a colour. For example, "-65536" gives
        ' -65536, which FromArgb turns into opaque red. An empty string skips parsing and returns
        ' Linen. A string CInt cannot convert raises an error, and the handler below returns the
        ' Linen that was set first.
        On Error GoTo errStringToColor
        Dim v_Color As Color = Color.Linen
        If p_strColor.Length > 0 Then
            v_Color = Color.FromArgb(CInt(p_strColor))
        End If
        ' Success returns here, so the handler below is reached only after an error.
        Return v_Color
errStringToColor:
        Err.Clear()
        Return v_Color
    End Function

    '--------------------------------------------------------
    'Purpose:弹出窗口
    '--------------------------------------------------------
    Private Sub ColorPickerDropDown1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.Click
        ' Opens the picker's full colour dialog directly on click.
        ColorPickerDropDown1.DisplayMoreColorsDialog()
    End Sub

    Private Sub ColorPickerDropDown2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown2.Click
        ColorPickerDropDown2.DisplayMoreColorsDialog()
    End Sub

    '--------------------------------------------------------
    'Purpose:颜色变化
    '--------------------------------------------------------
    Private Sub ColorPickerDropDown1_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown1.SelectedColorChanged
        On Error GoTo errSelectedColorChanged
        ' DataGridView1_RowEnter sets this flag while it loads the selected row's colours into the
        ' pickers, so those loads do not write to the database.
        If m_blnIsAutoRefresh Then Exit Sub
        ' Only rows 0 to 9 are written; m_intSelRowIndex comes from the last RowEnter.
        If m_intSelRowIndex >= 0 And m_intSelRowIndex < 10 Then
            DataGridView1.Rows(m_intSelRowIndex).HeaderCell.Style.BackColor = ColorPickerDropDown1.SelectedColor
            ' The colour is stored as its ToArgb integer in text form, the format StringToColor
            ' reads back. The row is matched by the trimmed state name in column 0.
            sqlstr = "Update TR_Room_State Set State_Color='" & ColorPickerDropDown1.SelectedColor.ToArgb().ToString & "' WHERE State_Name='" & Replace(Trim(DataGridView1.Rows(m_intSelRowIndex).Cells(0).Value), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
        End If
        Exit Sub
errSelectedColorChanged:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub ColorPickerDropDown2_SelectedColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorPickerDropDown2.SelectedColorChanged
        On Error GoTo errSelectedColorChanged
        ' Same guard and flow as the background picker, but this one updates the header text
        ' colour and the TextColor column.
        If m_blnIsAutoRefresh Then Exit Sub
        If m_intSelRowIndex >= 0 And m_intSelRowIndex < 10 Then
            DataGridView1.Rows(m_intSelRowIndex).HeaderCell.Style.ForeColor = ColorPickerDropDown2.SelectedColor
            sqlstr = "Update TR_Room_State Set TextColor='" & ColorPickerDropDown2.SelectedColor.ToArgb().ToString & "' WHERE State_Name='" & Replace(Trim(DataGridView1.Rows(m_intSelRowIndex).Cells(0).Value), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
        End If
        Exit Sub
errSelectedColorChanged:
        Err.Clear()
        Exit Sub
    End Sub

    '--------------------------------------------------------
    'Purpose:点击添加选中行
    '--------------------------------------------------------
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Loads the entered row's header colours into both pickers and moves the two picker panels
        ' level with the row. m_blnIsAutoRefresh stays True while the pickers are set, so their
        ' SelectedColorChanged handlers exit at once. m_intSelRowIndex then points later picker
        ' changes at this row.
        On Error GoTo errRowEnter
        Dim v_color As Color
        v_color = DataGridView1.Rows(e.RowIndex).HeaderCell.Style.BackColor
        m_blnIsAutoRefresh = True
        ColorPickerDropDown1.SelectedColor = v_color
        ItemPanel1.Visible = True
        ' Rows are taken as 28 pixels high. Row 0 puts the panel 26 pixels below the grid top, and
        ' row 2 puts it 82 pixels below.
        ItemPanel1.Top = DataGridView1.Top + ((e.RowIndex + 1) * 28 - 2)
        v_color = DataGridView1.Rows(e.RowIndex).HeaderCell.Style.ForeColor
        ColorPickerDropDown2.SelectedColor = v_color
        ItemPanelT.Visible = True
        ItemPanelT.Top = ItemPanel1.Top
        m_intSelRowIndex = e.RowIndex
        m_blnIsAutoRefresh = False
        Exit Sub
errRowEnter:
        Err.Clear()
    End Sub

    '--------------------------------------------------------
    'Purpose:保存预付款流水单号
    '--------------------------------------------------------
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        ' Parses both text boxes with StringToLong, keeps the values in main_ParamList and saves
        ' each under its config item name. There is no error handler here.
        main_ParamList.m_lngPayForBillNowListNo = main_ParamList.StringToLong(TextBoxB6.Text)
        main_ParamList.SaveTRConfigItemToDB("预付款单号当前流水号", main_ParamList.m_lngPayForBillNowListNo.ToString)
        main_ParamList.m_lngReckonBillNowListNo = main_ParamList.StringToLong(TextBoxB7.Text)
        main_ParamList.SaveTRConfigItemToDB("结账单当前流水编号", main_ParamList.m_lngReckonBillNowListNo.ToString)
        ShowTostMessage(Me, "已成功保存预付款当前流水单号！", CInt("800"), True)

    End Sub

    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        ' Opens the system date dialog modally. The night-check time and auto flag are reloaded
        ' from main_ParamList into the controls only when the dialog reports an update.
        On Error GoTo errT1
        Dim v_frmSystemDate As New frmSystemDate
        v_frmSystemDate.ShowDialog()
        If v_frmSystemDate.m_blnUpdateFlag Then
            DateTime9.Value = main_ParamList.m_datNightCheckTime
            CheckBoxA6.Checked = main_ParamList.m_blnNightCheckAutoFlag
        End If
        v_frmSystemDate.Dispose()
        v_frmSystemDate = Nothing
        Exit Sub
errT1:
        Err.Clear()
    End Sub


    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        ' Shows the dialog modally and disposes it once it closes.
        Dim v_frmSysVerNo As New frmSysVerNo()
        v_frmSysVerNo.ShowDialog()

        v_frmSysVerNo.Dispose()
        v_frmSysVerNo = Nothing


    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' The log entry and closing happen only when SaveSysConfig returns True. Errors are
        ' cleared and the form stays open.
        On Error GoTo errSave
        If SaveSysConfig(True) Then
            WriteUsedInform("修改系统所有参数信息.")
            Me.Close()
        End If
        Exit Sub
errSave:
        Err.Clear()
    End Sub


    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        ' Clears the branch's business data behind two gates. The password dialog must set
        ' m_blnUpdateFlag, and then the user must answer Yes, with No as the default button. The
        ' dialog is disposed before the question, so it is gone in either case.
        On Error GoTo errButtonX1
        Dim r_blnClear As Boolean = False
        Dim v_frmChainClearPswd As New frmChainClearPswd
        v_frmChainClearPswd.ShowDialog()
        If v_frmChainClearPswd.m_blnUpdateFlag Then
            r_blnClear = True
        End If
        v_frmChainClearPswd.Dispose()
        v_frmChainClearPswd = Nothing
        If r_blnClear = False Then Exit Sub

        If MsgBox("确实要清空本分店的所有营业数据吗？一旦清除将不可恢复！请谨慎使用！", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.DefaultButton2, "提示——谨慎使用") = MsgBoxResult.Yes Then
            ' Runs TR_ClearAllTable with the current chain number and 0, then records the chain
            ' number and name in the usage log.
            sqlstr = "EXECUTE TR_ClearAllTable '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',0"
            RunCommSql(sqlstr, True, False, False)
            WriteUsedInform("清空营业数据:分店" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName))
        End If

        Exit Sub
errButtonX1:
        Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo errVipData

        ' Any error raised by VipCardLibShowPart is cleared here.
        VipCardLibShowPart()

        Exit Sub
errVipData:
        Err.Clear()
    End Sub

    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        On Error GoTo errResetDateTime
        ' Resets date and time settings by deleting the current chain's TR_Config rows whose
        ' item_value is exactly 16 characters long.
        If MsgBox("确实要将当前日期时间相关的参数初始化为系统默认吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "DELETE FROM TR_Config where chain_no='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND len(item_value)=16"
            RunCommSql(sqlstr, True, False, False)
            ' Reloading the configuration and calling InitControl must follow the delete and come
            ' before SaveSysConfig. That way the save runs after the in-memory values have been
            ' refreshed from what remains in the table.
            main_ParamList.GetTRConfigFromDB(Trim(main_ParamList.m_strCurrentChainNo))
            InitControl()
            If SaveSysConfig(True) Then
                Me.Close()
            End If
        End If
        Exit Sub
errResetDateTime:
        Err.Clear()
    End Sub

    '--------------------------------------------------------
    'Purpose:弹出窗口
    '--------------------------------------------------------
    Private Sub ButtonX9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX9.Click
        On Error GoTo errButtonX9
        ' Passes the current rate name in as the preselection. The text box changes only if the
        ' list dialog sets m_blnUpdateFlag.
        Dim v_frmRateNameList As New frmRateNameList
        v_frmRateNameList.m_strSelRateName = Trim(TextBoxB16.Text)
        v_frmRateNameList.ShowDialog()
        If v_frmRateNameList.m_blnUpdateFlag Then
            TextBoxB16.Text = Trim(v_frmRateNameList.m_strSelRateName)
        End If
        v_frmRateNameList.Dispose()
        v_frmRateNameList = Nothing
        Exit Sub
errButtonX9:
        Err.Clear()
    End Sub

    Private Sub ButtonX10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX10.Click
        ' Same password and confirmation gates as ButtonX6_Click, but this one deletes only the
        ' current chain's stock data with plain DELETE statements.
        On Error GoTo errButtonX1
        Dim r_blnClear As Boolean = False
        Dim v_frmChainClearPswd As New frmChainClearPswd
        v_frmChainClearPswd.ShowDialog()
        If v_frmChainClearPswd.m_blnUpdateFlag Then
            r_blnClear = True
        End If
        v_frmChainClearPswd.Dispose()
        v_frmChainClearPswd = Nothing
        If r_blnClear = False Then Exit Sub

        If MsgBox("确实要清空本分店的库存营业数据吗？一旦清除将不可恢复！请谨慎使用！", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.DefaultButton2, "提示——谨慎使用") = MsgBoxResult.Yes Then
            ' Item rows are deleted before their header rows because each item delete finds its
            ' rows through a subquery on the header table. Reversing the order would leave the
            ' items with nothing to match.
            sqlstr = "DELETE FROM TR_StockPD_Item WHERE BListNo IN(SELECT ListNo FROM TR_StockPD WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
            RunCommSql(sqlstr, True, False, False)
            sqlstr = "DELETE FROM TR_StockPD WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
            sqlstr = "DELETE FROM TR_Stock_Consumable_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
            ' Stock bills follow the same order: items first, then headers.
            sqlstr = "DELETE FROM TR_Stock_Bill_Item WHERE Bill_No IN(SELECT Bill_No FROM TR_Stock_Bill WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
            RunCommSql(sqlstr, True, False, False)
            sqlstr = "DELETE FROM TR_Stock_Bill WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
            WriteUsedInform("清空库存营业数据:分店" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName))
        End If

        Exit Sub
errButtonX1:
        Err.Clear()
    End Sub

    Private Sub ButtonX11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX11.Click
        On Error GoTo errButtonX1
        If MsgBox("确实要执行库存项目单位和类型变更引起的账目吗吗？", MsgBoxStyle.Question + vbYesNo, "提示") = MsgBoxResult.Yes Then
            ' Runs TR_StockAutoScanItem for the current chain after a Yes, logs it and shows a
            ' completion toast. A cancelled question does nothing.
            sqlstr = "EXECUTE TR_StockAutoScanItem '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            RunCommSql(sqlstr, True, False, False)
            WriteUsedInform("库存项目单位和类型变更引起的账目扫描:分店" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName))
            ShowTostMessage(Me, "扫描完成！", 2000, True)
        End If

        Exit Sub
errButtonX1:
        Err.Clear()
    End Sub
End Class
