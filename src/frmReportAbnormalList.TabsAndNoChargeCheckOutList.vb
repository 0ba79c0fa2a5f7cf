' Lays out and fills a tabbed report form. Each panel's resize handler stretches its group box and
' list view to fit the panel. Changing tabs reloads the selected tab's list only while that tab's
' Tag is empty. InitBasicItem fills ComboBox1 with operator names for the current chain, and
' RefreshItemAList builds a query from the date pickers, TextBox1 and ComboBox1, then turns each
' returned row into a ListView1 item. Both loaders share the sqlstr and mds fields and clear mds
' before and after reading it. Errors in resizing and tab changes are cleared silently, while a
' failed list load shows a message.
Partial Public Class frmReportAbnormalList
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "   变量定义"

    ''' <summary>
    ''' When True, TabControl1_SelectedTabChanged returns at once, so switching tabs loads nothing
    ''' and leaves ComboBox1's enabled state as it was.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean

#End Region

#Region "   form窗体控件事件处理"

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize

        ' Any failure jumps to the label, which only clears the error; if the group box sizing
        ' fails, the list view sizing is skipped too.
        On Error GoTo tabpage2_resize_err

        ' The group box runs from its own left and top position to the panel's right edge and to 2
        ' pixels above the bottom; a 600x400 client area with the box at (4,20) gives a 596x378
        ' box.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2

        '--------------------------------------
        ListView2.Width = GroupBoxB1.Width - 4
        ' The list view stays 4 pixels narrower and 10 pixels shorter than its group box, so a
        ' 596x378 box gives a 592x368 list.
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
tabpage2_resize_err:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize

        On Error GoTo tabpage3_resize_err

        ' Same layout as TabControlPanel2_Resize, applied to GroupBoxC1 and ListView3.
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2

        '--------------------------------------
        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10
        Exit Sub
tabpage3_resize_err:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize

        On Error GoTo tabpage4_resize_err

        ' Same layout as TabControlPanel2_Resize, applied to GroupBoxD1 and ListView4.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2

        '--------------------------------------
        ListView4.Width = GroupBoxD1.Width - 4
        ListView4.Height = GroupBoxD1.Height - 10
        Exit Sub
tabpage4_resize_err:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel5.Resize

        On Error GoTo tabpage5_resize_err

        ' Same layout as TabControlPanel2_Resize, applied to GroupBoxE1 and ListView5.
        GroupBoxE1.Width = TabControlPanel5.ClientSize.Width - GroupBoxE1.Left
        GroupBoxE1.Height = TabControlPanel5.ClientSize.Height - GroupBoxE1.Top - 2

        '--------------------------------------
        ListView5.Width = GroupBoxE1.Width - 4
        ListView5.Height = GroupBoxE1.Height - 10
        Exit Sub
tabpage5_resize_err:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel6_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel6.Resize

        On Error GoTo tabpage6_resize_err

        ' Same layout as TabControlPanel2_Resize, applied to GroupBoxF1 and ListView6.
        GroupBoxF1.Width = TabControlPanel6.ClientSize.Width - GroupBoxF1.Left
        GroupBoxF1.Height = TabControlPanel6.ClientSize.Height - GroupBoxF1.Top - 2

        '--------------------------------------
        ListView6.Width = GroupBoxF1.Width - 4
        ListView6.Height = GroupBoxF1.Height - 10
        Exit Sub
tabpage6_resize_err:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged

        On Error GoTo change_err

        If m_blnIsFristRefresh = True Then Exit Sub

        ' Re-enabled on every handled tab change, so the operator filter becomes usable again
        ' after leaving the tab at index 5, which disables it.
        ComboBox1.Enabled = True

        Select Case TabControl1.SelectedTabIndex
            Case 0
                ' A tab is reloaded only while its Tag is an empty string; any other Tag keeps the
                ' list as last loaded.
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshItemAList()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshItemBList()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshItemCList()
                End If
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then
                    Call RefreshItemDList()
                End If
            Case 5
                If TabControl1.Tabs(5).Tag = "" Then
                    Call RefreshItemFList()

                End If
                ' Disabled whenever index 5 is selected, whether or not its list was reloaded.
                ComboBox1.Enabled = False
        End Select

        Exit Sub
change_err:
        ' Errors that reach this handler are discarded without any message.
        Err.Clear()
    End Sub

#End Region
#Region "   刷新和初始化数据函数"

    ''初始化系统表中的基本信息
    Private Sub InitBasicItem()

        On Error GoTo Err_Init
        Dim I As Integer
        Dim lngItemRecourdCount As Integer
        Dim strItemNameToValue As String

        ' Added before the query runs so it is always the first entry; RefreshItemAList treats
        ' this text as meaning no operator filter.
        ComboBox1.Items.Add("<所有>")

        ' Takes user names whose group belongs to the current chain or whose group chain is the
        ' literal '<所有>'; quotes in the chain number are doubled before it is embedded.
        sqlstr = "SELECT a.Use_Name AS Item_Name " & _
            "FROM User_QuanXian a,User_Group b " & _
            "WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngItemRecourdCount = mds.Tables(0).Rows.Count
                If lngItemRecourdCount > 0 Then

                    For I = 0 To lngItemRecourdCount - 1
                        ' Null names are skipped, so the combo can hold fewer names than rows
                        ' returned.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            strItemNameToValue = Trim(CStr(mds.Tables(0).Rows(I).Item("Item_Name")))
                            ComboBox1.Items.Add(strItemNameToValue)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"

        Exit Sub
Err_Init:
        Err.Clear()
        ' Even on failure the filter text is reset, so RefreshItemAList adds no operator
        ' condition.
        ComboBox1.Text = "<所有>"
    End Sub

    Private Sub RefreshItemAList()

        On Error GoTo ItemAList_Err
        Dim I As Integer
        Dim lngItemRecourdCount As Integer
        Dim dblItemValue As Double
        Dim dtmItemDate As DateTime
        Dim lvwtmp As ListViewItem
        Dim lngGoalIndex As Integer
        Dim strItemNameToValue As String

        ' Remembers the selected row position, or 0 when nothing is selected, so the same position
        ' can be reselected after the reload.
        lngGoalIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            lngGoalIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        ' Joins orders with their room lines and with the rows of TR_GetHaveReckonList for this
        ' chain and the DateTime1 to DateTime2 range, keeping only orders in the current chain
        ' whose Order_State is 3.
        sqlstr = "Select b.ListNo," & _
        "a.Order_No,b.Room_No,a.Custom_Type,b.RoomPrice,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag," & _
                    "b.Man_TelNo,a.MadeMan From TR_Order_Inform a,TR_Order_Room_List b," & _
                "dbo.TR_GetHaveReckonList('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') c " & _
            "WHERE a.Order_No=b.Order_No And a.Order_State=3 AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' Both bounds are inclusive and formatted to the second, so a ReckonTime exactly equal to
        ' DateTime2 is kept.
        sqlstr = sqlstr & " And a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"


        strItemNameToValue = Trim(TextBox1.Text)
        If strItemNameToValue.Length > 0 Then
            strItemNameToValue = Replace(strItemNameToValue, "'", "''")
            ' One search text is matched exactly against order number, room number and phone, and
            ' as a substring of the guest name; quotes were doubled first, so O'Neil is sent as
            ' O''Neil.
            sqlstr = sqlstr & " AND (a.Order_No='" & strItemNameToValue & "' OR b.Room_No='" & strItemNameToValue & "' OR b.Man_Name LIKE '%" & strItemNameToValue & "%' OR b.Man_TelNo='" & strItemNameToValue & "')"
        End If

        ' Keeps rooms where more than m_intYCTJTimeReckonNoScore minutes passed between
        ' SelectRoomTime and Cancel_Date; with a setting of 15, a 20-minute gap is listed and a
        ' 15-minute gap is not.
        sqlstr = sqlstr & " And DATEDIFF(Minute,b.SelectRoomTime,b.Cancel_Date)>" & Trim(main_ParamList.m_intYCTJTimeReckonNoScore.ToString()) & " And a.Order_No = c.Order_No"

        ' An empty combo or '<所有>' adds no condition; any other text restricts rows to that
        ' MadeMan.
        If Trim(ComboBox1.Text) <> "" AndAlso Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " Order By a.Order_No,b.Room_No ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngItemRecourdCount = mds.Tables(0).Rows.Count
                If lngItemRecourdCount > 0 Then
                    ' Turned into the last row index, so the loop covers rows 0 through Count-1.
                    lngItemRecourdCount = lngItemRecourdCount - 1

                    For I = 0 To lngItemRecourdCount
                        lvwtmp = New ListViewItem
                        ' Null columns become a single space so every item keeps the same number
                        ' of subitems and later columns stay aligned.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Order_No")) Then
                            lvwtmp.Text = Trim(CStr(mds.Tables(0).Rows(I).Item("Order_No")))
                        Else
                            lvwtmp.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Room_No")) Then
                            lvwtmp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(I).Item("Room_No"))))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If
                        'Custom_Type
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Custom_Type")) Then
                            lvwtmp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(I).Item("Custom_Type"))))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        'RoomPrice
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("RoomPrice")) Then
                            dblItemValue = CDbl(mds.Tables(0).Rows(I).Item("RoomPrice"))
                            lvwtmp.SubItems.Add(Trim(dblItemValue.ToString))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        'Man_Name
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Man_Name")) Then
                            strItemNameToValue = Trim(CStr(mds.Tables(0).Rows(I).Item("Man_Name")))
                            ' The guest name is shown only after passing through
                            ' CreateGuestInformPSW with mode 0; the phone below uses mode 2.
                            strItemNameToValue = main_ParamList.CreateGuestInformPSW(0, strItemNameToValue)
                            lvwtmp.SubItems.Add(strItemNameToValue)
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        'SelectRoomTime
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("SelectRoomTime")) Then
                            dtmItemDate = CDate(mds.Tables(0).Rows(I).Item("SelectRoomTime"))
                            lvwtmp.SubItems.Add(Trim(dtmItemDate.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        'Cancel_Date
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Cancel_Date")) Then
                            dtmItemDate = CDate(mds.Tables(0).Rows(I).Item("Cancel_Date"))
                            lvwtmp.SubItems.Add(Trim(dtmItemDate.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        '租金类别
                        strItemNameToValue = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(I).Item("Sited_TimeFlag") > 0 Then
                                strItemNameToValue = "钟点"
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(I).Item("Sited_FreeFlag") > 0 Then
                                strItemNameToValue = "免费"
                            End If
                        End If
                        lvwtmp.SubItems.Add(strItemNameToValue)

                        'Man_TelNo
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Man_TelNo")) Then
                            strItemNameToValue = Trim(CStr(mds.Tables(0).Rows(I).Item("Man_TelNo")))
                            strItemNameToValue = main_ParamList.CreateGuestInformPSW(2, strItemNameToValue)
                            lvwtmp.SubItems.Add(strItemNameToValue)
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        'MadeMan
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("MadeMan")) Then
                            lvwtmp.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(I).Item("MadeMan"))))
                        Else
                            lvwtmp.SubItems.Add(" ")
                        End If

                        ' Tag carries ListNo as text, or "0" when it is null, so every item has a
                        ' Tag value.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            lvwtmp.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString())
                        Else
                            lvwtmp.Tag = "0"
                        End If

                        ListView1.Items.Add(lvwtmp)
                    Next

                End If
            End If

            ' Cleared only on the normal path; a failure jumps past this and leaves whatever mds
            ' holds.
            mds.Clear()
        End If

        ' Reselects the remembered position only if the new list is long enough; a previous
        ' selection at index 5 over a 3-row result leaves nothing selected.
        If ListView1.Items.Count > lngGoalIndex Then
            ListView1.Items(lngGoalIndex).Selected = True
        End If

        Exit Sub

' Any error ends the load with a message, and rows already added stay in the list.
ItemAList_Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

#End Region
End Class
