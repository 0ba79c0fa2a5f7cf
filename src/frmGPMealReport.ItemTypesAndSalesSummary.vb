' Builds two department-grouped sales summaries for the meal report form, one per item type into
' ListView7 and one per item type, name and unit into ListView8. Both methods follow the same
' pass. Each reads the date pickers, the current chain number and the department combo. It builds
' one grouped SQL query and fetches it through GetDateSet into the shared mds field. It then walks
' the rows, inserting a subtotal row whenever the department changes and a grand total row at the
' end. Each method also writes the shared sqlstr, m_strSelChainNo and m_strDepartName fields, and
' it sets its own m_blnHaveRef slot only when it finishes without error.
Imports System.Data.OleDb
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Public Class frmGPMealReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Refills ListView7 with one row per department and item type, each showing the count, the
    ''' full amount, the gap between the full amount and the rate-scaled amount, and the rate-scaled
    ''' amount. Linen subtotal rows follow each department and a cyan grand total row closes the
    ''' list.
    ''' </summary>
    Private Sub RefreshItemA()
        On Error GoTo L0
        Dim Str1 As String
        Dim Str2 As String
        Dim i As Integer
        Dim j As Integer
        Dim t1 As ListViewItem
        Dim dblValue As Double
        Dim dblScore As Double
        Dim dblSumCount() As Double
        Dim dblSumScore() As Double
        Dim sintSel As Integer

        ' Both arrays get four slots, 0 to 3, which follow the four numeric columns in order.
        ' dblSumCount holds the running totals for the current department, and dblSumScore sums
        ' those department totals for the grand total.
        ReDim dblSumScore(3)
        ReDim dblSumCount(3)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        sintSel = 0
        ' The selected index is saved before the list is cleared so that the selection can be put
        ' back afterwards. If nothing was selected it stays 0, so the first row gets selected
        ' after a refresh.
        If Me.ListView7.SelectedItems.Count > 0 Then
            sintSel = Me.ListView7.SelectedItems(0).Index
        End If
        Me.ListView7.Items.Clear()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(Me.ComboBoxD1.Text)
        ' The combo's "<所有>" entry is turned into an empty string, which leaves out the department
        ' condition below.
        If (m_strDepartName = "<所有>") Then
            m_strDepartName = ""
        End If
        dblSumScore(0) = 0
        dblSumScore(1) = 0
        dblSumScore(2) = 0
        dblSumScore(3) = 0
        dblSumCount(0) = 0
        dblSumCount(1) = 0
        dblSumCount(2) = 0
        dblSumCount(3) = 0
        ' ScoreVal sums count × price. SumVal scales each line by Item_Rate as a percentage, so a
        ' line of 3 at a price of 20 with a rate of 80 gives ScoreVal 60 and SumVal 48.
        sqlstr = "SELECT a.Depart_Name,b.Item_TypeM,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr += "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b"
        ' The start bound is the bare start date, while the end bound has 23:59:59 appended, so
        ' bills from any time on the end day still fall inside the range.
        sqlstr += " WHERE a.Bill_No=b.Bill_No AND a.Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If (m_strSelChainNo.Length > 0) Then
            ' Single quotes in the chain number are doubled because the value is spliced straight
            ' into the SQL literal.
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If (m_strDepartName.Length > 0) Then
            sqlstr += " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        ' The subtotal logic below only sees a department change when one department's rows arrive
        ' next to each other, so this ORDER BY on Depart_Name must stay first.
        sqlstr += " GROUP BY a.Depart_Name,b.Item_TypeM ORDER BY a.Depart_Name ASC,b.Item_TypeM ASC"
        mds = GetDateSet(sqlstr, True, False)
        Str1 = ""
        ' If there is no dataset, no table or no row, the list stays empty with no subtotal or
        ' total row, but the selection step and the refresh flag below still run.
        If mds Is Nothing Then
        Else
            If mds.Tables.Count <= 0 Then
            Else
                j = mds.Tables(0).Rows.Count
                If (j <= 0) Then
                Else
                    j = j - 1
                    For i = 0 To j
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Depart_Name")) Then
                            Str2 = Trim(CStr(mds.Tables(0).Rows(i).Item("Depart_Name")))
                        Else
                            Str2 = ""
                        End If
                        ' Null and blank department names are both shown as "**" and are therefore
                        ' grouped together as one department.
                        If (Str2 = "") Then
                            Str2 = "**"
                        End If
                        ' Str1 holds the department of the previous row. A differing name closes
                        ' the previous group, and because Str1 starts empty, no subtotal is
                        ' written before the first row.
                        If (Not (Str1 = Str2)) Then
                            If (Str1.Length > 0) Then
                                t1 = New ListViewItem
                                t1.Text = "∑" & Str1 & ":"
                                t1.SubItems.Add("")
                                t1.SubItems.Add(Trim(dblSumCount(0).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(1).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(2).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(3).ToString))
                                t1.BackColor = Color.Linen
                                t1.UseItemStyleForSubItems = True
                                Me.ListView7.Items.Add(t1)
                                ' The finished department's totals are rolled into the grand
                                ' totals, then reset so the next department starts from zero.
                                dblSumScore(0) += dblSumCount(0)
                                dblSumScore(1) += dblSumCount(1)
                                dblSumScore(2) += dblSumCount(2)
                                dblSumScore(3) += dblSumCount(3)
                                dblSumCount(0) = 0
                                dblSumCount(1) = 0
                                dblSumCount(2) = 0
                                dblSumCount(3) = 0
                            End If
                            Str1 = Str2
                        End If
                        ' Detail rows are indented by two spaces so that they stand apart from the
                        ' "∑" subtotal rows.
                        t1 = New ListViewItem
                        t1.Text = "  " & Str2
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_TypeM")) Then
                            t1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_TypeM"))))
                        Else
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(i).Item("SumCount"))
                            t1.SubItems.Add(Trim(dblValue.ToString))
                            dblSumCount(0) += dblValue
                        Else
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ScoreVal")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(i).Item("ScoreVal"))
                            t1.SubItems.Add(Trim(dblValue.ToString))
                            dblSumCount(1) += dblValue
                        Else
                            ' A null ScoreVal counts as 0 here, so the difference computed below
                            ' comes out as minus SumVal and not as blank.
                            dblValue = 0
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVal")) Then
                            dblScore = CDbl(mds.Tables(0).Rows(i).Item("SumVal"))
                        Else
                            dblScore = 0
                        End If
                        ' The difference is rounded to two decimals before it is added to the
                        ' subtotal. With ScoreVal 60 and SumVal 48 it shows 12, and 12 is added to
                        ' slot 2.
                        dblValue = Math.Round(dblValue - dblScore, 2)
                        dblSumCount(2) += dblValue
                        t1.SubItems.Add(Trim(dblValue.ToString))
                        t1.SubItems.Add(Trim(dblScore.ToString))
                        dblSumCount(3) += dblScore
                        Me.ListView7.Items.Add(t1)
                    Next
                    ' Str2 is never empty after the "**" substitution, so once any row has been
                    ' read this is always true and the last department gets its subtotal.
                    If (Str1.Length > 0) Then
                        t1 = New ListViewItem
                        t1.Text = "∑" & Str1 & ":"
                        t1.SubItems.Add("")
                        t1.SubItems.Add(Trim(dblSumCount(0).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(1).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(2).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(3).ToString))
                        t1.BackColor = Color.Linen
                        t1.UseItemStyleForSubItems = True
                        Me.ListView7.Items.Add(t1)
                        dblSumScore(0) += dblSumCount(0)
                        dblSumScore(1) += dblSumCount(1)
                        dblSumScore(2) += dblSumCount(2)
                        dblSumScore(3) += dblSumCount(3)
                    End If
                    ' The grand total is the sum of all department subtotals, which equals the sum
                    ' of every detail row in each column.
                    t1 = New ListViewItem
                    t1.Text = "合计:"
                    t1.SubItems.Add("")
                    t1.SubItems.Add(Trim(dblSumScore(0).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(1).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(2).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(3).ToString))
                    t1.BackColor = Color.Cyan
                    t1.UseItemStyleForSubItems = True
                    Me.ListView7.Items.Add(t1)
                End If
            End If
            ' The shared dataset is emptied once its rows have been copied into the list.
            mds.Clear()
        End If
        ' The saved index is reselected only if the new list is long enough. A list that ends up
        ' empty gets no selection.
        If Me.ListView7.Items.Count > sintSel Then
            Me.ListView7.Items(sintSel).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Slot 5 is set only on this success path. An error jumps past it, so the flag keeps its
        ' earlier value.
        m_blnHaveRef(5) = True
        Exit Sub
' Any error stops loading, so the list may hold only part of the rows. The wait indicator is
' closed and the error is shown in a message.
L0:
        UcWaiterFor1.CloseWaitFor()
        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Works like RefreshItemA but fills ListView8 at finer detail. It groups by department, item
    ''' type, item name and unit, so the list has two extra text columns before the four numeric
    ''' ones.
    ''' </summary>
    Private Sub RefreshItemB()
        On Error GoTo L0
        Dim Str1 As String
        Dim Str2 As String
        Dim i As Integer
        Dim j As Integer
        Dim t1 As ListViewItem
        Dim dblValue As Double
        Dim dblScore As Double
        Dim dblSumCount() As Double
        Dim dblSumScore() As Double
        Dim sintSel As Integer

        ReDim dblSumScore(3)
        ReDim dblSumCount(3)

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        sintSel = 0
        If Me.ListView8.SelectedItems.Count > 0 Then
            sintSel = Me.ListView8.SelectedItems(0).Index
        End If
        Me.ListView8.Items.Clear()
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(Me.ComboBoxD1.Text)
        If (m_strDepartName = "<所有>") Then
            m_strDepartName = ""
        End If
        dblSumScore(0) = 0
        dblSumScore(1) = 0
        dblSumScore(2) = 0
        dblSumScore(3) = 0
        dblSumCount(0) = 0
        dblSumCount(1) = 0
        dblSumCount(2) = 0
        dblSumCount(3) = 0
        ' Adding Item_Name and Item_Unite to both the SELECT and the GROUP BY splits each type
        ' into one row per name and unit. The ORDER BY still begins with Depart_Name, which the
        ' department break below needs.
        sqlstr = "SELECT a.Depart_Name,b.Item_TypeM,b.Item_Name,b.Item_Unite,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr += "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_Meal_Bill a,GXIFM_Bill_Item b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No AND a.Reckoning_Date>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr += " AND a.Reckoning_Date<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If (m_strSelChainNo.Length > 0) Then
            sqlstr += " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If (m_strDepartName.Length > 0) Then
            sqlstr += " AND a.Depart_Name='" & Replace(m_strDepartName, "'", "''") & "'"
        End If
        sqlstr += " GROUP BY a.Depart_Name,b.Item_TypeM,b.Item_Name,b.Item_Unite ORDER BY a.Depart_Name ASC,b.Item_TypeM ASC,b.Item_Name ASC,b.Item_Unite ASC"
        mds = GetDateSet(sqlstr, True, False)
        Str1 = ""
        If mds Is Nothing Then
        Else
            If mds.Tables.Count <= 0 Then
            Else
                j = mds.Tables(0).Rows.Count
                If (j <= 0) Then
                Else
                    j = j - 1
                    For i = 0 To j
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Depart_Name")) Then
                            Str2 = Trim(CStr(mds.Tables(0).Rows(i).Item("Depart_Name")))
                        Else
                            Str2 = ""
                        End If
                        If (Str2 = "") Then
                            Str2 = "**"
                        End If
                        ' Same department break as in RefreshItemA: the first row writes no
                        ' subtotal, and every later change of name writes the previous
                        ' department's totals.
                        If (Not (Str1 = Str2)) Then
                            If (Str1.Length > 0) Then
                                t1 = New ListViewItem
                                t1.Text = "∑" & Str1 & ":"
                                ' Three blank cells fill the type, name and unit columns so that
                                ' the totals line up under the four numeric columns of the detail
                                ' rows.
                                t1.SubItems.Add("")
                                t1.SubItems.Add("")
                                t1.SubItems.Add("")
                                t1.SubItems.Add(Trim(dblSumCount(0).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(1).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(2).ToString))
                                t1.SubItems.Add(Trim(dblSumCount(3).ToString))
                                t1.BackColor = Color.Linen
                                t1.UseItemStyleForSubItems = True
                                Me.ListView8.Items.Add(t1)
                                dblSumScore(0) += dblSumCount(0)
                                dblSumScore(1) += dblSumCount(1)
                                dblSumScore(2) += dblSumCount(2)
                                dblSumScore(3) += dblSumCount(3)
                                dblSumCount(0) = 0
                                dblSumCount(1) = 0
                                dblSumCount(2) = 0
                                dblSumCount(3) = 0
                            End If
                            Str1 = Str2
                        End If
                        t1 = New ListViewItem
                        t1.Text = "  " & Str2
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_TypeM")) Then
                            t1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_TypeM"))))
                        Else
                            t1.SubItems.Add("")
                        End If
                        ' A null name or unit becomes an empty cell so that the column positions
                        ' do not shift.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            t1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                        Else
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) Then
                            t1.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Unite"))))
                        Else
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(i).Item("SumCount"))
                            t1.SubItems.Add(Trim(dblValue.ToString))
                            dblSumCount(0) += dblValue
                        Else
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ScoreVal")) Then
                            dblValue = CDbl(mds.Tables(0).Rows(i).Item("ScoreVal"))
                            t1.SubItems.Add(Trim(dblValue.ToString))
                            dblSumCount(1) += dblValue
                        Else
                            dblValue = 0
                            t1.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVal")) Then
                            dblScore = CDbl(mds.Tables(0).Rows(i).Item("SumVal"))
                        Else
                            dblScore = 0
                        End If
                        ' The difference is ScoreVal minus SumVal rounded to two decimals, with a
                        ' null ScoreVal taken as 0, exactly as in RefreshItemA.
                        dblValue = Math.Round(dblValue - dblScore, 2)
                        dblSumCount(2) += dblValue
                        t1.SubItems.Add(Trim(dblValue.ToString))
                        t1.SubItems.Add(Trim(dblScore.ToString))
                        dblSumCount(3) += dblScore
                        Me.ListView8.Items.Add(t1)
                    Next
                    If (Str1.Length > 0) Then
                        t1 = New ListViewItem
                        t1.Text = "∑" & Str1 & ":"
                        t1.SubItems.Add("")
                        t1.SubItems.Add("")
                        t1.SubItems.Add("")
                        t1.SubItems.Add(Trim(dblSumCount(0).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(1).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(2).ToString))
                        t1.SubItems.Add(Trim(dblSumCount(3).ToString))
                        t1.BackColor = Color.Linen
                        t1.UseItemStyleForSubItems = True
                        Me.ListView8.Items.Add(t1)
                        dblSumScore(0) += dblSumCount(0)
                        dblSumScore(1) += dblSumCount(1)
                        dblSumScore(2) += dblSumCount(2)
                        dblSumScore(3) += dblSumCount(3)
                    End If
                    ' The grand total row also needs three blank cells to keep its numbers under
                    ' the numeric columns.
                    t1 = New ListViewItem
                    t1.Text = "合计:"
                    t1.SubItems.Add("")
                    t1.SubItems.Add("")
                    t1.SubItems.Add("")
                    t1.SubItems.Add(Trim(dblSumScore(0).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(1).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(2).ToString))
                    t1.SubItems.Add(Trim(dblSumScore(3).ToString))
                    t1.BackColor = Color.Cyan
                    t1.UseItemStyleForSubItems = True
                    Me.ListView8.Items.Add(t1)
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView8.Items.Count > sintSel Then
            Me.ListView8.Items(sintSel).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Slot 6 marks this list as refreshed, separate from slot 5 used by RefreshItemA, and it
        ' is left unchanged when an error occurs.
        m_blnHaveRef(6) = True
        Exit Sub
' Any error stops loading and leaves ListView8 holding the rows added so far, with m_blnHaveRef(6)
' unchanged.
L0:
        UcWaiterFor1.CloseWaitFor()
        MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()
    End Sub

End Class
