''' <summary>
''' Windows form that creates, edits, checks and un-checks one stock-move bill: a TR_MoveTo_Bill
''' header row plus its TR_MoveTo_Bill_Item lines, moving goods from an outgoing warehouse to a
''' target warehouse. On load it fills the pick lists from TR_Stock_Company and TR_Basic_Item. For
''' an existing bill it then reads the header and line rows into the combo boxes and ListView1,
''' keeping m_blnFristRef at -1 throughout so the change handlers do not mark the bill modified.
''' Each ListView1 row's Tag holds the database List_No, or "0" for a line not yet inserted; adding
''' and editing unsaved lines only touches the list, while edits and deletes of saved lines go
''' straight to the database. Saving writes the header first and inserts the unsaved lines only if
''' that succeeds. The check button then verifies stock levels, sets Check_Flag and runs
''' TR_StockMoveToBillCheck, putting the flag back when the procedure fails.
''' </summary>
Public Class frmStockMoveBillEdit
    ''' <summary>
    ''' When True, SaveBillMain inserts a new header instead of updating, and InitControl allocates
    ''' a bill number; a successful insert or the load of an existing bill leaves it False.
    ''' </summary>
    Public m_blnNewFlag As Boolean     '新建标志
    ''' <summary>
    ''' Set to False at the end of loading and to True after a full save, a check or an un-check.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean  '更新标志
    ''' <summary>
    ''' When True, InitControl disables the add, edit, delete, save and check buttons, and the
    ''' closing prompt is skipped; a successful check sets it.
    ''' </summary>
    Public m_blnReadOnly As Boolean   '只读标志
    ''' <summary>
    ''' Bill_No of the bill being edited; every header and line query filters on it, so it must be
    ''' set before loading an existing bill, and SaveBillMain fills it after the first insert.
    ''' </summary>
    Public m_strBillNo As String
    ''' <summary>
    ''' Bill number shown in Label12: freshly allocated for a new bill, read from the header row for
    ''' an existing one, and used in the activity log messages.
    ''' </summary>
    Private m_strNewBillNo As String
    ''' <summary>
    ''' -1 while the form is loading or being reset to a new bill, 0 otherwise; every change handler
    ''' marks the bill modified only when it is 0, so values filled in by code do not count as user
    ''' edits.
    ''' </summary>
    Private m_blnFristRef As Double
    ''' <summary>
    ''' Server time read when the form initialises and when a new bill is started; it seeds
    ''' DateTimePicker1.
    ''' </summary>
    Private m_datServerDateTime As Date
    ''' <summary>
    ''' True when the loaded header has Check_Flag = 1 or a check has just succeeded; it blocks
    ''' edits and deletes of lines and, at load, allows Button8 (un-check) to be enabled.
    ''' </summary>
    Private m_blnHaveCheckFlag As Boolean
    Private m_blnCanCheckDom As Boolean    '本店审核
    ''' <summary>
    ''' Outgoing warehouse as last loaded or saved, not the live combo text; the stock sufficiency
    ''' test in Button7_Click reads stock for this name.
    ''' </summary>
    Private m_strSelStockName As String
    ''' <summary>
    ''' Dirty flag: set by the change handlers once loading is done, cleared after both header and
    ''' lines save, and checked before closing or starting a new bill.
    ''' </summary>
    Private m_blnModifyFlg As Boolean = False
    ''' <summary>
    ''' Copy of m_blnNewFlag taken at load, before saving can clear it; it decides whether Button10
    ''' (new bill) is shown.
    ''' </summary>
    Private m_blnIsNewModle As Boolean
    ''' <summary>
    ''' Doubles every single quote so the value can sit between quotes in the SQL text built below;
    ''' for example a'b becomes a''b.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function
    ''' <summary>
    ''' Fills the five pick lists from one query that unions supplier rows with basic-item rows,
    ''' routing each row to its combo box by Item_Type. Any runtime error is cleared and the method
    ''' leaves, so the lists may stay partly filled.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo InitBasicErr
        Dim i As Long, p_strItemType As String
        '初始化供应商，仓库名称，仓库领用人,仓库领用部门
        ComboBoxA2.Items.Clear()
        ComboBoxA3.Items.Clear()
        ComboBoxA4.Items.Clear()
        ComboBoxB2.Items.Clear()
        ComboBoxB3.Items.Clear()
        ' Every list starts with an empty entry, and all texts are blanked at the end, so nothing
        ' is preselected for a new bill.
        ComboBoxA2.Items.Add("")
        ComboBoxA3.Items.Add("")
        ComboBoxA4.Items.Add("")
        ComboBoxB2.Items.Add("")
        ComboBoxB3.Items.Add("")
        ' Supplier rows carry Comp_No as Item_No under the literal type '供货商' (supplier); basic
        ' rows get an empty Item_No. Ordering by type and then name keeps each combo's entries
        ' sorted by name.
        sqlstr = "Select Comp_Name As Item_Name,Comp_No As Item_No,'供货商' AS Item_Type From TR_Stock_Company "
        sqlstr = sqlstr & "WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " UNION Select Item_Name,'' AS Item_No,Item_Type From TR_Basic_Item WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (Item_Type = '仓库名称' OR Item_Type = '仓库领用人' OR Item_Type = '仓库领用部门')"
        sqlstr = sqlstr & " Order By Item_Type,Item_Name"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Long = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For i = 0 To intCount - 1

                        ' A null type becomes "" and matches no Case below, so that row is
                        ' skipped.
                        If mds.Tables(0).Rows(i).Item("Item_Type") IsNot System.DBNull.Value Then
                            p_strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            p_strItemType = ""
                        End If

                        Select Case p_strItemType
                            Case "仓库领用部门"

                                If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                                    ComboBoxA3.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                End If

                            Case "仓库名称"

                                If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                                    ' Warehouse names feed both the outgoing list (A2) and the
                                    ' target list (B2), so the same names are offered on each
                                    ' side.
                                    ComboBoxA2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                    ComboBoxB2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                End If

                            Case "仓库领用人"
                                If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                                    ComboBoxA4.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                End If

                            ' Supplier entries are stored as "number|name"; for example number C01
                            ' and name X give "C01|X", and a null number gives "|X". p_strItemType
                            ' is reused here as the build buffer.
                            Case "供货商"
                                If mds.Tables(0).Rows(i).Item("Item_No") IsNot System.DBNull.Value Then
                                    p_strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_No").ToString)
                                Else
                                    p_strItemType = ""
                                End If

                                If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                                    p_strItemType = p_strItemType & "|" & Trim(mds.Tables(0).Rows(i).Item("Item_Name").ToString)
                                Else
                                    p_strItemType = p_strItemType & "|"
                                End If
                                ComboBoxB3.Items.Add(p_strItemType)
                        End Select
                    Next 'i
                End If
            End If
            ' mds and sqlstr are reused by every query method in this form, so each method clears
            ' the dataset once it has read its rows.
            mds.Clear()
        End If

        ' Blanks the visible text even though the lists still hold their entries, so a new bill
        ' starts with no choice made.
        ComboBoxA2.Text = ""
        ComboBoxA3.Text = ""
        ComboBoxA4.Text = ""
        ComboBoxB2.Text = ""
        ComboBoxB3.Text = ""
        Exit Sub
' Errors are cleared and ignored; the form keeps whatever was filled before the failure.
InitBasicErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Before the form closes with unsaved changes (and not read-only), asks whether to save. On
    ''' Yes it runs the save button's handler when that button is enabled. Answering No closes
    ''' without saving.
    ''' </summary>
    Private Sub frmStockMoveBillEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo frmStockMoveBillEdit_FormClosingErr
        If m_blnModifyFlg Then
            If m_blnReadOnly Then
                Exit Sub
            End If
            If MsgBox("单据有更改,是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示——保存") = MsgBoxResult.Yes Then
                If Button5.Enabled Then
                    Button5_Click(sender, e)
                    ' Button5_Click clears m_blnModifyFlg only when both the header and the lines
                    ' saved, so a flag still set means the save failed and the close is cancelled.
                    If m_blnModifyFlg Then e.Cancel = True
                End If
            End If
        End If
        Exit Sub
frmStockMoveBillEdit_FormClosingErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts reuse the button handlers and respect each button's Enabled state: Esc
    ''' closes, F1 saves, F2 adds lines, F3 edits the selected line, F4 deletes it, and F8 starts a
    ''' new bill when Button10 is visible.
    ''' </summary>
    Private Sub frmStockMoveBillEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button6.Enabled Then
                Button6_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button5.Enabled Then
                Button5_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F2 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If Button3.Enabled Then
                Button3_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If Button10.Enabled And Button10.Visible Then
                Button10_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Load order matters: InitControl sets permissions, date and number first, then InitBasic
    ''' fills the lists, and only then does RefreshBillMain add and select the stored values. Flags
    ''' are reset last so events raised during loading do not count as edits.
    ''' </summary>
    Private Sub frmStockMoveBillEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Holds the change handlers off until loading finishes at the end of this method.
        m_blnFristRef = -1
        ' Snapshot of the new-bill flag before any save can clear it.
        m_blnIsNewModle = m_blnNewFlag
        InitControl()
        InitBasic()
        ' Only an existing bill has rows to read; RefreshBillMain also sets m_blnHaveCheckFlag,
        ' which the Button8 test below depends on.
        If m_blnNewFlag = False Then
            RefreshBillMain()
            RefreshBillItemList()
        End If
        If m_blnIsNewModle Then
            Button10.Visible = True
        Else
            Button10.Visible = False
        End If
        ' Un-check is possible only for an already checked bill, and only with the men_bar470
        ' permission; InitControl disabled Button8 beforehand.
        If m_blnHaveCheckFlag Then
            If GetUserLimits("men_bar470") Then
                Button8.Enabled = True
            End If
        End If
        ' Clears any flags raised by the code-driven changes above, then re-enables the change
        ' handlers.
        m_blnUpdateFlag = False
        m_blnFristRef = 0
        m_blnModifyFlg = False
    End Sub
    ''' <summary>
    ''' Resets the editable fields and sets button states from permissions, the new/existing mode
    ''' and the read-only flag. The read-only step runs last, so it overrides the enables made
    ''' earlier.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo InitControlErr
        Label14.Text = "制单: " & Trim(main_ParamList.m_strUserName)
        TextBox1.Text = "" '备注
        TextBox2.Text = ""
        TextBox4.Text = "" '数量
        TextBox5.Text = "" '金额
        m_strSelStockName = ""
        ' The men_bar589 permission allows checking bills; Button5_Click reads m_blnCanCheckDom
        ' again after a save.
        If GetUserLimits("men_bar589") Then
            m_blnCanCheckDom = True
        Else
            m_blnCanCheckDom = False
        End If
        Button8.Enabled = False
        m_blnHaveCheckFlag = False
        ' Server time, not local time, is the default trade date.
        m_datServerDateTime = GetServerDate()
        ' A new bill gets a number at once for display; SaveBillMain asks for a fresh one again
        ' when it inserts.
        If m_blnNewFlag = True Then
            DateTimePicker1.Value = m_datServerDateTime
            m_strNewBillNo = GetNewStockBillNo(5)
            Label12.Text = m_strNewBillNo
            ' Checking and Button12 are unavailable for a new bill because nothing is saved yet;
            ' Button5_Click enables checking after the first full save.
            Button7.Enabled = False
            Button12.Enabled = False
        Else
            ' Placeholder date; RefreshBillMain replaces it with the stored Trade_Date when that
            ' is not null.
            DateTimePicker1.Value = m_datServerDateTime
            Label12.Text = ""
            ' Save, add, edit and delete on an existing bill need the men_bar587 permission; for a
            ' new bill these buttons keep their designer state.
            If GetUserLimits("men_bar587") Then
                Button5.Enabled = True
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
            Else
                Button5.Enabled = False
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
            End If
            If m_blnCanCheckDom Then
                Button7.Enabled = True
            Else
                Button7.Enabled = False
            End If
        End If
        ' Read-only overrides every enable above; Button8 (un-check) is not in this list.
        If m_blnReadOnly = True Then '只读
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button5.Enabled = False
            Button7.Enabled = False
        End If
        Exit Sub
InitControlErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Validates the header fields, then inserts or updates the TR_MoveTo_Bill row and returns True
    ''' only on success. The line items are saved separately by SaveBillItemList, which
    ''' Button5_Click calls only after this returns True.
    ''' </summary>
    Private Function SaveBillMain() As Boolean
        On Error GoTo SaveBillMainErr
        Dim sngItemCount As Double, sngItemValue As Double, p_blnSaveOK As Boolean = False
        ' Val reads the leading number and ignores the rest, so "" gives 0 and "12.5x" gives 12.5;
        ' these are the totals that RefreshSumTotle last wrote.
        sngItemCount = Val(TextBox4.Text)
        sngItemValue = Val(TextBox5.Text)
        Dim strOutStockDepart As String, strOutStockName As String
        Dim strOutReciMan As String, strInStockName As String, strInStockTarget As String
        Dim strInBillNo As String
        Dim p_strBillNo As String

        strOutStockDepart = Trim(ComboBoxA3.Text)
        strOutStockName = Trim(ComboBoxA2.Text)
        strOutReciMan = Trim(ComboBoxA4.Text)
        strInStockName = Trim(ComboBoxB2.Text)
        strInStockTarget = Trim(ComboBoxB3.Text)
        strInBillNo = ""
        ' The target-supplier text (a "number|name" entry) goes to GetChainNoFromNoName with
        ' strInBillNo cleared first. The return value is saved as InComp_No, and whatever
        ' strInBillNo holds afterwards is saved as InComp_Name.
        strInStockTarget = GetChainNoFromNoName(strInStockTarget, strInBillNo)

        ' Fields are checked in this fixed order, and the first empty one stops the save with a
        ' message and a False result.
        If strOutStockDepart = "" Then
            MsgBox("请选择领料部门！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If
        If strOutStockName = "" Then
            MsgBox("请选择仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If
        If strOutReciMan = "" Then
            MsgBox("请选择领料人！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If
        If strInStockName = "" Then
            MsgBox("请选择目标仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If
        If strInStockTarget = "" Then
            MsgBox("请选择供应商信息！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If
        ' Moving stock to the same warehouse is rejected; the comparison is exact after trimming.
        If strOutStockName = strInStockName Then
            MsgBox("移出仓库名称和移入仓库名称不能一样！", MsgBoxStyle.Exclamation, "提示")
            Return p_blnSaveOK
        End If

        ' The insert path; on success the bill switches to update mode for all later saves.
        If m_blnNewFlag = True Then
            ' Takes a fresh number at save time and replaces the displayed one only when the call
            ' returns something. An empty result keeps the number allocated at load.
            p_strBillNo = GetNewStockBillNo(5) '单号
            If p_strBillNo.Length > 0 Then
                m_strNewBillNo = p_strBillNo
                Label12.Text = p_strBillNo
            End If
            ' OutBill_No and InBill_No are inserted empty, and the check fields start unchecked
            ' (Check_Flag 0, empty Check_Man).
            sqlstr = "Insert Into TR_MoveTo_Bill(Bill_No,Chain_No,MadeTime,Trade_Date,Trade_Man,Check_Flag,Check_Man,Check_Date,"
            sqlstr = sqlstr & "Remarks,Item_Count,Item_Value,"
            sqlstr = sqlstr & "OutStock_Name,OutBill_No,OutDepart_Name,OutReci_Man,"
            sqlstr = sqlstr & "InStock_Name,InBill_No,InComp_No,InComp_Name) Values("

            sqlstr = sqlstr & "'" & SqlText(Trim(m_strNewBillNo)) & "','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
            ' Trade_Date is sent as text in yyyy-MM-dd HH:mm:ss form; MadeTime and Check_Date take
            ' the server's GetDate().
            sqlstr = sqlstr & "',GetDate(),'" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & Trim(main_ParamList.m_strUserName) & "',0,'',GetDate(),"

            ' The totals go in unquoted as numbers in Double.ToString form.
            sqlstr = sqlstr & "'" & SqlText(Trim(TextBox1.Text)) & "'," & Trim(sngItemCount.ToString) & "," & Trim(sngItemValue.ToString) & ","

            sqlstr = sqlstr & "'" & SqlText(strOutStockName) & "','','" & SqlText(strOutStockDepart) & "','" & SqlText(strOutReciMan) & "',"
            sqlstr = sqlstr & "'" & SqlText(strInStockName) & "','','" & SqlText(strInStockTarget) & "','" & SqlText(strInBillNo) & "')"
            If RunCommSql(sqlstr, True, False, False) = True Then
                ShowTostMessage(Me, "保存单据成功！", 1000, True)
                ' From here on m_strBillNo carries the new key, which SaveBillItemList and every
                ' later query filter on.
                m_blnNewFlag = False
                m_strBillNo = m_strNewBillNo
                p_blnSaveOK = True
                WriteUsedInform("移库单新建:单号:" & Trim(m_strNewBillNo) & ",原仓库:" & strOutStockName)
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
            End If

        Else
            ' The update path rewrites the editable header columns by Bill_No and leaves the check
            ' columns, MadeTime and Trade_Man untouched.
            sqlstr = "Update TR_MoveTo_Bill Set OutDepart_Name='" & SqlText(Trim(strOutStockDepart)) & "'"
            sqlstr = sqlstr & ",OutStock_Name='" & SqlText(Trim(strOutStockName)) & "'"
            sqlstr = sqlstr & ",OutReci_Man='" & SqlText(Trim(strOutReciMan)) & "'"
            sqlstr = sqlstr & ",Remarks='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & ",Trade_Date='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",Item_Count=" & Trim(sngItemCount.ToString)
            sqlstr = sqlstr & ",Item_Value=" & Trim(sngItemValue.ToString)

            sqlstr = sqlstr & ",InStock_Name='" & SqlText(Trim(strInStockName)) & "'"
            sqlstr = sqlstr & ",InComp_No='" & SqlText(Trim(strInStockTarget)) & "'"
            sqlstr = sqlstr & ",InComp_Name='" & SqlText(Trim(strInBillNo)) & "'"
            sqlstr = sqlstr & " Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"

            If RunCommSql(sqlstr, True, False, False) Then
                p_blnSaveOK = True
                ShowTostMessage(Me, "保存单据成功！", 1000, True)
                WriteUsedInform("移库单修改:单号:" & Trim(m_strNewBillNo) & ",原仓库:" & strOutStockName & ",新仓库:" & strInStockName)
            End If
        End If
        ' Reached after either branch, whether or not the statement succeeded; Button7_Click's
        ' stock test uses this name.
        m_strSelStockName = strOutStockName
        Return p_blnSaveOK
' A runtime error anywhere above lands here and the save reports False.
SaveBillMainErr:
        Err.Clear()
        Return p_blnSaveOK
    End Function
    ''' <summary>
    ''' Loads the header row of m_strBillNo into the controls. Stored combo values are added to
    ''' their lists before being selected, because a stored name may no longer be among the entries
    ''' InitBasic loaded. Nothing changes when no row is found.
    ''' </summary>
    Private Sub RefreshBillMain()
        On Error GoTo RefreshBillMainErr
        Dim strValue As String, dtmTime As Date
        sqlstr = "Select * From TR_MoveTo_Bill Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If mds.Tables(0).Rows(0).Item("Bill_No") IsNot System.DBNull.Value Then
                        ' For an existing bill the displayed number and m_strNewBillNo both come
                        ' from the stored Bill_No.
                        m_strNewBillNo = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                        Label12.Text = m_strNewBillNo
                    End If
                    If mds.Tables(0).Rows(0).Item("Trade_Man") IsNot System.DBNull.Value Then
                        Label14.Text = "制单: " & Trim(mds.Tables(0).Rows(0).Item("Trade_Man"))
                    End If
                    If mds.Tables(0).Rows(0).Item("Remarks") IsNot System.DBNull.Value Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                    If mds.Tables(0).Rows(0).Item("OutBill_No") IsNot System.DBNull.Value Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("OutBill_No"))
                    End If
                    If mds.Tables(0).Rows(0).Item("Trade_Date") IsNot System.DBNull.Value Then
                        ' The stored value is trimmed as text and converted back to a date when
                        ' assigned to the picker.
                        DateTimePicker1.Value = Trim(mds.Tables(0).Rows(0).Item("Trade_Date"))
                    End If
                    If mds.Tables(0).Rows(0).Item("OutStock_Name") IsNot System.DBNull.Value Then
                        strValue = Trim(mds.Tables(0).Rows(0).Item("OutStock_Name"))
                    Else
                        strValue = ""
                    End If
                    ' Kept even when empty, so the stock test checks the warehouse actually saved
                    ' on the bill.
                    m_strSelStockName = Trim(strValue)
                    ' Only values longer than one character are added and selected; a
                    ' one-character or empty value leaves the combo blank.
                    If strValue.Length > 1 Then
                        ComboBoxA2.Items.Add(strValue)
                        ComboBoxA2.Text = strValue
                    End If
                    ' The department is added whenever it is not null, whatever its length.
                    If mds.Tables(0).Rows(0).Item("OutDepart_Name") IsNot System.DBNull.Value Then
                        strValue = Trim(mds.Tables(0).Rows(0).Item("OutDepart_Name"))
                        ComboBoxA3.Items.Add(strValue)
                        ComboBoxA3.Text = strValue
                    Else
                        strValue = ""
                    End If
                    If mds.Tables(0).Rows(0).Item("OutReci_Man") IsNot System.DBNull.Value Then
                        strValue = Trim(mds.Tables(0).Rows(0).Item("OutReci_Man"))
                    Else
                        strValue = ""
                    End If
                    If strValue.Length > 1 Then
                        ComboBoxA4.Items.Add(strValue)
                        ComboBoxA4.Text = strValue
                    End If

                    If mds.Tables(0).Rows(0).Item("InStock_Name") IsNot System.DBNull.Value Then
                        strValue = Trim(mds.Tables(0).Rows(0).Item("InStock_Name"))
                    Else
                        strValue = ""
                    End If
                    If strValue.Length > 1 Then
                        ComboBoxB2.Items.Add(strValue)
                        ComboBoxB2.Text = strValue
                    End If
                    If mds.Tables(0).Rows(0).Item("InBill_No") IsNot System.DBNull.Value Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("InBill_No"))
                    End If
                    ' Rebuilds the "number|name" form used by InitBasic's supplier entries; for
                    ' example C01 and X give "C01|X". If the number is "" and the name is null,
                    ' the result is "", which the length test below skips.
                    If mds.Tables(0).Rows(0).Item("InComp_No") IsNot System.DBNull.Value Then
                        strValue = Trim(mds.Tables(0).Rows(0).Item("InComp_No"))
                    Else
                        strValue = ""
                    End If
                    If mds.Tables(0).Rows(0).Item("InComp_Name") IsNot System.DBNull.Value Then
                        strValue = strValue & "|" & Trim(mds.Tables(0).Rows(0).Item("InComp_Name"))
                    End If
                    If strValue.Length > 1 Then
                        ComboBoxB3.Items.Add(strValue)
                        ComboBoxB3.Text = strValue
                    End If

                    ' Only a value of exactly 1 counts as checked here; Button7_Click and
                    ' Button8_Click treat any value above 0 as checked.
                    If mds.Tables(0).Rows(0).Item("Check_Flag") IsNot System.DBNull.Value Then
                        If mds.Tables(0).Rows(0).Item("Check_Flag") = 1 Then
                            m_blnHaveCheckFlag = True
                            LabelCD.Visible = True
                        End If
                    End If
                    If mds.Tables(0).Rows(0).Item("Check_Man") IsNot System.DBNull.Value Then
                        strValue = mds.Tables(0).Rows(0).Item("Check_Man")
                    Else
                        strValue = ""
                    End If
                    ' The check label is filled only when Check_Date is present, as "审核:" plus the
                    ' checker, " * " and the date to the minute.
                    If mds.Tables(0).Rows(0).Item("Check_Date") IsNot System.DBNull.Value Then
                        dtmTime = mds.Tables(0).Rows(0).Item("Check_Date")
                        strValue = strValue & " * " & dtmTime.ToString("yyyy-MM-dd HH:mm")
                        LabelCD.Text = "审核:" & strValue
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
RefreshBillMainErr:
        Err.Clear()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Reloads every saved line of the bill into ListView1 in List_No order, then recomputes the
    ''' totals. Column layout: 0 number, 1 name (Tag holds the spec), 2 unit, 3 price (Tag holds the
    ''' unrounded price), 4 count, 5 value, 6 type, 7 spell. Row Tag holds List_No.
    ''' </summary>
    Private Sub RefreshBillItemList()
        On Error GoTo RefreshBillItemListErr
        Dim p_Item As ListViewItem
        Dim i As Integer, sngPrice As Double, sngCount As Double, strAddr As String
        ' Cleared first, so a reload never duplicates rows.
        ListView1.Items.Clear()
        sqlstr = "Select * From TR_MoveTo_Bill_Item Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        sqlstr = sqlstr & " Order By List_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For i = 0 To intCount
                        p_Item = New ListViewItem
                        If mds.Tables(0).Rows(i).Item("Item_No") IsNot System.DBNull.Value Then
                            p_Item.Text = mds.Tables(0).Rows(i).Item("Item_No")
                        Else
                            p_Item.Text = " "
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                            p_Item.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Unite") IsNot System.DBNull.Value Then
                            p_Item.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Unite"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Price") IsNot System.DBNull.Value Then
                            sngPrice = mds.Tables(0).Rows(i).Item("Item_Price")
                        Else
                            sngPrice = 0
                        End If
                        ' Shown with two decimals while the unrounded value goes to the Tag; for
                        ' example 3.456 shows "3.46" with Tag "3.456". Edits and inserts read the
                        ' Tag.
                        p_Item.SubItems.Add(sngPrice.ToString("F2"))
                        p_Item.SubItems(3).Tag = sngPrice.ToString
                        If mds.Tables(0).Rows(i).Item("Item_Count") IsNot System.DBNull.Value Then
                            sngCount = mds.Tables(0).Rows(i).Item("Item_Count")
                            p_Item.SubItems.Add(sngCount.ToString)
                        Else
                            p_Item.SubItems.Add("0")
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Value") IsNot System.DBNull.Value Then
                            p_Item.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Value").ToString)
                        Else
                            p_Item.SubItems.Add("0")
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Type") IsNot System.DBNull.Value Then
                            strAddr = mds.Tables(0).Rows(i).Item("Item_Type")
                        Else
                            strAddr = ""
                        End If
                        p_Item.SubItems.Add(strAddr)
                        If mds.Tables(0).Rows(i).Item("Item_Spell") IsNot System.DBNull.Value Then
                            p_Item.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Spell"))
                        Else
                            p_Item.SubItems.Add(" ")
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Speci") IsNot System.DBNull.Value Then
                            ' The spec rides on the name column's Tag, since it has no column of
                            ' its own.
                            p_Item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("Item_Speci"))
                        Else
                            p_Item.SubItems(1).Tag = ""
                        End If
                        ' A saved row's Tag is its List_No, which marks it as already in the
                        ' database; Button1_Click's new rows use "0" instead.
                        p_Item.Tag = Trim(mds.Tables(0).Rows(i).Item("List_No").ToString)
                        ListView1.Items.Add(p_Item)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Totals are recomputed from the list so TextBox4 and TextBox5 match the loaded lines.
        RefreshSumTotle()
        Exit Sub
RefreshBillItemListErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Closing goes through FormClosing, which offers to save pending changes.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the header, then the lines; only when both succeed is the bill marked clean and
    ''' checking enabled, and only for users allowed to check.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If SaveBillMain() = True Then
            If SaveBillItemList() = True Then
                m_blnUpdateFlag = True
                m_blnModifyFlg = False
                If m_blnCanCheckDom Then
                    Button7.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restricts TextBox6 to a plain decimal number: digits and backspace always, a '.' only if
    ''' none is there yet, and '-' only while the box is empty. For example, typing '.' after "12."
    ''' is rejected.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        On Error GoTo ErrH
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = Chr(8) Then
            If e.KeyChar = "." And InStr(CType(sender, TextBox).Text, ".") > 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Else
            If e.KeyChar = "-" And CType(sender, TextBox).Text = "" Then
                e.Handled = False
            Else
                e.Handled = True 'do not show character
            End If
        End If
        Exit Sub
ErrH:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the item picker for the outgoing warehouse and appends each picked row to ListView1 as
    ''' an unsaved line. The picker needs a warehouse, so nothing opens until one is chosen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Button1_Click_Err
        If Trim(ComboBoxA2.Text) = "" Then
            MsgBox("请先选择出库的仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim frmT As New frmStockItemSelList

        ' The picker is given the outgoing warehouse and bill type 4; its ListView2 rows are read
        ' back below.
        frmT.m_blnIsCTFlag = False
        frmT.m_strStockName = Trim(ComboBoxA2.Text)
        frmT.m_intBillTypeID = 4
        frmT.ShowDialog()
        ' The picker's update flag must be set for anything to be copied; otherwise the dialog
        ' counts as cancelled.
        If frmT.m_blnUpdateFlag Then
            Dim i As Integer, j As Integer, p_Item As ListViewItem
            j = frmT.ListView2.Items.Count
            If j > 0 Then
                For i = 0 To j - 1
                    p_Item = New ListViewItem
                    p_Item.Text = Trim(frmT.ListView2.Items(i).Text) '项目编号
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(1).Text)) '项目名称
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(2).Text)) '单位
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(3).Text)) '单价
                    ' The picker's unrounded price goes to the Tag, where later edits and inserts
                    ' read it.
                    p_Item.SubItems(3).Tag = Trim(frmT.ListView2.Items(i).SubItems(3).Tag) '原始单价
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(4).Text)) '数量
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(5).Text)) '金额
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(6).Text)) '类型
                    p_Item.SubItems.Add(Trim(frmT.ListView2.Items(i).SubItems(7).Text)) '拼音

                    ' The spec comes from the picker row's own Tag and is stored on the name
                    ' column's Tag, matching RefreshBillItemList's layout.
                    p_Item.SubItems(1).Tag = Trim(frmT.ListView2.Items(i).Tag) '原始规格
                    ' "0" marks the row as not yet inserted; SaveBillItemList inserts exactly
                    ' these rows.
                    p_Item.Tag = "0"
                    ListView1.Items.Add(p_Item)
                Next 'i
                RefreshSumTotle()
                ' Checking is disabled until a save writes the new lines.
                Button7.Enabled = False
                ListView1.Focus()
            End If
            ' Marks the bill modified whenever the picker reported an update, even with no rows
            ' picked.
            If m_blnFristRef = 0 Then
                m_blnModifyFlg = True
            End If
        End If
        frmT.Dispose()
        frmT = Nothing
        Exit Sub
Button1_Click_Err:
        frmT.Dispose()
        frmT = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Recomputes the count and value totals from columns 4 and 5 of every line into TextBox4 and
    ''' TextBox5, which SaveBillMain and Button7_Click read.
    ''' </summary>
    Private Sub RefreshSumTotle()
        On Error GoTo RefreshSumTotleErr
        Dim sngCountAll As Double, sngMoneyAll As Double, i As Integer, p_intCount As Integer
        sngCountAll = 0
        sngMoneyAll = 0
        p_intCount = ListView1.Items.Count
        If p_intCount > 0 Then
            p_intCount = p_intCount - 1
            For i = 0 To p_intCount
                ' Val parses the text, so "2" and "3.5" give a count of 5.5, and values "10.00"
                ' and "7" give 17; an empty list gives 0 and 0.
                sngCountAll = sngCountAll + Val(ListView1.Items(i).SubItems(4).Text)
                sngMoneyAll = sngMoneyAll + Val(ListView1.Items(i).SubItems(5).Text)
            Next
        End If
        TextBox4.Text = Trim(sngCountAll.ToString) '数量
        TextBox5.Text = Trim(sngMoneyAll.ToString) '金额
        Exit Sub
RefreshSumTotleErr:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Inserts every row whose Tag is "0" and then stores the new List_No in its Tag, so a later
    ''' save does not insert it again. Returns True only if every insert succeeded; a runtime error
    ''' returns False. Saved rows are skipped because Button2_Click writes their edits directly.
    ''' </summary>
    Private Function SaveBillItemList() As Boolean
        On Error GoTo SaveBillItemListErr
        Dim p_blnOK As Boolean, p_sngPrice As Double, i As Integer
        Dim p_blnSaveOK As Boolean = False
        Dim p_blnAllOK As Boolean = True
        Dim p_strItemType As String
        p_blnSaveOK = False
        Dim p_strOutStock As String
        p_strOutStock = Trim(ComboBoxA2.Text)

        p_blnOK = False
        p_sngPrice = 0
        Dim p_intCount As Integer
        p_intCount = ListView1.Items.Count

        If p_intCount > 0 Then
            p_intCount = p_intCount - 1
            For i = 0 To p_intCount
                ' Any Tag other than "0", including "", counts as already saved and is skipped.
                If Trim(ListView1.Items(i).Tag) = "0" Then
                    p_blnOK = False '没有保存过的新条目
                Else
                    p_blnOK = True
                End If
                If p_blnOK Then
                Else
                    ' The price comes from the unrounded Tag; the count and value are taken from
                    ' columns 4 and 5 as written, unquoted.
                    p_sngPrice = Val(ListView1.Items(i).SubItems(3).Tag)
                    sqlstr = "Insert Into TR_MoveTo_Bill_Item(Bill_No,Trade_Time,Item_No,Item_Name,Item_Spell,Item_Unite,Item_Type,"
                    sqlstr = sqlstr & "Item_Price,Item_Count,Item_Value,Remarks,Item_Speci) Values("
                    sqlstr = sqlstr & "'" & SqlText(m_strBillNo) & "',GetDate(),'" & SqlText(Trim(ListView1.Items(i).Text)) & "','"
                    sqlstr = sqlstr & SqlText(Trim(ListView1.Items(i).SubItems(1).Text)) & "','" & SqlText(Trim(ListView1.Items(i).SubItems(7).Text)) & "','"
                    p_strItemType = Trim(ListView1.Items(i).SubItems(6).Text)
                    sqlstr = sqlstr & SqlText(Trim(ListView1.Items(i).SubItems(2).Text)) & "','" & SqlText(p_strItemType) & "',"
                    sqlstr = sqlstr & Trim(p_sngPrice.ToString) & "," & Trim(ListView1.Items(i).SubItems(4).Text) & ","
                    sqlstr = sqlstr & Trim(ListView1.Items(i).SubItems(5).Text) & ",'','" & SqlText(Trim(ListView1.Items(i).SubItems(1).Tag)) & "')"
                    If RunCommSql(sqlstr, True, False, False) Then
                        ' The largest List_No of the bill is taken as the new row's key, so a
                        ' failed lookup leaves the Tag "" and the row is not inserted again.
                        ListView1.Items(i).Tag = GetBillItemMaxListNo()
                    Else
                        p_blnAllOK = False
                    End If
                End If
            Next 'i
        End If
        Return p_blnAllOK
SaveBillItemListErr:
        Err.Clear()
        Return p_blnSaveOK
    End Function
    ''' <summary>
    ''' Returns the highest List_No among the bill's lines as text; the result is "" when there are
    ''' no lines, the value is null, or an error occurs.
    ''' </summary>
    Private Function GetBillItemMaxListNo() As String
        On Error GoTo GetBillItemMaxListNoErr
        GetBillItemMaxListNo = ""
        sqlstr = "Select Max(List_No) As List_No From TR_MoveTo_Bill_Item Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If mds.Tables(0).Rows(0).Item("List_No") IsNot System.DBNull.Value Then
                        GetBillItemMaxListNo = Trim(mds.Tables(0).Rows(0).Item("List_No").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
GetBillItemMaxListNoErr:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Deletes the selected line. A row with Tag "0" or "" is only removed from the list after
    ''' confirmation; a saved row is deleted from the database by List_No first and removed from the
    ''' list only if that succeeds. Only the first selected row is handled.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Button3_Click_Err
        If ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Tag = "0" Or ListView1.SelectedItems(0).Tag = "" Then
                If MsgBox("确实要删除已选择的项目吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ListView1.SelectedItems(0).Remove()
                    RefreshSumTotle()
                    If m_blnFristRef = 0 Then
                        m_blnModifyFlg = True
                    End If
                End If
            Else
                ' Saved lines of a checked bill cannot be deleted; unsaved ones still can.
                If m_blnHaveCheckFlag Then
                    MsgBox("对不起,该单据已审核不能删除！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
                If MsgBox("您选择的项目已保存,是否确实要删除！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ' List_No is numeric, so it goes in unquoted.
                    sqlstr = "Delete From TR_MoveTo_Bill_Item Where List_No=" & Trim(ListView1.SelectedItems(0).Tag)
                    If RunCommSql(sqlstr, True, False, False) Then
                        ListView1.SelectedItems(0).Remove()
                        RefreshSumTotle()
                        ' After the database changes, checking waits for the next save.
                        Button7.Enabled = False
                        If m_blnFristRef = 0 Then
                            m_blnModifyFlg = True
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
Button3_Click_Err:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Edits the price and count of the selected line in frmStockItemSelEdit, which starts from the
    ''' unrounded price and the spec held in the Tags. An unsaved row is changed only in the list; a
    ''' saved row is updated in the database and then in the list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Button2_Click_Err
        If ListView1.SelectedItems.Count > 0 Then
            ' A checked bill's lines cannot be changed.
            If m_blnHaveCheckFlag Then
                MsgBox("对不起,该单据已审核不能修改！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            Dim frmT As New frmStockItemSelEdit
            Dim sngPrice As Double, sngCount As Double
            frmT.m_strItemNo = Trim(ListView1.SelectedItems(0).Text)
            frmT.m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            frmT.m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
            frmT.m_strItemPrice = Trim(ListView1.SelectedItems(0).SubItems(3).Tag) '取原始单价
            frmT.m_fltItemCount = Trim(ListView1.SelectedItems(0).SubItems(4).Text)  '数量
            frmT.m_strItemSpec = Trim(ListView1.SelectedItems(0).SubItems(1).Tag) '取原始规格
            frmT.m_blnItemFlag = True
            frmT.m_blnModifyFlag = True
            frmT.m_strStockName = Trim(ComboBoxA2.Text)
            frmT.m_intBillTypeID = 4
            frmT.m_blnNewItemFlag = False

            frmT.ShowDialog()
            ' The Tag is read after the dialog closes; "0" or "" means the row exists only in the
            ' list.
            If ListView1.SelectedItems(0).Tag = "0" Or ListView1.SelectedItems(0).Tag = "" Then
                If frmT.m_blnUpdateFlag Then
                    sngPrice = Val(frmT.m_strItemPrice)
                    sngCount = Val(frmT.m_fltItemCount)
                    ListView1.SelectedItems(0).SubItems(3).Text = sngPrice.ToString("F2") '单价
                    ListView1.SelectedItems(0).SubItems(3).Tag = sngPrice.ToString '单价
                    ListView1.SelectedItems(0).SubItems(4).Text = sngCount.ToString("F2") '数量
                    ' Value is price times count rounded to two places; for example price 2.5 and
                    ' count 3 give "7.5". On this path the count is shown with two decimals.
                    ListView1.SelectedItems(0).SubItems(5).Text = Math.Round(sngPrice * sngCount, 2).ToString
                    RefreshSumTotle()
                    Button7.Enabled = False
                    If m_blnFristRef = 0 Then
                        m_blnModifyFlg = True
                    End If
                End If
            Else
                If frmT.m_blnUpdateFlag Then
                    '已经保存的项目发生修改
                    sngPrice = Val(frmT.m_strItemPrice)
                    sngCount = Val(frmT.m_fltItemCount)
                    ' The database row is changed first, and the list only if the update succeeds;
                    ' here the count is shown with ToString rather than F2.
                    sqlstr = "Update TR_MoveTo_Bill_Item Set Item_Price=" & Trim(sngPrice.ToString)
                    sqlstr = sqlstr & ",Item_Count=" & Trim(sngCount.ToString)
                    sqlstr = sqlstr & ",Item_Value=" & Trim(Math.Round(sngPrice * sngCount, 2).ToString)
                    sqlstr = sqlstr & " WHERE List_No=" & Trim(ListView1.SelectedItems(0).Tag)
                    If RunCommSql(sqlstr, True, False, False) Then
                        ListView1.SelectedItems(0).SubItems(3).Text = sngPrice.ToString("F2") '单价
                        ListView1.SelectedItems(0).SubItems(3).Tag = sngPrice.ToString
                        ListView1.SelectedItems(0).SubItems(4).Text = sngCount.ToString '数量
                        ListView1.SelectedItems(0).SubItems(5).Text = Math.Round(sngPrice * sngCount, 2).ToString
                        RefreshSumTotle()
                    End If
                    ' Runs whether or not the update succeeded, so checking is disabled and the
                    ' bill is marked modified either way.
                    Button7.Enabled = False
                    If m_blnFristRef = 0 Then
                        m_blnModifyFlg = True
                    End If
                End If
            End If
            ListView1.Focus()
            frmT.Dispose()
            frmT = Nothing
        End If
        Exit Sub
Button2_Click_Err:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Double-click, like Enter and F3, opens the edit dialog for the selected line.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button2_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Checks the bill. After confirmation it re-reads Check_Flag from the database, rejects lines
    ''' that exceed stock, sets the check columns and stored totals, then runs
    ''' TR_StockMoveToBillCheck. When the procedure fails, the flag and checker are reset so the
    ''' bill stays uncheckable again. On success the form becomes read-only.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo Button7_Click_Err
        Dim sngItemA As Double  '数量
        Dim sngItemB As Double '金额
        ' Totals are read from the text boxes before confirmation and written with the check,
        ' overwriting the stored header totals.
        sngItemA = Val(TextBox4.Text)
        sngItemB = Val(TextBox5.Text)
        If MsgBox("确实要将该单据审核通过吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim i As Integer, j As Integer
        Dim strItemNo As String, strItemName As String, p_blnOK As Boolean
        Dim sngITotle2 As Double, sngICount As Double, strInfor As String
        '先检查是否已经审核
        p_blnOK = False
        ' The database is re-read rather than trusting m_blnHaveCheckFlag, so a bill checked
        ' elsewhere since loading is still caught; any value above 0 counts as checked.
        sqlstr = "Select Check_Flag From TR_MoveTo_Bill Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If mds.Tables(0).Rows(0).Item("Check_Flag") IsNot System.DBNull.Value Then
                        If mds.Tables(0).Rows(0).Item("Check_Flag") > 0 Then
                            p_blnOK = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        If p_blnOK Then
            MsgBox("该单据已经审核,不能重复审核！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        '再检查是否有足够的数量可移出
        p_blnOK = False
        ' Joins the saved lines with the current stock of m_strSelStockName and returns only lines
        ' whose count exceeds the stock on hand. Any returned row blocks the check, and lines with
        ' no stock row are not returned by this join.
        sqlstr = "Select a.Item_No,a.Item_Name,a.Item_Count,b.SumCountIn From TR_MoveTo_Bill_Item a,"
        sqlstr = sqlstr & "dbo.TR_GetStockItemNowCount('" & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
        sqlstr = sqlstr & "','" & SqlText(Trim(m_strSelStockName)) & "') b"
        sqlstr = sqlstr & " Where a.Bill_No='" & SqlText(Trim(m_strBillNo)) & "' And a.Item_No=b.Item_No And a.Item_Count>b.SumCountIn"
        mds = GetDateSet(sqlstr, True, False)
        strItemName = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    For i = 0 To j - 1
                        p_blnOK = True
                        If mds.Tables(0).Rows(i).Item("Item_No") IsNot System.DBNull.Value Then
                            strItemNo = mds.Tables(0).Rows(i).Item("Item_No")
                        Else
                            strItemNo = ""
                        End If
                        strInfor = strItemNo
                        If mds.Tables(0).Rows(i).Item("Item_Name") IsNot System.DBNull.Value Then
                            strItemNo = mds.Tables(0).Rows(i).Item("Item_Name")
                        Else
                            strItemNo = ""
                        End If
                        If mds.Tables(0).Rows(i).Item("Item_Count") IsNot System.DBNull.Value Then
                            sngICount = mds.Tables(0).Rows(i).Item("Item_Count")
                        Else
                            sngICount = 0
                        End If
                        If mds.Tables(0).Rows(i).Item("SumCountIn") IsNot System.DBNull.Value Then
                            sngITotle2 = mds.Tables(0).Rows(i).Item("SumCountIn")
                        Else
                            sngITotle2 = 0
                        End If
                        ' Each shortfall becomes one numbered line, for example
                        ' "1.C01|Rice,移出数量:5,当前库存数:3".
                        strInfor = strInfor & "|" & strItemNo & ",移出数量:" & Trim(sngICount.ToString) & ",当前库存数:" & Trim(sngITotle2.ToString)
                        strItemName = strItemName & Trim((i + 1).ToString) & "." & strInfor & vbCrLf
                    Next
                End If
            End If
        End If
        If p_blnOK Then
            MsgBox("移出数量大于当前库存数,不能审核通过！" & vbCrLf & strItemName, MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim strDate As String
        strDate = GetServerDate().ToString("yyyy-MM-dd HH:mm")
        ' Check_Flag goes to 1 before the procedure runs, so it runs against a bill already marked
        ' checked.
        sqlstr = "Update TR_MoveTo_Bill Set Check_Flag=1,Check_Date=GetDate(),Check_Man='" & SqlText(Trim(main_ParamList.m_strUserName)) & "'"
        sqlstr = sqlstr & ",Item_Count=" & Trim(sngItemA.ToString)
        sqlstr = sqlstr & ",Item_Value=" & Trim(sngItemB.ToString)
        sqlstr = sqlstr & " Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            sqlstr = "EXECUTE TR_StockMoveToBillCheck '" & SqlText(Trim(m_strBillNo)) & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                MsgBox("处理移库单数据成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("处理移库单数据错误！", MsgBoxStyle.Exclamation, "提示")
                ' Undoes the flag and checker set above; Check_Date keeps the time just written.
                sqlstr = "Update TR_MoveTo_Bill Set Check_Flag=0,Check_Man='' Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
                RunCommSql(sqlstr, True, False, False)
                Exit Sub
            End If

            '刷新数据
            m_blnHaveCheckFlag = True
            ' The label uses the server time read before the update, formatted to the minute like
            ' RefreshBillMain's label.
            LabelCD.Text = "审核:" & Trim(main_ParamList.m_strUserName) & " * " & strDate
            LabelCD.Visible = True
            ' Locks the form as InitControl does for read-only bills and marks the update so that
            ' state is known.
            m_blnReadOnly = True '只读
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button5.Enabled = False
            Button7.Enabled = False
            m_blnUpdateFlag = True
            WriteUsedInform("移库单审核:单号:" & Trim(m_strNewBillNo) & ",原仓库:" & Trim(ComboBoxA2.Text) & ",新仓库:" & Trim(ComboBoxB2.Text))
        End If
        Exit Sub
Button7_Click_Err:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Draws the outline of a right-pointing arrow: a shaft from x 1 to 40 between y 20 and 60, and
    ''' a head from (40,1) to the tip at (60,40) and back to (40,80).
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim p As New Pen(Color.Black)
        e.Graphics.DrawLine(p, 1, 20, 40, 20)
        e.Graphics.DrawLine(p, 1, 60, 40, 60)
        e.Graphics.DrawLine(p, 1, 20, 1, 60)
        e.Graphics.DrawLine(p, 40, 1, 60, 40)
        e.Graphics.DrawLine(p, 40, 80, 60, 40)
        e.Graphics.DrawLine(p, 40, 1, 40, 20)
        e.Graphics.DrawLine(p, 40, 80, 40, 60)
        p.Dispose()
    End Sub
    ''' <summary>
    ''' Enter on the list opens the same edit dialog as a double-click.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button2_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Enter in the remarks box moves to the line list, but only when it has rows.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ListView1.Items.Count > 0 Then
                ListView1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus along a fixed order: date, outgoing warehouse, department, recipient,
    ''' target warehouse, target supplier, remarks, then the list. Each step skips a disabled
    ''' control by staying put.
    ''' </summary>
    Private Sub DateTimePicker1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBoxA2.Enabled Then
                ComboBoxA2.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBoxA2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBoxA3.Enabled Then
                ComboBoxA3.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBoxA3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBoxA4.Enabled Then
                ComboBoxA4.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBoxA4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBoxB2.Enabled Then
                ComboBoxB2.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBoxB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBoxB3.Enabled Then
                ComboBoxB3.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBoxB3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Enabled Then
                TextBox1.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Un-checks the bill. After confirmation it re-reads Check_Flag and refuses unless it is above
    ''' 0, runs TR_StockMoveUnCheck, logs the two related numbers from TextBox2 and TextBox6, and
    ''' closes the form on success.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo Button8_Err
        If MsgBox("确实要将该单据 更改为 未审核 状态吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim p_blnOK As Boolean = False
        ' The database is consulted rather than m_blnHaveCheckFlag, so a bill un-checked elsewhere
        ' is caught.
        sqlstr = "Select Check_Flag From TR_MoveTo_Bill Where Bill_No='" & SqlText(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If mds.Tables(0).Rows(0).Item("Check_Flag") IsNot System.DBNull.Value Then
                        If mds.Tables(0).Rows(0).Item("Check_Flag") > 0 Then
                            p_blnOK = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        If p_blnOK = False Then
            MsgBox("该单据已撤销审核,不能重复撤销！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim p_strNoteNo As String, p_strNoteName As String
        p_strNoteNo = Trim(TextBox2.Text)
        p_strNoteName = Trim(TextBox6.Text)
        ' The header's flag is not changed here; the form only clears its own state after the
        ' procedure succeeds.
        sqlstr = "EXECUTE TR_StockMoveUnCheck '" & SqlText(Trim(m_strBillNo)) & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            m_blnHaveCheckFlag = False
            LabelCD.Visible = False
            m_blnUpdateFlag = True
            WriteUsedInform("移库单审核撤销:单号:" & Trim(m_strNewBillNo) & ",仓库:" & Trim(ComboBoxA2.Text) & "=>" & Trim(ComboBoxB2.Text) & "关联单号:" & p_strNoteNo & "*" & p_strNoteName)
            ' The form closes right after un-checking, so the bill is reopened to edit it again.
            Me.Close()
        End If
        Exit Sub
Button8_Err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' This and the handlers below mark the bill modified only after loading or a reset has
    ''' finished (m_blnFristRef = 0).
    ''' </summary>
    Private Sub ComboBoxA2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxA2.SelectedIndexChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub ComboBoxA3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxA3.SelectedIndexChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub ComboBoxA4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxA4.SelectedIndexChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub ComboBoxB2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxB2.SelectedIndexChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub ComboBoxB3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxB3.SelectedIndexChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler watches TextBox2.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If m_blnFristRef = 0 Then
            m_blnModifyFlg = True
        End If
    End Sub

    ''' <summary>
    ''' Starts a new bill in the same form: offers to save pending changes, then resets flags,
    ''' fields, number and lines. m_blnFristRef is held at -1 during the reset so clearing the
    ''' fields does not mark the new bill modified.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error GoTo Button11_Click_Err
        If m_blnModifyFlg Then
            If MsgBox("单据有更改,是否保存？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示——保存") = MsgBoxResult.Yes Then
                If Button5.Enabled Then
                    Button5_Click(sender, e)
                End If
            End If
        End If
        ' From here the next save inserts a new header.
        m_blnNewFlag = True
        m_blnFristRef = -1
        m_strBillNo = ""
        m_strNewBillNo = ""
        m_datServerDateTime = GetServerDate()
        ' A bill checked earlier left the editing buttons disabled and the form read-only, so they
        ' are re-enabled for the new bill.
        If m_blnHaveCheckFlag Then
            m_blnReadOnly = False
            LabelCD.Visible = False
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button5.Enabled = True
        End If
        m_blnHaveCheckFlag = False
        Label14.Text = "制单: " & Trim(main_ParamList.m_strUserName)
        TextBox1.Text = "" '备注
        TextBox2.Text = ""
        TextBox4.Text = "" '数量
        TextBox5.Text = "" '金额
        m_strSelStockName = ""
        ' A fresh number is allocated and shown at once, as InitControl does for a new bill.
        m_strNewBillNo = GetNewStockBillNo(5)
        Label12.Text = m_strNewBillNo
        ListView1.Items.Clear()
        Button12.Enabled = False
        m_blnModifyFlg = False
        ' Change tracking resumes only after all fields have been reset.
        m_blnFristRef = 0
        Exit Sub
Button11_Click_Err:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Any error raised while moving on is cleared and ignored.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error GoTo ErrHand
        ShowNextBill("")
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
    Private Sub ShowNextBill(ByVal p_strDefNextBillNo As String)

    End Sub
End Class
