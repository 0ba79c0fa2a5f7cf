' Fills ListView4 with orders whose Order_State is 2 and that have a TR_Order_Book_TakeIn row with
' DoType 1. It builds one SQL string from the form's filter controls and the DateTimeD1–DateTimeD2
' range, runs it through GetDateSet, and turns each returned row into a list item. The query text
' goes into the form-level sqlstr and the result into mds, so both are overwritten on every call.
' The wait indicator is opened before the query and closed on both the success and the error path.
' Only a successful run restores the earlier selection, updates LabelBC3 and sets m_blnHaveRef(3).
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Lower bound of c.TradeTime in the query, inclusive, sent with second precision.
    ''' </summary>
    Friend WithEvents DateTimeD1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Upper bound of c.TradeTime, also inclusive; if it is earlier than DateTimeD1 the query
    ''' returns no rows.
    ''' </summary>
    Friend WithEvents DateTimeD2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' After each successful refresh, shows "单据数: " followed by the number of items in ListView4.
    ''' </summary>
    Friend WithEvents LabelBC3 As System.Windows.Forms.Label

#Region "刷新预订信息"
    '--刷新已取消信息
    Private Sub RefreshBookCancelList()
        ' Any runtime error jumps to Err_, which closes the wait indicator and shows the error
        ' message, leaving the list partly filled and m_blnHaveRef(3) unset.
        On Error GoTo Err_

        Dim ff As ListViewItem
        Dim dateValue As Date
        ' Index of the first selected item before the refresh; it stays 0 when nothing is
        ' selected, so the first row gets selected after reloading.
        Dim intGriderRow As Integer
        Dim intCountNo As Integer
        Dim intCount As Integer
        ' BookCount of the current row, set to 0 when the column is null; it picks the row
        ' colouring further down.
        Dim countInt As Integer

        Dim strFindName As String   '查询名称
        Dim strFindField As String  '查询条件
        Dim strOrderBy As String    '排序依据

        ' Shown before any work, so the matching CloseWaitFor calls at the end and under Err_ must
        ' stay on every exit path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intGriderRow = 0
        ' The selection is read before Items.Clear, which would discard it.
        If ListView4.SelectedItems.Count > 0 Then
            intGriderRow = ListView4.SelectedItems.Item(0).Index
        End If
        ListView4.Items.Clear()
        '--查询SQL语句
        strFindName = Replace(Trim(ComboBox1.Text), "'", "''")
        ' The "<所有>" entry means no customer-type filter, so the name is emptied and the
        ' Custom_Type condition is left out below.
        If strFindName = "<所有>" Then
            strFindName = ""
        End If
        sqlstr = "SELECT a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.Vip_SubNo,a.Custom_No,c.Room_No,c.TradeTime,c.TradeMan,a.SalerName"
        ' With room type "<所有>", TR_Book_RoomType b is left out of the join. Otherwise b is joined
        ' on Order_No and restricted to the chosen Room_Type. Both branches keep the same
        ' Chain_No, Order_State and DoType conditions.
        If Trim(ComboBox3.Text) = "<所有>" Then
            If strFindName.Length > 0 Then
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Book_TakeIn c WHERE a.Order_No=c.Order_No AND c.DoType=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=2 AND a.Custom_Type='" & strFindName & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Book_TakeIn c WHERE a.Order_No=c.Order_No AND c.DoType=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=2"
            End If
        Else
            If strFindName.Length > 0 Then
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b,TR_Order_Book_TakeIn c WHERE a.Order_No=c.Order_No AND c.DoType=1 AND a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=2 AND a.Custom_Type='" & strFindName & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b,TR_Order_Book_TakeIn c WHERE a.Order_No=c.Order_No AND c.DoType=1 AND a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=2"
            End If
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        ' Both ends are inclusive and passed as "yyyy-MM-dd HH:mm:ss" text literals.
        sqlstr = sqlstr & " AND (c.TradeTime>='" & DateTimeD1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND c.TradeTime<='" & DateTimeD2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "')"
        '--查询数据集相关条件
        strFindName = Trim([TextBox1].Text).Replace("'", "''")
        If strFindName.Length > 0 Then
            strFindField = Trim(ComboBox2.Text)
            ' With "<所有>" the text is tried against several columns at once. Order_No is matched
            ' as a suffix only (leading '%' and no trailing one), so typing 123 finds order
            ' numbers ending in 123. Vip_SubNo and Custom_No need an exact match, and the other
            ' columns match anywhere in the value.
            If strFindField = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strFindName & "' OR a.Custom_Name LIKE '%" & strFindName & "%' OR a.Book_LinkMan LIKE '%" & strFindName & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & strFindName & "%' OR a.Vip_SubNo='" & strFindName & "' OR a.Custom_No='" & strFindName & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & strFindName & "%' OR a.Remarks LIKE '%" & strFindName & "%')"
            ElseIf strFindField = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strFindName & "')"
            ElseIf strFindField = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & strFindName & "%' OR a.Book_LinkMan LIKE '%" & strFindName & "%')"
            ElseIf strFindField = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & strFindName & "')"
            ElseIf strFindField = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & strFindName & "')"
            ElseIf strFindField = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & strFindName & "%')"
            ElseIf strFindField = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & strFindName & "%')"
            ElseIf strFindField = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & strFindName & "%')"
            ElseIf strFindField = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & strFindName & "%')"
            End If
        End If
        '--
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If
        ' GROUP BY over every selected column is added only when b is joined. It collapses the
        ' repeated rows that appear when an order has several matching room-type rows.
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " GROUP BY a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.Vip_SubNo,a.Custom_No,c.Room_No,c.TradeTime,c.TradeMan,a.SalerName"
        End If
        '--排序--
        strOrderBy = Trim(ComboBox6.Text)
        If strOrderBy = "抵店日期" Then
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf strOrderBy = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            sqlstr = sqlstr & " ORDER BY a.Order_No ASC"
        End If
        '----------
        '--根据查询条件获取数据集
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCountNo = mds.Tables(0).Rows.Count
                If intCountNo > 0 Then
                    ' Rows.Count is turned into the last index for the inclusive For loop: 5 rows
                    ' give intCount 0 through 4.
                    intCountNo = intCountNo - 1
                    For intCount = 0 To intCountNo
                        ff = New ListViewItem
                        '--当前单号
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Order_No")) Then
                            ' A null column shows a single space instead, so every item gets the
                            ' same number of subitems in the same column order.
                            ff.Text = Trim(mds.Tables(0).Rows(intCount)("Order_No"))
                        Else
                            ff.Text = " "
                        End If
                        '--预订时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("MadeTime")) Then
                            dateValue = mds.Tables(0).Rows(intCount)("MadeTime")
                            ' Mid from position 3 drops the first two digits of the year, so
                            ' "yyyy-MM-dd HH:mm" is shown as "yy-MM-dd HH:mm" to fit the column.
                            ff.SubItems.Add(Mid(dateValue.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--客人姓名
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Custom_Name")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Custom_Name")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--客人类型
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Custom_Type")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Custom_Type")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--预订类型
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Book_Type")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Book_Type")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--抵店时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("CheckInTime")) Then
                            dateValue = mds.Tables(0).Rows(intCount)("CheckInTime")
                            ff.SubItems.Add(Mid(dateValue.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--离店时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("CheckOutTime")) Then
                            dateValue = mds.Tables(0).Rows(intCount)("CheckOutTime")
                            ff.SubItems.Add(Mid(dateValue.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--住店天数
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("CheckDays")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("CheckDays").ToString))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--保留时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("WillTime")) Then
                            dateValue = mds.Tables(0).Rows(intCount)("WillTime")
                            ' Only the time of day is shown for WillTime; its date part is not
                            ' displayed.
                            ff.SubItems.Add(dateValue.ToString("HH:mm"))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--预订数量
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("BookCount")) Then
                            ' The value is kept in countInt as well as displayed, because the
                            ' colouring after the last column depends on it.
                            countInt = mds.Tables(0).Rows(intCount)("BookCount")
                            ff.SubItems.Add(Trim(countInt.ToString))
                        Else
                            countInt = 0
                            ff.SubItems.Add(" ")
                        End If
                        '--联系人
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Book_LinkMan")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Book_LinkMan")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--联系电话
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Book_LinkTel")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Book_LinkTel")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--会员卡号
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Vip_SubNo")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Vip_SubNo")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--协议号
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Custom_No")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Custom_No")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--房号
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("Room_No")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("Room_No")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--业务员
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("SalerName")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("SalerName")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--操作时间
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("TradeTime")) Then
                            dateValue = mds.Tables(0).Rows(intCount)("TradeTime")
                            ' Unlike the other date columns, TradeTime keeps its four-digit year.
                            ff.SubItems.Add(dateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        '--操作员
                        If Not IsDBNull(mds.Tables(0).Rows(intCount)("TradeMan")) Then
                            ff.SubItems.Add(Trim(mds.Tables(0).Rows(intCount)("TradeMan")))
                        Else
                            ff.SubItems.Add(" ")
                        End If
                        ' Rows with no booking count, either 0 or null, are shaded SeaShell as a
                        ' whole. Otherwise only subitem 9 is tinted Linen. Index 9 is the
                        ' BookCount column, counting the Order_No text as 0 and MadeTime through
                        ' WillTime as 1 to 8. UseItemStyleForSubItems must be False for that
                        ' subitem colour to show.
                        If countInt = 0 Then
                            ff.BackColor = Color.SeaShell
                            ff.UseItemStyleForSubItems = True
                        Else
                            ff.SubItems.Item(9).BackColor = Color.Linen
                            ff.UseItemStyleForSubItems = False
                        End If
                        ListView4.Items.Add(ff)
                    Next
                End If
            End If
            ' The rows have already been copied into list items, so clearing the form-level mds
            ' only frees its data and does not affect the list.
            mds.Clear()
        End If
        LabelBC3.Text = "单据数: " & Trim(ListView4.Items.Count.ToString)
        ' The old index is reselected only if it still exists. With index 7 selected before and 5
        ' rows after, nothing is selected.
        If ListView4.Items.Count > intGriderRow Then
            ListView4.Items.Item(intGriderRow).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Set only on the success path; an error exits through Err_ without setting it.
        m_blnHaveRef(3) = True
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        ' The error is reported to the user before it is cleared, so a failed query is not
        ' mistaken for an empty result.
        MessageBox.Show(Err.Description, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Clearing Err after the message box keeps the handled error from showing up in later Err
        ' checks on this thread.
        Err.Clear()
    End Sub
#End Region
End Class
