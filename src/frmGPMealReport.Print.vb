' Prints the list view on the selected tab and finds payment-type columns by header text. The
' print handler picks the list view for the tab, fills the print settings dialog's title and
' subtitle, and shows the dialog. If the dialog's save flag is set, it then reloads the column
' settings. Both routines clear any runtime error and exit.
Partial Public Class frmGPMealReport

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err

        Dim objPrintSet As New frmListViewPrintSet

        '当前页面
        Select Case Me.SuperTabControl1.SelectedTabIndex
            ' Tab indexes 0 to 4 map to ListView1 to ListView5, and indexes 5 to 8 map to
            ' ListView7 to ListView10.
            Case 0
                objPrintSet.m_objListView = ListView1
            Case 1
                objPrintSet.m_objListView = ListView2
            Case 2
                objPrintSet.m_objListView = ListView3
            Case 3
                objPrintSet.m_objListView = ListView4
            Case 4
                objPrintSet.m_objListView = ListView5
            Case 5
                objPrintSet.m_objListView = ListView7
            Case 6
                objPrintSet.m_objListView = ListView8
            Case 7
                objPrintSet.m_objListView = ListView9
            Case 8
                objPrintSet.m_objListView = ListView10
        End Select

        '报表的标题
        objPrintSet.m_strReportTitle = Me.SuperTabControl1.SelectedTab.Text

        With objPrintSet
            ' Both dates are printed without a time, as the queries cover whole days.
            .m_strReportSubTitle = "营业日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " 至 " & Me.DateTime2.Value.ToString("yyyy-MM-dd") & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
            .ShowDialog()
            .Dispose()

            If .m_blnSaveConfitFlag = True Then
                If ReadReportConfigSub(.m_objListView) = True Then
                    ' The header is clickable only when the saved settings are read back
                    ' successfully; otherwise it is made non-clickable.
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable ' 设置HeaderStyle为Clickable
                Else
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
        End With

        objPrintSet = Nothing

        Exit Sub
Err:
        Err.Clear()
    End Sub
    ''' <remarks>根据付款方式值,找到相应列的索引值</remarks>
    Private Function GetPayTypeIndex(ByVal p_strPayType As String) As Integer
        Dim i As Integer

        On Error GoTo Err
        ' The result stays -1 when no header matches or an error occurs.
        GetPayTypeIndex = -1

        p_strPayType = Trim(p_strPayType)

        With ListView1.Columns
            ' Column 0 is skipped. Both texts are trimmed, so " Cash " matches a header "Cash" at
            ' index 2 and returns 2.
            For i = 1 To .Count - 1
                If Trim(.Item(i).Text) = p_strPayType Then
                    Return i
                End If
            Next i
        End With

        Exit Function
Err:
        Err.Clear()
    End Function
End Class
