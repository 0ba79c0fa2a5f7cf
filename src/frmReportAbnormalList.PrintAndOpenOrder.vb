' Handles the print and open actions of a report form with six tabs, each showing one list view
' (ListView1 to ListView6 for tab indexes 0 to 5). Printing hands the selected tab's list view,
' its tab caption and a built subtitle to a frmListViewPrintSet dialog. If the dialog reports a
' saved configuration, it then resets the column header style from ReadReportConfigSub. Opening,
' by button or by double-click on any list, passes the trimmed first-column text of the selected
' row in the selected tab to ShowOrderConsume. Every handler uses On Error GoTo, so a runtime
' error is cleared and the handler simply ends.
Partial Public Class frmReportAbnormalList
    Inherits DevComponents.DotNetBar.OfficeForm


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        '*****************************************************************************
        '过程名： Button2_Click
        '功能：   Button2_Click
        '输入参数：
        '  sender:系统对象
        'e:对象接口参数
        '返回值：无
        '*****************************************************************************
        On Error GoTo err


        Dim dlg As frmListViewPrintSet


        dlg = New frmListViewPrintSet


        ' The tab index picks the list view. Tabs 0 to 3 get a subtitle with the DateTime1 to
        ' DateTime2 date range, the trimmed TextBox1 query text, the operator and a print time to
        ' the minute. Tabs 4 and 5 carry only the operator and the time from CStr(Now), whose
        ' format follows the current culture.
        Select Case TabControl1.SelectedTabIndex

            Case 0
                dlg.m_objListView = ListView1
                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
                                            "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                            ", 查询内容:" & Trim(Me.TextBox1.Text) & _
                                            ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                             ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")

            Case 1
                dlg.m_objListView = ListView2

                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
                                            "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                            ", 查询内容:" & Trim(Me.TextBox1.Text) & _
                                            ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                             ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")


            Case 2

                dlg.m_objListView = ListView3
                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
                                          "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                          ", 查询内容:" & Trim(Me.TextBox1.Text) & _
                                          ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                           ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            Case 3
                dlg.m_objListView = ListView4
                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
                                         "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                         ", 查询内容:" & Trim(Me.TextBox1.Text) & _
                                         ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                          ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            Case 4

                dlg.m_objListView = ListView5
                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "操作员:" & Trim(main_ParamList.m_strUserName) & _
                                          ",打印时间:" & CStr(Now)
            Case 5

                dlg.m_objListView = ListView6
                dlg.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                dlg.m_strReportSubTitle = "操作员:" & Trim(main_ParamList.m_strUserName) & _
                                          ",打印时间:" & CStr(Now)
            ' Any other index leaves before the dialog is shown.
            Case Else
                Exit Sub
        End Select


        dlg.ShowDialog()

        ' The flag is read after the modal dialog closes. When it is set, the header becomes
        ' clickable only if ReadReportConfigSub returns True for the same list view; otherwise it
        ' is made non-clickable.
        If dlg.m_blnSaveConfitFlag = True Then

            If ReadReportConfigSub(dlg.m_objListView) = True Then
                dlg.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                dlg.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is released only after its flag and list view have been read.
        dlg.Dispose()
        dlg = Nothing
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err

        Dim strRoomNo As String
        strRoomNo = ""

        ' Each branch applies the same guards to the selected tab's list. It stops if the list is
        ' empty, if nothing is selected, or if the first selected row's text is the "合计:" summary
        ' row. Otherwise it takes that trimmed text as the value to open.
        If TabControl1.SelectedTabIndex = 0 Then    '当班信息

            If ListView1.Items.Count = 0 Then Exit Sub
            If ListView1.SelectedItems.Count = 0 Then Exit Sub

            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strRoomNo = Trim(ListView1.SelectedItems(0).Text)

        ElseIf TabControl1.SelectedTabIndex = 1 Then    '交接记录

            If ListView2.Items.Count = 0 Then Exit Sub
            If ListView2.SelectedItems.Count = 0 Then Exit Sub

            If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strRoomNo = Trim(ListView2.SelectedItems(0).Text)


        ElseIf TabControl1.SelectedTabIndex = 2 Then    '上报情况

            If ListView3.Items.Count = 0 Then Exit Sub
            If ListView3.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView3.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strRoomNo = Trim(ListView3.SelectedItems(0).Text)

        ElseIf TabControl1.SelectedTabIndex = 3 Then    '总值班记录

            If ListView4.Items.Count = 0 Then Exit Sub
            If ListView4.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView4.SelectedItems(0).Text) = "合计:" Then Exit Sub


            strRoomNo = Trim(ListView4.SelectedItems(0).Text)


        ElseIf TabControl1.SelectedTabIndex = 4 Then    '值班领导上报

            If ListView5.Items.Count = 0 Then Exit Sub
            If ListView5.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView5.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strRoomNo = Trim(ListView5.SelectedItems(0).Text)

        ElseIf TabControl1.SelectedTabIndex = 5 Then    '部门上报
            If ListView6.Items.Count = 0 Then Exit Sub
            If ListView6.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView6.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strRoomNo = Trim(ListView6.SelectedItems(0).Text)


        End If

        ' strRoomNo stays empty for a tab index above 5 or for a row with a blank first column, so
        ' nothing is opened then. The trailing arguments "0", False, False, Nothing, False are the
        ' same for every tab.
        If strRoomNo.Length > 0 Then
            ShowOrderConsume(strRoomNo, "0", False, False, Nothing, False)
        End If

        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shared by all six list views. It ignores which list raised the event and calls
    ''' Button4_Click, which reads the list of the currently selected tab, so a double-click opens
    ''' the selected row there.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView2.DoubleClick, ListView5.DoubleClick, ListView4.DoubleClick, ListView3.DoubleClick, ListView6.DoubleClick

        Button4_Click(sender, e)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err
        ' While m_blnIsFristRefresh is True, a selection change is ignored. Afterwards, a new
        ' selection moves focus to TextBox1 so the query text can be typed next.
        If m_blnIsFristRefresh = True Then

            Exit Sub
        End If

        Me.TextBox1.Focus()
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err

        ' When m_blnReportFindLongDay is True, any start value is accepted; otherwise the start
        ' may not precede m_datReportServerDay.
        If main_ParamList.m_blnReportFindLongDay = True Then
            Exit Sub
        Else

            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date part is replaced by the server day while the picked time of day is
                ' kept. For example, a value on an earlier day at 08:30:00 becomes the server day
                ' at 08:30:00. The built string is converted back to a date implicitly on
                ' assignment.
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If

        End If

        Exit Sub
err:
        Err.Clear()
    End Sub
End Class
