''' <summary>
''' A report form that lists room price change records from TR_RoomPrice_List for the current chain
''' within a date range. Records can be filtered by operator, room number, changed prices only, and
''' a less/equal/greater test on the new price. Load sets the default range, applies the saved
''' column layout, fills both combo boxes and then runs the first query. Later queries run only from
''' the refresh button. Each query rebuilds the SQL text and reloads the ListView from the shared
''' dataset, which is cleared after every use. Most handlers trap errors and clear them, so a
''' failure ends that handler without a message.
''' </summary>
Public Class frmReportRoomPriceList

    ''' <summary>
    ''' Server time read once on load and used only to seed the default date range.
    ''' </summary>
    Dim m_datServerTime As DateTime

    '//房价更改记录
    Private Sub frmReportRoomPriceList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any failing step jumps to the label and is cleared, so the steps after it are silently
        ' skipped.
        On Error GoTo err_Renamed
        TextBox1.Text = ""
        TextBox2.Text = ""
        m_datServerTime = GetServerDate()
        ' The range starts at midnight ten days before the server date; a server time of the 15th
        ' at 14:30 gives the 5th at 00:00.
        DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        ' 0.9999 hours is 3599.64 seconds, so the end is 23:59:59.64 of the current day, which the
        ' query's second-level format sends as 23:59:59.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)
        ' Headers are clickable only when the saved column layout was read, and a header click
        ' triggers sorting through ColumnClick.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' This must run before the refresh, because the query compares both combo box texts to the
        ' default values set here; empty texts would add an operator filter for a blank name.
        InitBasicItem()
        RefreshRoomPriceList()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' Passes the clicked column index to the shared sort routine.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        ' Both group boxes stretch to the form's right edge and the lower one to its bottom; the
        ' list stays inset by 4 and 10 pixels.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub frmReportRoomPriceList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo err_Renamed
        ' "<所有>" is the sentinel RefreshRoomPriceList checks to skip the operator filter.
        ComboBox1.Items.Add(("<所有>"))
        ' These four texts are matched literally in the Select Case in RefreshRoomPriceList, so
        ' both places must change together.
        ComboBox2.Items.Add(("所有*"))
        ComboBox2.Items.Add(("小于<"))
        ComboBox2.Items.Add(("等于="))
        ComboBox2.Items.Add(("大于>"))
        ' Lists user names whose group belongs to the current chain or to every chain; single
        ' quotes are doubled so the chain number stays inside the SQL literal.
        sqlstr = "SELECT a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim mint_RCount As Integer
                mint_RCount = mds.Tables(0).Rows.Count
                If mint_RCount > 0 Then
                    Dim i As Integer
                    For i = 0 To mint_RCount - 1
                        ' Null names are skipped rather than added as blank entries.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "所有*"
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomPriceList()
        On Error GoTo err_Renamed
        Dim datTradeTime As Date
        Dim dblOldPrive As Double, dblNewPrive As Double
        Dim mintSelectNum As Integer = 0
        ' The first selected row index is kept so the same position can be reselected after
        ' reloading; with index 5 and only 3 new rows, nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            mintSelectNum = ListView1.SelectedItems.Item(0).Index
        End If
        Dim itmX As ListViewItem
        Dim i As Integer, mint_SPCount As Integer
        Dim mstrCmp As String
        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' The typed price is parsed here but reaches the SQL only when a comparison other than
        ' "所有*" is chosen.
        dblNewPrive = main_ParamList.StringToDouble(TextBox2.Text)
        sqlstr = "SELECT TradeTime,TradeMan,Order_No,Room_No,Old_Price,New_Price,LongTime,Remarks FROM TR_RoomPrice_List"
        ' Both ends of the range are inclusive and formatted to the second.
        sqlstr = sqlstr & " WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text).Length > 0 Then
            sqlstr = sqlstr & " AND Room_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked Then
            ' Keeps only rows where the price actually changed.
            sqlstr = sqlstr & " AND Old_Price<>New_Price"
        End If
        mstrCmp = Trim(ComboBox2.Text)
        ' Any text other than the three comparison entries, including "所有*", adds no price
        ' condition.
        Select Case mstrCmp
            Case "小于<"
                sqlstr = sqlstr & " AND New_Price<" & Trim(Str(dblNewPrive.ToString))
            Case "等于="
                sqlstr = sqlstr & " AND New_Price=" & Trim(Str(dblNewPrive.ToString))
            Case "大于>"
                sqlstr = sqlstr & " AND New_Price>" & Trim(Str(dblNewPrive.ToString))
        End Select
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                mint_SPCount = mds.Tables(0).Rows.Count
                If mint_SPCount > 0 Then
                    ' The row count is turned into the last index for the loop.
                    mint_SPCount = mint_SPCount - 1
                    For i = 0 To mint_SPCount
                        itmX = New ListViewItem
                        ' Each null column becomes a single space, so every row gets all eight
                        ' cells and values stay under their headers.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datTradeTime = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            itmX.Text = datTradeTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            itmX.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("TradeMan"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Order_No"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Room_No"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Old_Price")) = False Then
                            dblOldPrive = CDbl(mds.Tables(0).Rows(i).Item("Old_Price"))
                            itmX.SubItems.Add(Trim(dblOldPrive.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("New_Price")) = False Then
                            ' The same variable that held the filter value is overwritten per row;
                            ' the filter has already been written into the SQL text.
                            dblNewPrive = CDbl(mds.Tables(0).Rows(i).Item("New_Price"))
                            itmX.SubItems.Add(Trim(dblNewPrive.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("LongTime")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("LongTime"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the remembered row only if the new list is long enough.
        If ListView1.Items.Count > mintSelectNum Then
            ListView1.Items.Item(mintSelectNum).Selected = True
        End If
        ' The wait indicator is hidden on both the normal and the error path.
        UcWaiterFor1.Visible = False
        Exit Sub
err_Renamed:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomPriceList()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_Renamed
        ' The print settings dialog gets the list itself, the form title and a subtitle
        ' summarizing every current filter.
        Dim frmX As New frmListViewPrintSet
        frmX.m_objListView = ListView1
        frmX.m_strReportTitle = Me.Text
        frmX.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 操作员:" & Trim(ComboBox1.Text) & ", 房号:" & Trim(TextBox1.Text) & ",新房价:" & Trim(ComboBox2.Text) & Trim(TextBox2.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmX.ShowDialog()
        ' When the dialog saved a column layout, the header style is reapplied the same way as on
        ' load.
        If frmX.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmX.Dispose()
        frmX = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_Renamed
        ' After an operator is picked, focus moves on to the room number box.
        TextBox1.Focus()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_Renamed
        If main_ParamList.m_blnReportFindLongDay = False Then
            ' Unless long searches are allowed, a start earlier than the report limit day is moved
            ' onto that day, keeping the chosen time of day; picking the 25th of the previous
            ' month at 08:00 with a limit of the 1st gives the 1st at 08:00.
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

End Class
