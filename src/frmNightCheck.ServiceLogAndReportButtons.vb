' Event handlers for the night-check form's service-log and report buttons. ButtonF1 queries the
' shared sqlstr/mds dataset for the current chain's log rows in the DateTimeF1–DateTimeF2 range
' and fills ListView6. ButtonF2 hands that ListView to a print-settings dialog. ButtonX1 and
' ButtonX2 open report dialogs for the hotel date in DateTimeA1.
Imports System
Imports DevComponents.DotNetBar

Partial Public Class frmNightCheck
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub ButtonF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF1.Click
        On Error GoTo Err_
        Dim lngCurRow As Integer = 0, datTradeTime As Date

        ' Remember the selected index before clearing so the same position can be reselected after
        ' the reload; it defaults to 0, so the first row is selected when nothing was selected
        ' before.
        If ListView6.SelectedItems.Count > 0 Then lngCurRow = ListView6.SelectedItems(0).Index
        ListView6.Items.Clear()

        Dim i As Integer, k As Integer, datTimeS As Date, datTimeE As Date

        ' Quotes in the chain number are doubled. The start bound has no time part, so rows from
        ' the start of DateTimeF1's day match, while the end bound keeps DateTimeF2's full time.
        sqlstr = "SELECT ListNo,TradeTime,LogText FROM TR_OPC_LogList WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" & _
                 " AND TradeTime>='" & DateTimeF1.Value.ToString("yyyy-MM-dd") & "'" & _
                 " AND TradeTime<='" & DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        sqlstr = sqlstr & " Order By ListNo ASC"

        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim lt As ListViewItem
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' Convert the count to a last index, e.g. 3 rows give i = 2 and k runs 0 to 2.
                    i = i - 1
                    For k = 0 To i
                        lt = New ListViewItem
                        ' The first column shows the position in the list (1, 2, 3…), not ListNo,
                        ' which is kept in Tag instead.
                        lt.Text = Trim((k + 1).ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("TradeTime")) Then
                            datTradeTime = CDate(mds.Tables(0).Rows(k).Item("TradeTime"))
                            lt.SubItems.Add(datTradeTime.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            ' A single-space placeholder keeps LogText in the third column when
                            ' TradeTime is null.
                            lt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("ListNo")) Then
                            lt.Tag = Trim(mds.Tables(0).Rows(k).Item("ListNo").ToString())
                        Else
                            lt.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("LogText")) Then
                            lt.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(k).Item("LogText"))))
                        Else
                            lt.SubItems.Add(" ")
                        End If

                        ListView6.Items.Add(lt)
                    Next k
                End If
            End If
            ' The rows have already been copied into the ListView, so the dataset is cleared to
            ' free them.
            mds.Clear()
        End If

        ' Reselect only if the old index still exists, e.g. row 5 was selected but only 3 rows
        ' returned leaves nothing selected.
        If ListView6.Items.Count > lngCurRow Then ListView6.Items.Item(lngCurRow).Selected = True
        Exit Sub
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF2.Click
        On Error GoTo Err_
        Dim obj As New frmListViewPrintSet

        obj.m_objListView = ListView6
        obj.m_strReportTitle = "服务运行日志"
        obj.m_strReportSubTitle = "日期查询:" & DateTimeF1.Value.ToString("yyyy-MM-dd") & "至" & DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(main_ParamList.m_strUserName)

        obj.ShowDialog()
        ' Column configuration is reread only when the dialog reports a save, and its result
        ' decides whether headers are clickable.
        If obj.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView6) = True Then
                ListView6.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView6.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        obj.Dispose()
        obj = Nothing
        Exit Sub
' Unlike ButtonF1, errors here are cleared without any message.
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo Err_
        Dim obj As New frmNightCheckReReport
        obj.m_datHotelDate = DateTimeA1.Value
        obj.ShowDialog()
        obj.Dispose()
        obj = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_
        Dim obj As New frmNightCheckScanReport
        obj.m_datHotelDate = DateTimeA1.Value
        obj.ShowDialog()
        obj.Dispose()
        obj = Nothing
        Exit Sub
Err_:
        Err.Clear()
    End Sub

End Class
