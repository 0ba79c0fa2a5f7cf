Imports DevComponents.DotNetBar
Imports System.Drawing

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    '-----------------控制是否需要重新刷新查询-----------------

    Private Sub RefreshOrderNoCome()
        ' Any runtime error jumps to ErrorHandler. That path closes the wait indicator, shows the
        ' error text and skips setting m_blnHaveRef(2), so a failed load is retried the next time
        ' this tab is selected.
        On Error GoTo ErrorHandler

        ' n first holds the row count and is then reduced to the last zero-based index, which
        ' becomes the loop bound.
        Dim n, i As Integer
        Dim lvt As ListViewItem
        Dim tmpInTime As Date
        ' Carries the current row's BookCount to the colouring step at the end of the loop body. A
        ' null BookCount resets it to 0, so a value from the previous row never carries over.
        Dim intBookCount As Integer
        Dim dtm As DateTime

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected index is saved before the list is cleared so the same position can be
        ' selected again after the reload. With nothing selected it stays 0, and the first row is
        ' selected afterwards.
        Dim intSelIndex As Integer = 0

        If ListView3.SelectedItems.Count > 0 Then
            intSelIndex = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()

        ' "<所有>" means no guest-type filter, so the text becomes empty and the Custom_Type
        ' condition is left out. Doubling single quotes keeps a value such as A'B inside the SQL
        ' literal as A''B.
        Dim tmpStr As String = Trim(ComboBox1.Text)
        If tmpStr = "<所有>" Then tmpStr = ""
        tmpStr = tmpStr.Replace("'", "''")

        sqlstr = "SELECT a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.SelRoomState,a.Vip_SubNo,a.Custom_No,a.Custom_Company,a.Remarks,a.SalerName"

        ' Choosing a room type switches the query to a join with TR_Book_RoomType, so b.Room_Type
        ' can be filtered. Without a room type, only TR_Order_Inform is read.
        If Trim(ComboBox3.Text) = "<所有>" Then
            If tmpStr.Length > 0 Then
                sqlstr = sqlstr & " FROM TR_Order_Inform a WHERE a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0" & " AND a.Custom_Type='" & tmpStr & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a WHERE a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If
        Else
            If tmpStr.Length > 0 Then
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0" & " AND a.Custom_Type='" & tmpStr & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If

            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        ' Together with Order_State=0, this keeps only orders whose check-in time is earlier than
        ' the database server's clock, not the local machine's clock.
        sqlstr = sqlstr & " AND a.CheckInTime<GETDATE()"

        ' An empty search text adds no condition, whatever search mode is chosen.
        tmpStr = Trim(TextBox1.Text)
        tmpStr = tmpStr.Replace("'", "''")
        If tmpStr.Length > 0 Then
            Dim tmpSrc As String = Trim(ComboBox2.Text)

            ' A search mode not listed below adds no text filter.
            If tmpSrc = "<所有>" Then
                ' The order number matches by suffix only ('%x'). Member and agreement numbers
                ' must match exactly, and the other fields match anywhere in the text.
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & tmpStr & "' OR a.Custom_Name LIKE '%" & tmpStr & "%' OR a.Book_LinkMan LIKE '%" & tmpStr & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & tmpStr & "%' OR a.Vip_SubNo='" & tmpStr & "' OR a.Custom_No='" & tmpStr & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & tmpStr & "%' OR a.Remarks LIKE '%" & tmpStr & "%')"
            ElseIf tmpSrc = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & tmpStr & "')"
            ElseIf tmpSrc = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & tmpStr & "%' OR a.Book_LinkMan LIKE '%" & tmpStr & "%')"
            ElseIf tmpSrc = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & tmpStr & "')"
            ElseIf tmpSrc = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & tmpStr & "')"
            ElseIf tmpSrc = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & tmpStr & "%')"
            ElseIf tmpSrc = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & tmpStr & "%')"
            ElseIf tmpSrc = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & tmpStr & "%')"
            ElseIf tmpSrc = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & tmpStr & "%')"
            End If
        End If

        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If

        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If

        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If

        ' The join gives one row per matching TR_Book_RoomType row. Grouping by every selected
        ' column merges those rows, so each order appears once, and the column list must stay
        ' equal to the SELECT list.
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " GROUP BY a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.SelRoomState,a.Vip_SubNo,a.Custom_No,a.Custom_Company,a.Remarks,a.SalerName"
        End If

        ' Any value other than the two named sort options orders by order number.
        tmpStr = Trim(ComboBox6.Text)

        If tmpStr = "抵店日期" Then
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf tmpStr = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            sqlstr = sqlstr & " ORDER BY a.Order_No ASC"
        End If

        ' If GetDateSet returns Nothing or no rows, the list stays empty because it was already
        ' cleared above.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    n = n - 1
                    For i = 0 To n
                        lvt = New ListViewItem()

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            lvt.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            ' Each null column adds a single space, so every row has the same
                            ' number of subitems and the column positions stay aligned.
                            lvt.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) Then
                            tmpInTime = mds.Tables(0).Rows(i).Item("MadeTime")
                            ' Mid from position 3 drops the first two year digits, so "yyyy-MM-dd
                            ' HH:mm" shows as "yy-MM-dd HH:mm".
                            lvt.SubItems.Add(Mid(tmpInTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Name")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_Type")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_Type")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) Then
                            tmpInTime = mds.Tables(0).Rows(i).Item("CheckInTime")
                            lvt.SubItems.Add(Mid(tmpInTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) Then
                            tmpInTime = mds.Tables(0).Rows(i).Item("CheckOutTime")
                            lvt.SubItems.Add(Mid(tmpInTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckDays")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CheckDays").ToString))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("WillTime")) Then
                            ' Only the hour and minute of WillTime are shown, and its date part is
                            ' dropped.
                            dtm = CDate(mds.Tables(0).Rows(i).Item("WillTime"))
                            lvt.SubItems.Add(dtm.ToString("HH:mm"))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BookCount")) Then
                            ' BookCount is stored as well as displayed because the final colouring
                            ' step of this row depends on it.
                            intBookCount = mds.Tables(0).Rows(i).Item("BookCount")
                            lvt.SubItems.Add(Trim(intBookCount.ToString))
                        Else
                            intBookCount = 0
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        ' SelRoomState 0, 1 and 2 map to captions, and any other value or null
                        ' shows a blank. State 1 also paints the whole row Linen, but the
                        ' BookCount step below can replace that.
                        tmpStr = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelRoomState")) Then
                            Select Case mds.Tables(0).Rows(i).Item("SelRoomState")
                                Case 0
                                    tmpStr = "未选房"
                                Case 1
                                    tmpStr = "已选房"
                                    lvt.BackColor = Color.Linen
                                    lvt.UseItemStyleForSubItems = True
                                Case 2
                                    tmpStr = "已离店"
                            End Select
                        End If
                        lvt.SubItems.Add(tmpStr)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Vip_SubNo")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_No")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SalerName")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SalerName")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Company")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Company")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lvt.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvt.SubItems.Add(" ")
                        End If

                        ' This step runs last, so its UseItemStyleForSubItems setting overrides
                        ' the one from the SelRoomState step. A zero or null BookCount paints the
                        ' whole row SeaShell. Otherwise only SubItems(9), the BookCount column
                        ' counted from Order_No as index 0, is marked Linen, and per-subitem
                        ' colours are switched on.
                        If intBookCount = 0 Then
                            lvt.BackColor = Color.SeaShell
                            lvt.UseItemStyleForSubItems = True
                        Else
                            lvt.SubItems(9).BackColor = Color.Linen
                            lvt.UseItemStyleForSubItems = False
                        End If

                        ListView3.Items.Add(lvt)
                    Next
                End If
            End If
            ' Empties the shared data set after its rows have been copied into the list.
            mds.Clear()
        End If

        ' The saved position is selected again only if the new list is long enough. For example, a
        ' saved index of 7 with 5 rows selects nothing.
        If ListView3.Items.Count > intSelIndex Then ListView3.Items(intSelIndex).Selected = True

        UcWaiterFor1.CloseWaitFor()
        ' Marks this tab as loaded so SuperTabControl1_SelectedTabChanged does not reload it.
        ' ButtonX1_Click clears the flag to force a reload.
        m_blnHaveRef(2) = True
        Exit Sub
ErrorHandler:
        ' Rows added before the failure stay in the list, and the loaded flag is not set.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
