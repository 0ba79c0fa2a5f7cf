' Fills the order list on one tab of the billing form with orders in state 2 for the current
' chain, filtered by creation date range, customer type and a free-text search.
' RefreshOrderInformC builds the query in the form's shared sqlstr field and reads results through
' the shared mds data set returned by GetDateSet. It then turns each row into a ListView3 item and
' tries to put the selection back where it was. A wait box is open for the whole run, and
' m_blnHaveRef(2) is set only when the run finishes without error.
Imports AppIdentityID
Imports System.Windows.Forms.ToolStripStatusLabel
Imports DevComponents.DotNetBar
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class frmBillDoc
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Remembers the selected row index, rebuilds ListView3 from a fresh query, then reselects that
    ''' index. Index 0 is the default, so the first row ends up selected when nothing was selected
    ''' before.
    ''' </summary>
    Private Sub RefreshOrderInformC()
        '功能：刷新登记单信息
        On Error GoTo L1

        Dim lvwItemx As ListViewItem
        Dim jj, i As Integer
        Dim datx As DateTime
        Dim lngLoop As Integer
        Dim strValue, strCompanyName As String

        ' The wait box must be closed on every exit, which is why both the normal path and the
        ' error handler call CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        jj = 0
        ' The selection is kept by position, not by order number, so after the refresh the same
        ' row index is selected even if a different order now sits there.
        If ListView3.SelectedItems.Count > 0 Then
            jj = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()

        strValue = Trim(ComboBox1.Text)
        ' "<所有>" means no type filter, and it is turned into an empty string so the length test
        ' below skips the condition.
        If strValue = "<所有>" Then strValue = ""
        ' Doubling single quotes keeps a typed quote inside the SQL string literal instead of
        ' ending it.
        strValue = Replace(strValue, "'", "''")
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,Book_LinkMan,Book_LinkTel,TempFlag,Vip_SubNo,Custom_No,Custom_Company,Remarks,ReckonTime,ReckonMan"
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_State=2 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' The end date gets " 23:59:59" appended so orders made at any time on the last chosen day
        ' are included.
        sqlstr = sqlstr & " AND MadeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND MadeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If Len(strValue) > 0 Then
            sqlstr = sqlstr & " AND Custom_Type='" & strValue & "'"
        End If
        strValue = Trim(TextBox1.Text)
        strValue = Replace(strValue, "'", "''")
        If Len(strValue) > 0 Then
            ' The search box text is matched against the field chosen in ComboBox2. With "<所有>"
            ' any one of eight columns may match, with exact equality for the number fields and
            ' LIKE '%text%' for the name, phone, company and remark fields.
            Select Case Trim(ComboBox2.Text)
                Case "<所有>"
                    sqlstr = sqlstr & " AND(Order_No='" & strValue & "' OR Custom_Name LIKE '%" & strValue & "%' OR Book_LinkMan LIKE '%" & strValue & "%'"
                    sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & strValue & "%' OR Vip_SubNo='" & strValue & "' OR Custom_No='" & strValue & "'"
                    sqlstr = sqlstr & " OR Custom_Company LIKE '%" & strValue & "%' OR Remarks LIKE '%" & strValue & "%')"
                Case "单号"
                    sqlstr = sqlstr & " AND(Order_No='" & strValue & "')"
                Case "房号"
                Case "名称"
                    sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & strValue & "%')"
                Case "会员号"
                    sqlstr = sqlstr & " AND(Vip_SubNo='" & strValue & "')"
                Case "协议号"
                    sqlstr = sqlstr & " AND(Custom_No='" & strValue & "')"
                Case "证件号"
                Case "联系电话"
                    sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & strValue & "%')"
                Case "公司名称"
                    sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & strValue & "%')"
                Case "详细地址"
                Case "省市地区"
                Case "备注说明"
                    sqlstr = sqlstr & " AND(Remarks LIKE '%" & strValue & "%')"
            End Select
        End If

        sqlstr = sqlstr & " Order By Order_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' If GetDateSet returns Nothing the list stays empty, but the selection step and
        ' m_blnHaveRef(2) still run.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngLoop = mds.Tables(0).Rows.Count
                If lngLoop > 0 Then
                    lngLoop = lngLoop - 1
                    For i = 0 To lngLoop
                        lvwItemx = New ListViewItem()
                        ' Each null column adds a single space, so every item keeps the same count
                        ' of sub-items and the columns stay lined up.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            lvwItemx.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            lvwItemx.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) = False Then
                            datx = mds.Tables(0).Rows(i).Item("MadeTime")
                            ' Mid from the third character removes the first two year digits, so
                            ' the shown text is in the form yy-MM-dd HH:mm.
                            lvwItemx.SubItems.Add(Mid(datx.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) = False Then
                            strCompanyName = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                            ' Guest name and contact name go through
                            ' main_ParamList.CreateGuestInformPSW with mode 0, and the phone
                            ' number uses mode 2, before being shown.
                            strCompanyName = main_ParamList.CreateGuestInformPSW(0, strCompanyName)
                            lvwItemx.SubItems.Add(strCompanyName)
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) = False Then
                            datx = mds.Tables(0).Rows(i).Item("CheckInTime")
                            lvwItemx.SubItems.Add(Mid(datx.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) = False Then
                            datx = mds.Tables(0).Rows(i).Item("CheckOutTime")
                            lvwItemx.SubItems.Add(Mid(datx.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) = False Then
                            strCompanyName = Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan"))
                            strCompanyName = main_ParamList.CreateGuestInformPSW(0, strCompanyName)
                            lvwItemx.SubItems.Add(strCompanyName)
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) = False Then
                            strCompanyName = Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel"))
                            strCompanyName = main_ParamList.CreateGuestInformPSW(2, strCompanyName)
                            lvwItemx.SubItems.Add(strCompanyName)
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        ' strValue is reused here as the temporary-account marker. It is reset to
                        ' " " for each row so that a flag from an earlier row does not carry over.
                        ' Nothing assigns it again before the colour check below.
                        strValue = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TempFlag")) = False Then
                            ' Only a TempFlag above zero marks the row; zero or a negative value
                            ' leaves the blank marker.
                            If mds.Tables(0).Rows(i).Item("TempFlag") > 0 Then
                                strValue = "临时账"
                            End If
                        End If
                        lvwItemx.SubItems.Add(strValue)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Vip_SubNo")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_No")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Company")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Company")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If

                        ' The sub-items are added in list-column order, not SELECT order: Remarks
                        ' is read last, after ReckonTime and ReckonMan. Any new column must be
                        ' inserted at the matching position.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ReckonTime")) = False Then
                            datx = mds.Tables(0).Rows(i).Item("ReckonTime")
                            lvwItemx.SubItems.Add(Mid(datx.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ReckonMan")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ReckonMan")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            lvwItemx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvwItemx.SubItems.Add(" ")
                        End If

                        ' Temporary-account rows get a cyan background. UseItemStyleForSubItems
                        ' makes the colour cover the whole row and not just the first cell.
                        If strValue = "临时账" Then
                            lvwItemx.BackColor = Color.Cyan
                            lvwItemx.UseItemStyleForSubItems = True
                        End If
                        ListView3.Items.Add(lvwItemx)
                    Next
                End If
            End If
            ' Once all rows are copied into list items the shared data set is emptied.
            mds.Clear()
        End If

        ' If the new list is shorter than the saved index, nothing is selected.
        If ListView3.Items.Count > jj Then
            ListView3.Items(jj).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        ' The flag is set only after a full successful pass.
        m_blnHaveRef(2) = True
        Exit Sub
' On any error the wait box is closed and the error message is shown. The list may be left partly
' filled and m_blnHaveRef(2) is not set.
L1:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub


End Class
