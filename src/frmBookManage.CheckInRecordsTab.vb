' Fills the check-in records list on the booking-management form from the order tables, using the
' form's filters, and looks up how many rooms have already been selected for a given key.
' RefreshBookCheckInList builds one SQL string from the combo boxes, date pickers and search box.
' It runs the query through GetDateSet into the form-level mds dataset and copies each row into
' ListView5. It then shows the row count and reselects the earlier position. GetHadSelRoomCount
' only reads the form-level m_Val dataset. It shares no state with the refresh path.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Start of the inclusive TradeTime range used by the check-in query; DateTimeE2 is the end.
    ''' </summary>
    Friend WithEvents DateTimeE1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTimeE2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Shows the number of rows loaded after each refresh.
    ''' </summary>
    Friend WithEvents LabelBC4 As System.Windows.Forms.Label

    Private Sub RefreshBookCheckInList()
        Dim itmX As ListViewItem
        Dim m As Integer
        Dim i As Integer
        Dim p As Integer
        Dim Str As String
        Dim blnTemp0 As Boolean
        Dim TempDate As Date
        Dim TempTime As Date
        Dim Str0 As String
        On Error GoTo errHand
        ' The wait message is closed on both the success and the error path, so every exit from
        ' this method must pass through one of them.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        m = 0
        ' Keeps the selected index so the same position can be reselected after reloading; it
        ' defaults to 0, so the first row gets selected whenever the list is not empty.
        If ListView5.SelectedItems.Count > 0 Then
            m = ListView5.SelectedItems(0).Index
        End If
        ListView5.Items.Clear()
        Str = Trim(ComboBox1.Text)
        ' "<所有>" means no filter; clearing it makes the length check below skip the Custom_Type
        ' clause.
        If Str = "<所有>" Then Str = ""
        sqlstr = "SELECT a.Order_No,a.MadeTime,b.Man_Name,a.Custom_Type,a.Book_Type,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,a.Book_LinkMan,a.Book_LinkTel,b.Room_No,b.Room_BillState,c.TradeTime,c.TradeMan,a.SalerName"
        ' Only take-in rows with DoType 0 are listed, each joined to its room line through BListNo
        ' and to its order, for the current chain only.
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Order_Book_TakeIn c WHERE a.Order_No=c.Order_No AND c.DoType=0 AND a.Order_No=b.Order_No AND b.ListNo=c.BListNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If Trim(ComboBox3.Text) <> "<所有>" Then
            ' Single quotes are doubled so a value such as O'Neil stays inside the SQL literal.
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If Str.Length > 0 Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Str, "'", "''") & "'"
        End If

        ' Both ends are inclusive and include seconds from the pickers, so a record made in the
        ' final second of the end value is still listed.
        sqlstr = sqlstr & " AND (c.TradeTime>='" & DateTimeE1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND c.TradeTime<='" & DateTimeE2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "')"
        Str0 = Trim(TextBox1.Text)
        If Str0.Length > 0 Then
            ' Escaped once here and reused by every search clause below.
            Str0 = Replace(Str0, "'", "''")
            Str = Trim(ComboBox2.Text)
            If Str = "<所有>" Then
                ' Order_No uses a leading wildcard only, so it matches as a suffix: typing 123
                ' finds an order number ending in 123 but not one with 123 in the middle.
                ' Vip_SubNo and Custom_No need an exact match, and the other fields match
                ' anywhere.
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & Str0 &
                    "' OR a.Custom_Name LIKE '%" & Str0 &
                    "%' OR a.Book_LinkMan LIKE '%" & Str0 & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & Str0 & "%' OR a.Vip_SubNo='" & Str0 & "' OR a.Custom_No='" & Str0 & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & Str0 & "%' OR a.Remarks LIKE '%" & Str0 & "%')"
            ElseIf Str = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & Str0 & "')"
            ElseIf Str = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & Str0 & "%' OR a.Book_LinkMan LIKE '%" & Str0 & "%')"
            ElseIf Str = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & Str0 & "')"
            ElseIf Str = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & Str0 & "')"
            ElseIf Str = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & Str0 & "%')"
            ElseIf Str = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & Str0 & "%')"
            ElseIf Str = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & Str0 & "%')"
            ElseIf Str = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & Str0 & "%')"
            End If
        End If
        ' Search text with a ComboBox2 value not listed above adds no clause, so the search box is
        ' then ignored.
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If

        ' Any sort choice other than the two named ones falls back to ordering by order number.
        Str = Trim(ComboBox6.Text)
        If Str = "抵店日期" Then
            ''按抵店日期排序
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf Str = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            ''按预订单号排序
            sqlstr = sqlstr & " ORDER BY a.Order_No ASC"
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                p = mds.Tables(0).Rows.Count
                If p > 0 Then
                    ' Turned into the last index because the For loop bound is inclusive.
                    p -= 1
                    For i = 0 To p
                        itmX = New ListViewItem
                        ' A null column becomes a single space so every item gets the same number
                        ' of subitems, keeping the columns aligned.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            itmX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            itmX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) Then
                            TempTime = mds.Tables(0).Rows(i).Item("MadeTime")
                            ' Mid from position 3 drops the century digits, leaving a two-digit
                            ' year such as 24-05-01 09:30.
                            itmX.SubItems.Add(Mid(TempTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_Type")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                            TempTime = mds.Tables(0).Rows(i).Item("SelectRoomTime")
                            itmX.SubItems.Add(Mid(TempTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                            TempTime = mds.Tables(0).Rows(i).Item("Cancel_Date")
                            itmX.SubItems.Add(Mid(TempTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) Then
                            ' Converted with ToString before trimming because the column may be
                            ' numeric.
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' Reset for each row; a state value outside 0 to 4 leaves the cell blank.
                        Str0 = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then
                            Select Case mds.Tables(0).Rows(i).Item("Room_BillState")
                                Case 0
                                    Str0 = "预排"
                                Case 1
                                    Str0 = "预订"
                                Case 2
                                    Str0 = "入住"
                                Case 3
                                    Str0 = "退房"
                                    ' Checked-out rows are highlighted, and
                                    ' UseItemStyleForSubItems makes the whole row take the colour
                                    ' instead of only the first cell.
                                    itmX.BackColor = System.Drawing.Color.LightSkyBlue
                                    itmX.UseItemStyleForSubItems = True
                                Case 4
                                    Str0 = "取消"
                            End Select
                        End If
                        itmX.SubItems.Add(Str0)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            TempDate = mds.Tables(0).Rows(i).Item("TradeTime")
                            ' Unlike the other date columns, the trade time keeps its four-digit
                            ' year.
                            itmX.SubItems.Add(TempDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SalerName")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SalerName")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ListView5.Items.Add(itmX)
                    Next
                End If
            End If
            ' The rows are already copied into the list, so the shared dataset is emptied to
            ' release them.
            mds.Clear()
        End If
        LabelBC4.Text = "单据数: " & Trim(ListView5.Items.Count.ToString)
        ' The old index is reused only if it still exists; for example, if row 5 was selected and
        ' only 3 rows come back, nothing is selected.
        If ListView5.Items.Count > m Then
            ListView5.Items(m).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Marks this list as refreshed only on success; the error path leaves the flag unchanged.
        m_blnHaveRef(4) = True
        Exit Sub
' Errors are reported to the user. The wait message is closed, and the list may be left empty or
' partly filled.
errHand:
        ' The description is read before Err.Clear, which would reset it.
        Str0 = Err.Description
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
        MsgBox("刷新列表失败: " & Str0, MsgBoxStyle.Exclamation)
    End Sub

    '获取已选定的房间数
    Private Function GetHadSelRoomCount(ByVal p_strTemp As String) As Integer
        Dim p As Integer
        Dim m As Integer
        Dim i As Integer
        Dim x As Integer

        On Error GoTo errHand
        ' Returns 0 when m_Val is missing or has no rows, or when no row matches p_strTemp. The
        ' first matching row with a non-null RoomCount wins. A match whose RoomCount is null is
        ' skipped and the search goes on.
        GetHadSelRoomCount = 0
        If Not (m_Val Is Nothing) Then
            If m_Val.Tables.Count > 0 Then
                If m_Val.Tables(0).Rows.Count > 0 Then
                    x = m_Val.Tables(0).Rows.Count
                    i = 0
                    For p = i To x - 1
                        If Not IsDBNull(m_Val.Tables(0).Rows(p).Item("OrderNoRoomType")) Then
                            ' Exact comparison with the whole key, so a partial key finds nothing.
                            If m_Val.Tables(0).Rows(p).Item("OrderNoRoomType") = p_strTemp Then
                                If Not IsDBNull(m_Val.Tables(0).Rows(p).Item("RoomCount")) Then
                                    ' The stored count is converted to Integer on return.
                                    Return m_Val.Tables(0).Rows(p).Item("RoomCount")
                                End If
                            End If
                        End If
                    Next p
                End If
            End If
        End If
        Exit Function
errHand:
        Err.Clear()
        ' The result was set to 0 before the loop, and a found value exits through Return, so an
        ' error yields 0.
        Return GetHadSelRoomCount
    End Function

End Class
