' Shows a filterable list of room check-ins whose check-in time falls in a chosen window, with one
' summary row, printing, and an edit dialog for the selected row. On load, the form sets the
' window from the server date, applies any saved column layout, fills the three filter combos, and
' only then runs the first query. That order matters because RefreshRoomChangeList skips a filter
' only when its combo text is exactly "<所有>". The query text and result set are the shared sqlstr
' and mds, which both InitBasicItem and RefreshRoomChangeList overwrite and clear. Refresh, Enter
' in the search box and a return from the edit dialog all rebuild the whole list.
Option Explicit On

Public Class frmReportCheckInPrice
    ''' <summary>
    ''' Server time read once at load. It anchors the default report window, so a wrong client clock
    ''' does not shift the window.
    ''' </summary>
    Private m_datServerTime As Date
    Private Sub frmReportCheckInPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        TextBox1.Text = ""

        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23:59:59.64 on the same day. The query formats this bound to whole
        ' seconds, so the upper limit becomes that day at 23:59:59.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        ' ReadReportConfigSub returns True or False, and that result alone decides whether headers
        ' can be clicked. Header clicks sort through ListViewSetOrder.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Me.InitBasicItem()
        '-----------------------------------------
        Me.RefreshRoomChangeList()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_Handle
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches both group boxes to the client area and fits the list inside GroupBox2. The 4 and
    ''' 10 pixel reductions keep the list inside the box border. A too-small form can produce
    ''' negative sizes, and the error handler silently ignores that.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Err_Handle

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmReportCheckInPrice_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo Err_Handle
        ComboBox1.Items.Add("<所有>")
        ComboBoxEx1.Items.Add("<所有>")
        ComboBoxEx2.Items.Add("<所有>")


        ' One UNION query loads all three lookups in a single round trip. The constant RMID column
        ' (1, 2 or 3) tags each row with its target combo. Rows match the current chain or a blank
        ' chain; users match the current chain or the "<所有>" chain group.
        sqlstr = "SELECT 1 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 3 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='营销员' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"

        ' Sorting by RMID and then Item_Name keeps each combo's entries alphabetical after the
        ' "<所有>" entry added above. UNION also drops duplicate name and type pairs.
        sqlstr = sqlstr + " ORDER BY RMID,Item_Name ASC"

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        Dim i As Integer, j As Integer
        Dim lngType As Integer
        Dim strVal As String
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    For j = 0 To i - 1
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RMID")) Then
                            ' A null RMID becomes 0, which matches none of the branches below, so
                            ' that row is dropped.
                            lngType = CInt(mds.Tables(0).Rows(j).Item("RMID"))
                        Else
                            lngType = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) Then
                            strVal = Trim(CStr(mds.Tables(0).Rows(j).Item("Item_Name")))
                        Else
                            strVal = ""
                        End If
                        ' Blank names are skipped, so no combo gets an empty entry that would be
                        ' treated as a real filter value.
                        If strVal.Length > 0 Then
                            ''1 客源 2 接待员 3 营销员
                            If lngType = 1 Then
                                ComboBox1.Items.Add(Trim(strVal))
                            ElseIf lngType = 2 Then
                                ComboBoxEx1.Items.Add(Trim(strVal))

                            ElseIf lngType = 3 Then
                                ComboBoxEx2.Items.Add(Trim(strVal))


                            End If
                        End If
                    Next j
                End If
            End If
            mds.Clear()
        End If
        ' Setting the text to "<All>" after filling means the first refresh applies none of these
        ' three filters.
        ComboBox1.Text = "<所有>"
        ComboBoxEx1.Text = "<所有>"
        ComboBoxEx2.Text = "<所有>"

        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch. Each matching room row becomes one item, followed by a
    ''' highlighted total row when there is at least one row. The query combines the fixed
    ''' conditions with optional filters taken from the combos, the search box and the two price
    ''' checkboxes.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo Err_Handle
        Dim objListViewItem As ListViewItem
        Dim i As Integer, j As Integer
        Dim lngSumRooms As Long
        Dim dblValue As Double
        Dim strTemp As String
        Dim datStartTime As Date, datEndTime As Date
        Dim intSelectedIndex As Integer
        lngSumRooms = 0

        ' Remembers the selected row position so it can be selected again after reloading. With no
        ' selection it defaults to 0, so a non-empty result always ends with its first row
        ' selected.
        intSelectedIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelectedIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        sqlstr = "SELECT a.Order_No,b.ListNo,b.Room_No,b.Room_Type,b.Room_Price,b.Room_PriceS,b.RoomPrice,b.SelectRoomTime,b.Cancel_Date,"
        sqlstr = sqlstr & "b.Sited_Days, a.MadeMan, a.SalerName, a.Custom_Type, b.Man_Name, b.Man_Sex, b.Man_IDNo,a.Vip_SubNo,a.Custom_No"
        sqlstr = sqlstr + " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"


        ' The window is half-open: it includes the start time and excludes the end time, compared
        ' as "yyyy-MM-dd HH:mm:ss" strings.
        sqlstr = sqlstr + " AND b.SelectRoomTime>='" + DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "' AND b.SelectRoomTime<'" + DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        ' Only the listed order states and room bill states are reported.
        sqlstr = sqlstr + " AND (a.Order_State=0 OR a.Order_State=1 OR a.Order_State=3) AND (b.Room_BillState=2 OR b.Room_BillState=3)"

        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes are doubled before the typed or chosen value is placed in the SQL
            ' literal.
            sqlstr = sqlstr + " AND a.Custom_Type='" + Replace(Trim(ComboBox1.Text), "'", "''") + "'"
        End If

        If Trim(ComboBoxEx1.Text) <> "<所有>" Then
            sqlstr = sqlstr + " AND a.MadeMan='" + Replace(Trim(ComboBoxEx1.Text), "'", "''") + "'"
        End If

        If Trim(ComboBoxEx2.Text) <> "<所有>" Then
            sqlstr = sqlstr + " AND a.SalerName='" + Replace(Trim(ComboBoxEx2.Text), "'", "''") + "'"
        End If

        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Replace(Trim(TextBox1.Text), "'", "''")
            ' One search term is tried against many columns at once. Guest name matches as a
            ' substring; the other columns must match exactly. For example, typing a room number
            ' also matches an order number or ID number equal to the same text.
            sqlstr = sqlstr & " AND (a.Order_No='" + strTemp + "' OR b.Room_No='" + strTemp + "' OR b.Man_Name LIKE '%" + strTemp + "%' OR b.Man_IDType='" + strTemp + "'"
            sqlstr = sqlstr & " OR b.Man_IDNo='" + strTemp + "' OR a.Vip_SubNo='" + strTemp + "' OR a.Custom_No='" + strTemp + "' OR b.Man_Sex='" + strTemp + "')"
        End If

        ' CheckBox1 keeps rows whose actual price equals Room_Price, and CheckBox2 keeps rows
        ' equal to Room_PriceS. Both checked keeps rows matching either one. Neither checked adds
        ' no price condition at all.
        If CheckBox1.Checked And CheckBox2.Checked Then
            sqlstr = sqlstr & " AND (b.RoomPrice=b.Room_Price OR b.RoomPrice=b.Room_PriceS)"
        ElseIf CheckBox1.Checked Then
            sqlstr = sqlstr & " AND (b.RoomPrice=b.Room_Price)"
        ElseIf CheckBox2.Checked Then
            sqlstr = sqlstr & " AND (b.RoomPrice=b.Room_PriceS)"
        End If

        sqlstr = sqlstr + " ORDER BY a.Order_No,b.Room_No ASC"


        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        ' Each row fills the item text plus 16 subitems in a fixed order that must
                        ' match the ListView's columns. A null field becomes a single space so
                        ' later columns do not shift left.
                        objListViewItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Order_No")) Then
                            objListViewItem.Text = Trim(CStr(mds.Tables(0).Rows(j).Item("Order_No")))
                        Else
                            objListViewItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_No")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Room_No"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_Type")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Room_Type"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_Price")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(j).Item("Room_Price"))
                            objListViewItem.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_PriceS")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(j).Item("Room_PriceS"))
                            objListViewItem.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RoomPrice")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(j).Item("RoomPrice"))
                            objListViewItem.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SelectRoomTime")) Then
                            datStartTime = CDate(mds.Tables(0).Rows(j).Item("SelectRoomTime"))
                            ' Times are shown to the minute, even though the filter above compares
                            ' to the second.
                            objListViewItem.SubItems.Add(datStartTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Cancel_Date")) Then
                            datEndTime = CDate(mds.Tables(0).Rows(j).Item("Cancel_Date"))
                            objListViewItem.SubItems.Add(datEndTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Sited_Days")) Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Sited_Days").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("MadeMan")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("MadeMan"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SalerName")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("SalerName"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Custom_Type")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_Type"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Man_Name")) Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(j).Item("Man_Name")))
                            ' The guest name is shown only after CreateGuestInformPSW with mode 0
                            ' transforms it. The ID number below uses mode 1 the same way. The
                            ' stored values never reach the list directly.
                            strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                            objListViewItem.SubItems.Add(strTemp)
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Man_Sex")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Man_Sex"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Man_IDNo")) Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(j).Item("Man_IDNo")))
                            strTemp = main_ParamList.CreateGuestInformPSW(1, strTemp)
                            objListViewItem.SubItems.Add(strTemp)
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        '-----------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Vip_SubNo")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Vip_SubNo"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Custom_No")) Then
                            objListViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_No"))))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                            ' ListNo is kept in Tag instead of a column. Button4_Click passes it,
                            ' together with the order number in Text, to ShowCheckInEdit to pick
                            ' out the exact room line.
                            objListViewItem.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            objListViewItem.Tag = "0"
                        End If

                        lngSumRooms = lngSumRooms + 1
                        ' //加到表尾
                        ListView1.Items.Add(objListViewItem)
                    Next j
                    ' //合计信息
                    objListViewItem = New ListViewItem
                    ' The total row counts data rows only. Its text prefix "合计:" is how
                    ' Button4_Click recognises it and refuses to open it for editing.
                    objListViewItem.Text = "合计: " & Trim(lngSumRooms.ToString)
                    ' These 16 blank subitems match the data rows' column count, so sorting and
                    ' printing see a full row.
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.UseItemStyleForSubItems = True
                    objListViewItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the new result is shorter than the old selected position, no row is selected.
        If ListView1.Items.Count > intSelectedIndex Then
            ListView1.Items(intSelectedIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
Err_Handle:
        ' On any failure, the list is emptied instead of left half-filled, and the error text is
        ' shown. The other handlers in this form discard their errors silently.
        UcWaiterFor1.Visible = False
        ListView1.Items.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ' //事件处理
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Opens the print setup for the current list, passing a subtitle made of the filter values
    ''' plus the print time and the user's name. If the dialog saved a new column configuration, the
    ''' layout is re-read so the header style matches the new setting.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_Handle
        Dim obj As New frmListViewPrintSet

        obj.m_objListView = ListView1
        obj.m_strReportTitle = Me.Text

        ' The subtitle takes the date from the start picker but the clock time from the end
        ' picker.
        obj.m_strReportSubTitle = "酒店日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm") & ", 客源类型:" & Trim(ComboBox1.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        obj.ShowDialog()
        If obj.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        obj.Dispose()
        obj = Nothing
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the selected check-in, using the order number from the item text
    ''' and the ListNo from Tag. It reloads the list only when the dialog returns True.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_Handle
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems(0).Text).StartsWith("合计:") Then
                    Exit Sub
                End If
                If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(CStr(ListView1.SelectedItems(0).Tag)), "", False, "", False, False, Nothing, False) Then
                    Call RefreshRoomChangeList()
                End If
            End If
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Err_Handle
        TextBox1.Focus()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handle
        TextBox1.Focus()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Double-clicking a row does the same as Button4, including skipping the total row.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless long-range searches are allowed, a start earlier than the report server day is moved
    ''' onto that day, keeping the chosen clock time. For example, a start picked two days early at
    ''' 08:00 becomes the server day at 08:00. The end picker is not clamped.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_Handle
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
End Class
