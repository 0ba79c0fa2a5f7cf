''' <summary>
''' Lists stock-move bills from TR_MoveTo_Bill and lets the user add, edit, delete and print them.
''' Load sets a default date range and starts Timer1. The timer's single tick fills the filter combo
''' boxes (InitBasic first, then RefreshStockList) and runs the first RefreshStockBill query. Each
''' query and result goes through the shared sqlstr and mds variables. The add and edit buttons open
''' frmStockMoveBillEdit modally and re-query only when it reports m_blnUpdateFlag. RefreshUserPopmp
''' sets the add and delete buttons from user permissions on load and before every refresh.
''' </summary>
Public Class frmStockMoveBill
    ''' <summary>
    ''' Set True in Load and cleared once the first timer-driven refresh has finished.
    ''' </summary>
    Private m_blnIsFristRef As Boolean
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frmStockMoveBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape reuses the close button's handler, so closing has one code path.
        If e.KeyCode = Keys.Escape Then Button5_Click(sender, e)
    End Sub

    Private Sub frmStockMoveBill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        m_blnIsFristRef = True
        ' The order matters: DateTime2 is taken from today before DateTime1 is moved back. With
        ' Today at 00:00, DateTime2 is today 23:59:59.64 (23.9999 h is 86399.64 s) and DateTime1
        ' becomes yesterday 00:00, giving a two-day window.
        DateTime1.Value = Today
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        DateTime1.Value = DateTime1.Value.AddDays(-1)
        RefreshUserPopmp()
        ' The combo filling and the first query run on the timer's tick, not inside Load.
        Timer1.Enabled = True
    End Sub

    Private Sub frmStockMoveBill_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    ''' <summary>
    ''' Resets the three filter combos and makes "&lt;所有&gt;" the first entry of each;
    ''' RefreshStockBill treats that entry as no filter. It must run before RefreshStockList, which
    ''' appends warehouse names after that entry. Any error is cleared and the method just returns.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("<所有>")
        ComboBox3.Items.Add("已审核")
        ComboBox3.Items.Add("未审核")
        ComboBox3.Text = "<所有>"
        ComboBox4.Items.Clear()
        ComboBox4.Items.Add("<所有>")
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有>")
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshStockList()
        On Error GoTo L0
        Dim lngStockCount As Long
        Dim intI1 As Long
        ' Fetches warehouse names for the current chain plus rows with an empty Chain_No. Single
        ' quotes in the chain number are doubled so they stay inside the SQL literal.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngStockCount = mds.Tables(0).Rows.Count
                If lngStockCount > 0 Then
                    ' The count is reduced by one because the For bound is inclusive; for 3 rows
                    ' the loop runs 0 to 2.
                    lngStockCount = lngStockCount - 1
                    For intI1 = 0 To lngStockCount
                        If IsDBNull(mds.Tables(0).Rows(intI1)("Item_Name")) = False Then
                            ' The same warehouse list feeds both the source filter (ComboBox2) and
                            ' the target filter (ComboBox4).
                            ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(intI1)("Item_Name")))
                            ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(intI1)("Item_Name")))
                        End If
                    Next intI1
                End If
            End If
            mds.Clear()
        End If
        ' Both warehouse filters start at "<所有>", so the first query is not narrowed by warehouse.
        ComboBox2.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        Exit Sub
' A failure is swallowed, and the combos keep whatever was added before it.
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fixed pixel margins keep the group boxes and the list view filling the form as it resizes;
    ''' GroupBox2 grows downward from its own Top.
    ''' </summary>
    Private Sub ReSizeForm()
        GroupBox1.Width = Me.Width - 6
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27
        ListView1.Width = GroupBox2.Width - 3
        ListView1.Height = GroupBox2.Height - 8
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the initial load runs only once.
        Timer1.Enabled = False
        InitBasic()
        RefreshStockList()
        RefreshStockBill()
        m_blnIsFristRef = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim objfPrint As frmListViewPrintSet
        objfPrint = New frmListViewPrintSet
        objfPrint.m_objListView = ListView1
        objfPrint.m_strReportTitle = "移库单信息"
        ' The subtitle names only the source warehouse filter, shows the range as dates without
        ' times, and stamps the print time with Now.
        objfPrint.m_strReportSubTitle = "仓库:" & Trim(ComboBox2.Text) & _
                                        ", 制单时间:" & _
                                        DateTime1.Value.ToString("yyyy-MM-dd") & _
                                        "至" & _
                                        DateTime2.Value.ToString("yyyy-MM-dd") & _
                                        ", 打印:" & _
                                        Now

        objfPrint.ShowDialog()
        objfPrint.Dispose()
        objfPrint = Nothing
    End Sub

    ''' <summary>
    ''' Builds a filtered query, fills ListView1 with one row per bill plus a totals row, then
    ''' restores the previous selection by index. Any error is cleared silently, which can leave the
    ''' list partly filled.
    ''' </summary>
    Private Sub RefreshStockBill()
        On Error GoTo L0
        ' Permissions are re-read on every refresh, so the add and delete buttons follow the
        ' current user's rights.
        RefreshUserPopmp()
        Dim datTemp As DateTime
        Dim lngBillCount As Long
        Dim lngI1 As Long
        Dim objItem As ListViewItem
        Dim dblCount As Double
        Dim dblValue As Double
        Dim InPrice As Double
        Dim OutPrice As Double
        Dim strStockName As String
        Dim strStockStatue As String
        Dim strStockAlias As String
        Dim intListIndex As Integer

        intListIndex = 0
        ' Only the index is kept, not the bill number. When nothing was selected, index 0 is used,
        ' so the first row gets selected after the refresh.
        If ListView1.SelectedItems.Count > 0 Then intListIndex = ListView1.SelectedItems(0).Index

        dblCount = 0
        dblValue = 0
        InPrice = 0
        OutPrice = 0

        ListView1.Items.Clear()

        strStockName = Trim(ComboBox2.Text) '原仓库
        strStockAlias = ""
        strStockStatue = Trim(ComboBox3.Text) '状态
        strStockAlias = Trim(ComboBox4.Text) '新仓库
        ' The bounds are sent as 'yyyy-MM-dd HH:mm:ss' text, both inclusive, so the 23:59:59 end
        ' bound covers almost the whole last day.
        sqlstr = "Select * From TR_MoveTo_Bill Where Trade_Date>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr &= " And Trade_Date<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr &= " And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' An empty selection or "<所有>" adds no warehouse condition.
        If strStockName <> "" And strStockName <> "<所有>" Then
            sqlstr &= " And OutStock_Name='" & Replace(Trim(strStockName), "'", "''") & "'"
        End If
        If strStockAlias <> "" And strStockAlias <> "<所有>" Then
            sqlstr &= " And InStock_Name='" & Replace(Trim(strStockAlias), "'", "''") & "'"
        End If
        ' The keyword matches part of the bill number, the out and in bill numbers, or the
        ' department name. It must match OutReci_Man exactly. The ORs are wrapped in parentheses
        ' so the date, chain and other AND filters still apply.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr &= " And (Bill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or OutBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr &= " Or InBill_No Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or OutDepart_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr &= " Or OutReci_Man='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        If strStockStatue = "已审核" Then
            sqlstr &= " And Check_Flag>0"
        ElseIf strStockStatue = "未审核" Then
            ' A NULL Check_Flag counts as unchecked, which matches how rows are labelled further
            ' down.
            sqlstr &= " And (Check_Flag=0 Or Check_Flag Is Null)"
        End If
        sqlstr &= " Order By Trade_Date,Bill_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngBillCount = mds.Tables(0).Rows.Count
                If lngBillCount > 0 Then
                    lngBillCount = lngBillCount - 1
                    For lngI1 = 0 To lngBillCount
                        objItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Bill_No")) = False Then
                            objItem.Text = mds.Tables(0).Rows(lngI1)("Bill_No")
                        Else
                            objItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Bill_No")) = False Then
                            ' The Tag holds the bill number that the edit and delete handlers read
                            ' back. The Text gets a blank placeholder instead of an empty string.
                            objItem.Tag = mds.Tables(0).Rows(lngI1)("Bill_No")
                        Else
                            objItem.Tag = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Trade_Man")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("Trade_Man").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Trade_Date")) = False Then
                            datTemp = mds.Tables(0).Rows(lngI1)("Trade_Date")
                            objItem.SubItems.Add(Trim(datTemp.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' strStockAlias is reused as scratch space here; its target-warehouse
                        ' filter value was already used in the query. A row is "已审" only when
                        ' Check_Flag is non-null and greater than zero.
                        strStockAlias = "未审"
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Check_Flag")) = False Then
                            If mds.Tables(0).Rows(lngI1)("Check_Flag") > 0 Then strStockAlias = "已审"
                        End If
                        objItem.SubItems.Add(strStockAlias)
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Item_Count")) = False Then
                            ' Only non-null counts and values go into the totals, so missing
                            ' values count as zero.
                            dblCount = dblCount + mds.Tables(0).Rows(lngI1)("Item_Count")
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("Item_Count").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Item_Value")) = False Then
                            dblValue = dblValue + mds.Tables(0).Rows(lngI1)("Item_Value")
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("Item_Value").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("OutStock_Name")) = False Then
                            strStockAlias = Trim(mds.Tables(0).Rows(lngI1)("OutStock_Name"))
                        Else
                            strStockAlias = ""
                        End If
                        objItem.SubItems.Add(strStockAlias)
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("OutBill_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("OutBill_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngI1)("InStock_Name")) = False Then
                            strStockAlias = Trim(mds.Tables(0).Rows(lngI1)("InStock_Name"))
                        Else
                            strStockAlias = ""
                        End If
                        objItem.SubItems.Add(strStockAlias)

                        If IsDBNull(mds.Tables(0).Rows(lngI1)("InBill_No")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("InBill_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        'Remarks
                        If IsDBNull(mds.Tables(0).Rows(lngI1)("Remarks")) = False Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngI1)("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' The columns are 0 bill, 1 operator, 2 date, 3 status, 4 count, 5 value,
                        ' 6 source warehouse, 7 out bill, 8 target warehouse, 9 in bill, 10
                        ' remarks. The source pair is shaded WhiteSmoke and the target pair Linen.
                        ' The edit and delete handlers read the status from index 3.
                        objItem.SubItems.Item(6).BackColor = Color.WhiteSmoke
                        objItem.SubItems.Item(7).BackColor = Color.WhiteSmoke
                        objItem.SubItems.Item(8).BackColor = Color.Linen
                        objItem.SubItems.Item(9).BackColor = Color.Linen
                        ' Without this the per-subitem back colours would be ignored.
                        objItem.UseItemStyleForSubItems = False
                        ListView1.Items.Add(objItem)
                    Next lngI1

                    ' The totals row is added only when at least one bill was returned.
                    ' lngBillCount was reduced by one earlier, so 5 bills give 4 + 1 = "5 条". The
                    ' sums are shown with two decimals.
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.Tag = ""
                    objItem.SubItems.Add(Trim((lngBillCount + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(dblCount.ToString("F2"))
                    objItem.SubItems.Add(dblValue.ToString("F2"))
                    objItem.SubItems.Add(" ") '原仓库
                    objItem.SubItems.Add(" ") '出库单号
                    objItem.SubItems.Add(" ") '新仓库
                    objItem.SubItems.Add(" ") '入库单号
                    objItem.SubItems.Add(" ") '备注
                    ' The Tag is overwritten with "0". The edit and delete handlers recognise this
                    ' row by its Text "合计:", not by its Tag.
                    objItem.Tag = "0"
                    objItem.BackColor = Color.NavajoWhite
                    objItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the list shrank and the old index is now past the end, nothing is selected.
        If ListView1.Items.Count > intListIndex Then
            ListView1.Items(intListIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim objBillEdit As New frmStockMoveBillEdit
        ' An empty bill number together with the new flag opens a blank bill for entry.
        objBillEdit.m_strBillNo = ""
        objBillEdit.m_blnNewFlag = True
        objBillEdit.m_blnReadOnly = False
        objBillEdit.ShowDialog()
        If objBillEdit.m_blnUpdateFlag = True Then
            RefreshStockBill()
        End If
        objBillEdit.Dispose()
        objBillEdit = Nothing
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        RefreshStockBill()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim blnIsRead As Boolean
        blnIsRead = False
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The totals row has no bill behind it, so it is ignored.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        ' Bills shown as checked open read-only.
        If Trim(ListView1.SelectedItems(0).SubItems(3).Text) = "已审" Then
            blnIsRead = True
        End If
        Dim objBillEdit As New frmStockMoveBillEdit
        objBillEdit.m_strBillNo = Trim(ListView1.SelectedItems(0).Tag)
        objBillEdit.m_blnNewFlag = False
        objBillEdit.m_blnReadOnly = blnIsRead
        objBillEdit.ShowDialog()
        If objBillEdit.m_blnUpdateFlag = True Then
            RefreshStockBill()
        End If
        objBillEdit.Dispose()
        objBillEdit = Nothing
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click goes through the edit button only while that button is enabled.
        If Button3.Enabled = True Then Button3_Click(sender, e)
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the keyword box runs the same search as the refresh button.
        If e.KeyCode = Keys.Enter Then If Button6.Enabled = True Then Button6_Click(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        ' The delete path is refused whenever the permission check has disabled the button.
        If Button2.Enabled = False Then Exit Sub
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        ' This check uses the status shown in the list, which may be older than the database.
        If Trim(ListView1.SelectedItems(0).SubItems(3).Text) = "已审" Then
            MsgBox("该单据已审核不能删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim strBillNo As String
        strBillNo = Trim(ListView1.SelectedItems(0).Tag)
        If MsgBox("确实要删除单号为:" & strBillNo & " 的移库单据吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' The WHERE clause repeats the unchecked condition, so a bill checked after the list
            ' was loaded is not deleted.
            sqlstr = "Delete TR_MoveTo_Bill Where (Check_Flag=0 Or Check_Flag Is Null) And Bill_No='" & Replace(strBillNo, "'", "''") & "'"
            ' The usage log and the refresh happen only when the delete command reports success.
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("移库单删除:单号:" & Trim(strBillNo))
                RefreshStockBill()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Only add (men_bar587) and delete (men_bar588) are controlled by permission keys here. Edit,
    ''' refresh and print are not changed by this method.
    ''' </summary>
    Private Sub RefreshUserPopmp()
        If GetUserLimits("men_bar587") = True Then
            Button1.Enabled = True
        Else
            Button1.Enabled = False
        End If
        If GetUserLimits("men_bar588") = True Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
    End Sub

End Class
