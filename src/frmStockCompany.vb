' Lists the supplier companies of the current chain in a ListView, filtered by the search box, and
' opens the add, edit, delete, print and statement windows for the selected row. RefreshType is
' the only loader. It runs on load, on the refresh button, after an add or edit that reports an
' update, and after a successful delete. It rebuilds the list from a query built in the shared
' sqlstr and loaded into the shared mds through GetDateSet. Each data row shows Comp_No as its
' text and keeps ListNo in its Tag. A final totals row is appended, and the edit, delete and
' statement handlers skip it by checking its text.
Imports DevComponents.DotNetBar
Public Class frmStockCompany
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape goes through the same handler as the close button, so both exits behave identically.
    ''' </summary>
    Private Sub frmStockCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Call Button5_Click(sender, e)
        End If

    End Sub

    Private Sub frmStockCompany_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Any error while resizing is cleared and ignored, leaving the controls at their last
        ' sizes.
        On Error GoTo errHand

        ' GroupBox1 stretches to the right edge, GroupBox2 copies its width and fills the
        ' remaining height, and the ListView keeps 2 and 3 pixel margins inside GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        Me.ListView1.Width = Me.GroupBox2.Width - Me.ListView1.Left - 2
        Me.ListView1.Height = Me.GroupBox2.Height - Me.ListView1.Top - 3

        Exit Sub
errHand:
        Err.Clear()

    End Sub

    Private Sub frmStockCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call RefreshType()

    End Sub

    Private Sub RefreshType()

        On Error GoTo errHand

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selection is remembered by position before the list is cleared. After a filter
        ' change the same index can land on a different company or on the totals row.
        Dim intSelectedIndex As Integer = 0

        If ListView1.SelectedItems.Count > 0 Then
            intSelectedIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        Dim li As ListViewItem
        Dim lngICount, lngIIndex As Long
        ' Single quotes are doubled so the search text can sit inside the quoted SQL literals
        ' built below.
        Dim strFindString As String = Trim(TextBox1.Text).Replace("'", "''")

        ' Permission results set whether Button3 and Button7 are enabled, and this is re-evaluated
        ' on every refresh, including the first one from Load.
        If GetUserLimits("men_bar480") = True Then
            Button3.Enabled = True
        Else
            Button3.Enabled = False
        End If
        If GetUserLimits("men_bar477") = True Then
            Button7.Enabled = True
        Else
            Button7.Enabled = False
        End If

        ' Every query is scoped to the current chain number.
        sqlstr = "SELECT * FROM TR_Stock_Company WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        ' A non-empty search matches Comp_No and Comp_Man exactly and name, phone, fax, address
        ' and remarks as substrings. All of these are ORed inside one parenthesised group so the
        ' chain condition still applies to each match.
        If strFindString.Length > 0 Then
            sqlstr = sqlstr & " AND (Comp_No='" & strFindString & "' Or Comp_Name Like '%" & strFindString & "%'"
            sqlstr = sqlstr & " Or Comp_Man='" & strFindString & "' Or Comp_TelNo Like '%" & strFindString & "%'"
            sqlstr = sqlstr & " Or Comp_FaxNo Like '%" & strFindString & "%' Or Comp_Address Like '%" & strFindString & "%'"
            sqlstr = sqlstr & " Or Remarks Like '%" & strFindString & "%')"
        End If
        sqlstr = sqlstr & " Order By Comp_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then

                ' The count is turned into the last index for the loop. The totals row adds 1
                ' back, so 5 rows give lngICount 4 and the label shows 5.
                lngICount = mds.Tables(0).Rows.Count
                If lngICount > 0 Then
                    lngICount = lngICount - 1
                    For lngIIndex = 0 To lngICount
                        li = New ListViewItem
                        ' Null columns are shown as a single space so every row keeps seven
                        ' columns in step with the headers.
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_No")) Then
                            li.Text = Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_No"))
                        Else
                            li.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_Name")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_Name")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_Man")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_Man")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_TelNo")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_TelNo")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_FaxNo")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_FaxNo")))
                        Else
                            li.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Comp_Address")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Comp_Address")))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngIIndex).Item("Remarks")) Then
                            li.SubItems.Add(Trim(mds.Tables(0).Rows(lngIIndex).Item("Remarks")))
                        Else
                            li.SubItems.Add(" ")
                        End If

                        ' ListNo is the key handed to the edit form. ToString turns a Null into an
                        ' empty string instead of failing.
                        li.Tag = Trim(mds.Tables(0).Rows(lngIIndex).Item("ListNo").ToString)

                        ListView1.Items.Add(li)
                    Next

                    ' The totals row has an empty Tag and exists only when at least one company
                    ' was found.
                    li = New ListViewItem
                    li.Text = "合计:"
                    li.SubItems.Add("公司数:" & Trim((lngICount + 1).ToString))
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.SubItems.Add(" ")
                    li.Tag = ""
                    ListView1.Items.Add(li)

                End If
            End If

            ' The dataset's rows are emptied once they have been copied into the list.
            mds.Clear()

        End If

        ' The old position is reselected only if it still exists. For example, index 3 with just
        ' two items after filtering leaves nothing selected.
        If ListView1.Items.Count > intSelectedIndex Then
            ListView1.Items(intSelectedIndex).Selected = True
        End If

        ' The wait panel opened at the start must be closed on both the normal and the error path.
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
' On any error the wait panel is closed and the error message is shown. The list may stay empty.
errHand:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Call RefreshType()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '增加供应商信息

        Dim frmAdd As New frmStockCompanyEdit

        ' A new record starts with an empty key and the new flag. The list reloads only if the
        ' edit form sets m_blnUpdateFlag.
        frmAdd.m_strCListNo = ""
        frmAdd.m_blnNewFlag = True
        frmAdd.ShowDialog()

        If frmAdd.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If

        frmAdd.Dispose()

        frmAdd = Nothing


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        '修改

        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的供应商！", vbInformation, "提示")
            Exit Sub
        End If

        ' The totals row has no record behind it, so it is ignored.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

        Dim frmEdit As New frmStockCompanyEdit

        frmEdit.m_blnNewFlag = False

        ' The edit form is keyed by the Tag (ListNo), not by the displayed Comp_No.
        frmEdit.m_strCListNo = Trim(ListView1.SelectedItems(0).Tag) '编号

        frmEdit.ShowDialog()

        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If

        frmEdit.Dispose()

        frmEdit = Nothing

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        '删除

        On Error GoTo errHand

        Dim strCNo As String
        Dim strCName As String

        If ListView1.SelectedItems.Count > 0 Then
            strCNo = Trim(ListView1.SelectedItems(0).Text)
            strCName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Else
            MsgBox("请选择要删除的供应商！", vbInformation, "提示")
            Exit Sub
        End If

        ' The totals row is skipped. A row whose Comp_No was Null shows " ", which trims to "" and
        ' is treated as no selection.
        If Trim(strCNo) = "合计:" Then Exit Sub

        If Trim(strCNo) = "" Then
            MsgBox("请选择要删除的供应商！", vbInformation, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的供应商信息吗？" & Chr(13) & Chr(13) & "一旦删除,该供应商下的所有信息将删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The delete matches on Comp_No and the chain rather than on ListNo, and both quoted
            ' values have their quotes doubled.
            sqlstr = "Delete TR_Stock_Company WHERE Comp_No='" & Trim(strCNo).Replace("'", "''") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
            ' The list is reloaded and the action logged only when RunCommSql returns True. The
            ' log text joins number and name with "|".
            If RunCommSql(sqlstr, True, False, False) Then
                Call RefreshType()
                Call WriteUsedInform("删除供应商:" & Trim(strCNo) & "|" & Trim(strCName))
            Else
                Exit Sub
            End If
        End If

        Exit Sub
errHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        ' Double-click opens the editor only while the edit button is enabled.
        If Me.Button2.Enabled = True Then
            Call Button2_Click(sender, e)
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        '打印

        Dim frmPrint As New frmListViewPrintSet

        ' The print form receives this ListView object itself, not a copy of its items.
        frmPrint.m_objListView = Me.ListView1
        frmPrint.m_strReportTitle = "供应商信息"

        ' The subtitle combines chain number and name, the operator and the current time.
        frmPrint.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & _
                                        "|" & Trim(main_ParamList.m_strCurrentChainName) & _
                                        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                        ",打印时间:" & CStr(Now)

        frmPrint.ShowDialog()

        frmPrint.Dispose()
        frmPrint = Nothing

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        '往来明细表

        On Error GoTo errHand

        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要查看往来账的供应商！", vbInformation, "提示")
            Exit Sub
        End If

        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub


        Dim frmS As Form
        Dim strCompNo As String
        Dim strCompName As String

        strCompNo = Trim(ListView1.SelectedItems(0).Text)
        strCompName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)

        ' If a statement window is already open among frmMain's MDI children, it is reused and
        ' pointed at the selected company instead of opening a second one.
        For Each frmS In frmMain.MdiChildren
            If TypeOf (frmS) Is frmStockCompanyDubt Then
                frmS.Activate()
                frmS.WindowState = FormWindowState.Maximized
                CType(frmS, frmStockCompanyDubt).RefreshNewCompNo(strCompNo, strCompName)
                Exit Sub
            End If
        Next

        Dim frm As New frmStockCompanyDubt(strCompNo, strCompName)

        frm.MdiParent = frmMain

        frm.Show()
        frm.WindowState = FormWindowState.Maximized

        Exit Sub
errHand:
        ' Errors here are cleared without any message.
        Err.Clear()

    End Sub
End Class
