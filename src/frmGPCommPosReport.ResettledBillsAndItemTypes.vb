' Two report refreshes fill list views on the POS report form from database queries filtered by
' date range, chain number and department. RefreshReckonBack lists credit bills one per row with a
' grand-total row, and RefreshItemA lists sales per department and item type with a subtotal row
' after each department and a grand-total row. Both take the same path: show the wait screen,
' remember the selected row, clear the list, read filters, build SQL into the shared field sqlstr,
' fetch into the shared field mds through GetDateSet, fill rows, restore the selection, close the
' wait screen and set a flag in m_blnHaveRef. Because sqlstr, mds, m_strSelChainNo and
' m_strDepartName are form fields, each call overwrites what the other left there.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Newtonsoft


Partial Public Class frmGPCommPosReport
    Inherits DevComponents.DotNetBar.OfficeForm

    'frmGPCommPosReport窗体接口；

    '刷新餐饮挂帐统计；
    Private Sub RefreshReckonBack()
        ' Reloads ListView6 with credit bills in the chosen range, then a cyan total row. Any
        ' error jumps to LabErr, which closes the wait screen, empties the list and shows the
        ' error message, and m_blnHaveRef(5) is not set.
        On Error GoTo LabErr
        Dim objItemA As ListViewItem
        Dim objValue() As Double

        Dim dtmA As Date
        ' Holds a row count despite its prefix; it is an Integer, so the loop bound below is
        ' whole-numbered.
        Dim dblRecordCount As Integer
        Dim dblValue As Double
        Dim intI As Integer
        Dim intSelIndex As Integer
        Dim strChainNo As String

        ' Four slots, indices 0 to 3, hold the running totals of SumValA, PayForA, SumValB and
        ' PayForB for the total row.
        ReDim objValue(3)

        '是否需要显示连接服务的界面；
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected index is captured before Clear so the same position can be reselected after
        ' reload; with no selection it defaults to the first row.
        intSelIndex = 0
        If ListView6.SelectedItems.Count > 0 Then
            intSelIndex = ListView6.SelectedItems(0).Index
        End If
        ListView6.Items.Clear()

        ' The chain filter comes from the global parameter list, not from a control on this form;
        ' an empty value adds no chain condition.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strDepartName = Trim(ComboBoxD1.Text)
        ' The all-departments choice becomes an empty string so the department condition below is
        ' skipped.
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If


        objValue(0) = 0
        objValue(1) = 0
        objValue(2) = 0
        objValue(3) = 0

        ' The range runs from midnight of the DateTime1 day to 23:59:59 of the DateTime2 day, so
        ' both chosen days are included whole; the dates are written into the SQL text as
        ' yyyy-MM-dd strings.
        sqlstr = "SELECT * FROM GXIFM_CommPos_ReckonBack WHERE TradeTime>='" & _
                 DateTime1.Value.ToString("yyyy-MM-dd") & "'" & _
                 " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"

        If m_strSelChainNo.Length > 0 Then
            ' Single quotes in the value are doubled so the literal stays closed, for example a'b
            ' becomes a''b.
            sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If

        sqlstr = sqlstr & " ORDER BY Chain_No ASC,TradeTime ASC"


        ' A Nothing result jumps past mds.Clear, which would otherwise fail on a null reference.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo LabEndB
        ' With no tables or no rows the total row is never added, so the list stays empty rather
        ' than showing a zero total.
        If mds.Tables.Count <= 0 Then GoTo LabEndA
        dblRecordCount = mds.Tables(0).Rows.Count
        If dblRecordCount <= 0 Then GoTo LabEndA

        For intI = 0 To dblRecordCount - 1
            ' The chain number is read first but placed in the last column, after Remarks.
            If IsDBNull(mds.Tables(0).Rows(intI).Item("Chain_No")) = False Then
                strChainNo = Trim(mds.Tables(0).Rows(intI).Item("Chain_No"))
            Else
                strChainNo = ""
            End If

            objItemA = New ListViewItem

            ' A null trade time leaves the first column blank instead of failing the date
            ' conversion.
            If IsDBNull(mds.Tables(0).Rows(intI).Item("TradeTime")) = False Then
                dtmA = mds.Tables(0).Rows(intI).Item("TradeTime")
                objItemA.Text = dtmA.ToString("yyyy-MM-dd HH:mm")
            Else
                objItemA.Text = ""
            End If
            If IsDBNull(mds.Tables(0).Rows(intI).Item("TradeMan")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("TradeMan")))
            Else
                objItemA.SubItems.Add("")
            End If

            If IsDBNull(mds.Tables(0).Rows(intI).Item("DepartName")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("DepartName")))
            Else
                objItemA.SubItems.Add("")
            End If

            If IsDBNull(mds.Tables(0).Rows(intI).Item("Bill_No")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Bill_No")))
            Else
                objItemA.SubItems.Add("")
            End If
            If IsDBNull(mds.Tables(0).Rows(intI).Item("Table_No")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Table_No")))
            Else
                objItemA.SubItems.Add("")
            End If

            If IsDBNull(mds.Tables(0).Rows(intI).Item("ReckonTimeA")) = False Then
                dtmA = mds.Tables(0).Rows(intI).Item("ReckonTimeA")
                objItemA.SubItems.Add(dtmA.ToString("yyyy-MM-dd HH:mm"))
            Else
                objItemA.SubItems.Add("")
            End If
            If IsDBNull(mds.Tables(0).Rows(intI).Item("ReckonManA")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("ReckonManA")))
            Else
                objItemA.SubItems.Add("")
            End If
            If IsDBNull(mds.Tables(0).Rows(intI).Item("PayForTypeA")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("PayForTypeA")))
            Else
                objItemA.SubItems.Add("")
            End If
            ' A null amount is shown as 0 and adds nothing to its total; the same pattern repeats
            ' for the other three amounts.
            If IsDBNull(mds.Tables(0).Rows(intI).Item("SumValA")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("SumValA")
                objValue(0) = objValue(0) + dblValue
            Else
                dblValue = 0
            End If
            ' Amounts are shown with the default ToString formatting, without rounding.
            objItemA.SubItems.Add(Trim(dblValue.ToString))
            If IsDBNull(mds.Tables(0).Rows(intI).Item("PayForA")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("PayForA")
                objValue(1) = objValue(1) + dblValue
            Else
                dblValue = 0
            End If
            objItemA.SubItems.Add(Trim(dblValue.ToString))

            If IsDBNull(mds.Tables(0).Rows(intI).Item("PayForTypeB")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("PayForTypeB")))
            Else
                objItemA.SubItems.Add("")
            End If
            If IsDBNull(mds.Tables(0).Rows(intI).Item("SumValB")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("SumValB")
                objValue(2) = objValue(2) + dblValue
            Else
                dblValue = 0
            End If
            objItemA.SubItems.Add(Trim(dblValue.ToString))
            If IsDBNull(mds.Tables(0).Rows(intI).Item("PayForB")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("PayForB")
                objValue(3) = objValue(3) + dblValue
            Else
                dblValue = 0
            End If
            objItemA.SubItems.Add(Trim(dblValue.ToString))

            If IsDBNull(mds.Tables(0).Rows(intI).Item("Remarks")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Remarks")))
            Else
                objItemA.SubItems.Add("")
            End If

            objItemA.SubItems.Add(strChainNo)
            ListView6.Items.Add(objItemA)

        Next

        ' The total row carries 14 subitems like each data row, so the four sums line up under
        ' SumValA, PayForA, SumValB and PayForB; the blanks fill the text columns between them.
        objItemA = New ListViewItem
        objItemA.Text = "合计:"

        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add(Trim(objValue(0).ToString))
        objItemA.SubItems.Add(Trim(objValue(1).ToString))
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add(Trim(objValue(2).ToString))
        objItemA.SubItems.Add(Trim(objValue(3).ToString))
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add("")

        objItemA.BackColor = Color.Cyan
        ' With this set, the row's back colour also covers every subitem, so the whole line turns
        ' cyan.
        objItemA.UseItemStyleForSubItems = True
        ListView6.Items.Add(objItemA)


LabEndA:
        ' Empties the shared dataset once the rows have been copied into the list.
        mds.Clear()
LabEndB:

        ' The old index is reselected only if the new list is long enough; since the total row
        ' counts, the selection may land on it.
        If ListView6.Items.Count > intSelIndex Then
            ListView6.Items(intSelIndex).Selected = True
        End If
        '关闭连接服务的界面；
        UcWaiterFor1.CloseWaitFor()

        '接口；
        m_blnHaveRef(5) = True

        Exit Sub
LabErr:
        ' The wait screen is closed first so the message box is not hidden behind it, and no
        ' selection is restored.
        UcWaiterFor1.CloseWaitFor()
        ListView6.Items.Clear()
        MessageBox.Show(Err.Description)
        Err.Clear()
    End Sub

    '刷新生产项目销售；
    Private Sub RefreshItemA()
        ' Reloads ListView7 with sales grouped by department and item type. On error the list
        ' is emptied, the error message is shown and m_blnHaveRef(6) is not set.
        On Error GoTo LabErr
        Dim objItemA As ListViewItem
        Dim objValue() As Double
        Dim objValueTmp() As Double

        Dim dblRecordCount As Integer
        Dim dblValue As Double
        Dim dblDisVal As Double

        Dim intI As Integer
        Dim intSelIndex As Integer

        Dim strOldK As String
        Dim strKVal As String

        ' objValue keeps the grand totals and objValueTmp the totals of the current department,
        ' each for count, list value, difference and SumVal.
        ReDim objValue(3)
        ReDim objValueTmp(3)

        '是否需要显示连接服务的界面；
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        intSelIndex = 0
        If ListView7.SelectedItems.Count > 0 Then
            intSelIndex = ListView7.SelectedItems(0).Index
        End If
        ListView7.Items.Clear()

        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)

        m_strDepartName = Trim(ComboBoxD1.Text)
        If m_strDepartName = "<所有>" Then
            m_strDepartName = ""
        End If

        objValue(0) = 0
        objValue(1) = 0
        objValue(2) = 0
        objValue(3) = 0
        objValueTmp(0) = 0
        objValueTmp(1) = 0
        objValueTmp(2) = 0
        objValueTmp(3) = 0

        ' ScoreVal is count times price, and SumVal applies Item_Rate as a percentage; for 2 items
        ' at 15 with rate 80, ScoreVal is 30 and SumVal is 24.
        sqlstr = "SELECT a.DepartName,b.Item_Type,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "SUM(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal FROM GXIFM_CommPos_Bill a,GXIFM_CommPos_Bill_Item b"

        ' Items are joined to their bill by Bill_No, and the date range is tested on the bill's
        ' ReckonTime, not on any item field.
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'" & _
                 " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"


        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        If m_strDepartName.Length > 0 Then
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(m_strDepartName, "'", "''") & "'"
        End If

        ' Ordering by department keeps each department's rows together, which the change-of-key
        ' subtotal logic in the loop depends on.
        sqlstr = sqlstr & " GROUP BY a.DepartName,b.Item_Type ORDER BY a.DepartName ASC,b.Item_Type ASC"

        mds = GetDateSet(sqlstr, True, False)

        ' An empty strOldK means no department has been seen yet, so no subtotal is written before
        ' the first group.
        strOldK = ""
        If mds Is Nothing Then GoTo LabEndB
        If mds.Tables.Count <= 0 Then GoTo LabEndA
        dblRecordCount = mds.Tables(0).Rows.Count
        If dblRecordCount <= 0 Then GoTo LabEndA

        For intI = 0 To dblRecordCount - 1
            If IsDBNull(mds.Tables(0).Rows(intI).Item("DepartName")) = False Then
                strKVal = Trim(mds.Tables(0).Rows(intI).Item("DepartName"))
            Else
                strKVal = ""
            End If
            ' An empty department becomes "**" so every group has a non-empty key and the Length
            ' test before each subtotal works for it too.
            If strKVal = "" Then strKVal = "**"

            ' When the department changes, the previous department's subtotal row is written,
            ' added into the grand totals and reset before the new group starts.
            If strOldK <> strKVal Then

                If strOldK.Length > 0 Then
                    objItemA = New ListViewItem
                    objItemA.Text = "∑" & strOldK & ":"
                    objItemA.SubItems.Add("")
                    objItemA.SubItems.Add(Trim(objValueTmp(0).ToString))
                    objItemA.SubItems.Add(Trim(objValueTmp(1).ToString))
                    objItemA.SubItems.Add(Trim(objValueTmp(2).ToString))
                    objItemA.SubItems.Add(Trim(objValueTmp(3).ToString))
                    objItemA.BackColor = Color.Linen
                    objItemA.UseItemStyleForSubItems = True
                    ListView7.Items.Add(objItemA)

                    objValue(0) = objValue(0) + objValueTmp(0)
                    objValue(1) = objValue(1) + objValueTmp(1)
                    objValue(2) = objValue(2) + objValueTmp(2)
                    objValue(3) = objValue(3) + objValueTmp(3)

                    objValueTmp(0) = 0
                    objValueTmp(1) = 0
                    objValueTmp(2) = 0
                    objValueTmp(3) = 0
                End If

                strOldK = strKVal
            End If

            objItemA = New ListViewItem

            ' The leading spaces indent detail rows so they stand apart from the ∑ subtotal rows.
            objItemA.Text = "  " & strKVal
            If IsDBNull(mds.Tables(0).Rows(intI).Item("Item_Type")) = False Then
                objItemA.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Item_Type")))
            Else
                objItemA.SubItems.Add("")
            End If

            ' A null count is shown blank and not added to the subtotal.
            If IsDBNull(mds.Tables(0).Rows(intI).Item("SumCount")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("SumCount")
                objItemA.SubItems.Add(Trim(dblValue.ToString))
                objValueTmp(0) = objValueTmp(0) + dblValue
            Else
                objItemA.SubItems.Add("")
            End If

            If IsDBNull(mds.Tables(0).Rows(intI).Item("ScoreVal")) = False Then
                dblValue = mds.Tables(0).Rows(intI).Item("ScoreVal")
                objItemA.SubItems.Add(Trim(dblValue.ToString))
                objValueTmp(1) = objValueTmp(1) + dblValue
            Else
                ' dblValue still holds SumCount from above, so it is reset here; otherwise the
                ' difference below would subtract SumVal from the item count.
                dblValue = 0
                objItemA.SubItems.Add("")
            End If

            If IsDBNull(mds.Tables(0).Rows(intI).Item("SumVal")) = False Then
                dblDisVal = mds.Tables(0).Rows(intI).Item("SumVal")
            Else
                dblDisVal = 0
            End If

            ' The difference column is ScoreVal minus SumVal rounded to two places; with the
            ' figures above it is 30 − 24 = 6, while SumVal 24 goes in the last column.
            dblValue = Math.Round(dblValue - dblDisVal, 2)
            objValueTmp(2) = objValueTmp(2) + dblValue
            objItemA.SubItems.Add(Trim(dblValue.ToString))

            objItemA.SubItems.Add(Trim(dblDisVal.ToString))
            objValueTmp(3) = objValueTmp(3) + dblDisVal

            ListView7.Items.Add(objItemA)

        Next

        ' The loop writes a subtotal only when the key changes, so the last department's subtotal
        ' is written here after the loop ends.
        If strOldK.Length > 0 Then
            objItemA = New ListViewItem
            objItemA.Text = "∑" & strOldK & ":"
            objItemA.SubItems.Add("")
            objItemA.SubItems.Add(Trim(objValueTmp(0).ToString))
            objItemA.SubItems.Add(Trim(objValueTmp(1).ToString))
            objItemA.SubItems.Add(Trim(objValueTmp(2).ToString))
            objItemA.SubItems.Add(Trim(objValueTmp(3).ToString))
            objItemA.BackColor = Color.Linen
            objItemA.UseItemStyleForSubItems = True
            ListView7.Items.Add(objItemA)

            objValue(0) = objValue(0) + objValueTmp(0)
            objValue(1) = objValue(1) + objValueTmp(1)
            objValue(2) = objValue(2) + objValueTmp(2)
            objValue(3) = objValue(3) + objValueTmp(3)

        End If

        ' The grand total is the sum of all department subtotals, shown in cyan after the last
        ' subtotal.
        objItemA = New ListViewItem
        objItemA.Text = "合计:"
        objItemA.SubItems.Add("")
        objItemA.SubItems.Add(Trim(objValue(0).ToString))
        objItemA.SubItems.Add(Trim(objValue(1).ToString))
        objItemA.SubItems.Add(Trim(objValue(2).ToString))
        objItemA.SubItems.Add(Trim(objValue(3).ToString))
        objItemA.BackColor = Color.Cyan
        objItemA.UseItemStyleForSubItems = True
        ListView7.Items.Add(objItemA)


LabEndA:
        ' Empties the shared dataset once the rows have been copied into the list.
        mds.Clear()
LabEndB:

        ' As in the other report, the old position is reselected only if it still exists and may
        ' now point at a subtotal or the total row.
        If ListView7.Items.Count > intSelIndex Then
            ListView7.Items(intSelIndex).Selected = True
        End If

        '关闭连接服务的界面；
        UcWaiterFor1.CloseWaitFor()

        '接口；
        m_blnHaveRef(6) = True

        Exit Sub
LabErr:

        ' The wait screen is closed before the message so it is not left open after the error.
        UcWaiterFor1.CloseWaitFor()
        ListView7.Items.Clear()
        MessageBox.Show(Err.Description)
        Err.Clear()

    End Sub


End Class
