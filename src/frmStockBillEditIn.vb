Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Tree
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls
''' <summary>
''' Edits one stock-in bill: the header row in TR_Stock_Bill and its lines in TR_Stock_Bill_Item,
''' with ListView1 as the working copy of the lines. The caller sets m_blnNewFlag, m_strBillNo,
''' m_blnReadOnly and optionally m_strCGSBillNo before showing the form, and reads m_blnUpdateFlag
''' afterwards to learn whether anything was written. Grid columns are 0 item no, 1 name (Tag holds
''' spec), 2 unit, 3 price (Tag holds full-precision price), 4 quantity, 5 value, 6 type and 7
''' spell. Each row's own Tag holds its ListNo, or "0" while the row is not yet stored.
''' </summary>
Public Class frmStockBillEditIn
    ''' <summary>
    ''' True while the bill has no database row. SaveBillMain sets it to False after the insert
    ''' succeeds, and Button10 and the CGS import path rely on it being True for a fresh bill.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Cleared on load and set True after a save, an approval, an un-approval, or when the
    ''' generated out-bill form reports an update, so the caller knows to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Besides the caller's value, RefreshBillMain forces this True for an approved bill. It
    ''' disables the edit buttons in RefreshButtonEnabled and suppresses the save prompt on close.
    ''' </summary>
    Public m_blnReadOnly As Boolean
    ''' <summary>
    ''' Key for every query on the header and lines. It is empty for a new bill until SaveBillMain
    ''' assigns the generated number.
    ''' </summary>
    Public m_strBillNo As String
    ''' <summary>
    ''' When a new bill is opened with this set to more than ten characters, Timer1_Tick fills the
    ''' grid from CGS_Bill_Item for that number.
    ''' </summary>
    Public m_strCGSBillNo As String = ""
    ''' <summary>
    ''' Bill number shown in Label12 and written into the usage log. It comes from GetNewStockBillNo
    ''' on insert or from Bill_No when a bill is loaded.
    ''' </summary>
    Private m_strNewBillNo As String
    ''' <summary>
    ''' True while controls are filled by code (load, bill switch, reset), so the change handlers do
    ''' not mark the bill as modified during that time.
    ''' </summary>
    Private m_blnFristRef As Boolean = True
    Private m_datServerDateTime As Date   '服务器当前时间
    ''' <summary>
    ''' Set only from CheckFlag = 1 or by a successful approval. While True, saved lines cannot be
    ''' edited or deleted, and Button11/Button13 become available.
    ''' </summary>
    Private m_blnHaveCheckFlag As Boolean '有审核标志
    ''' <summary>
    ''' Cached result of GetUserLimits("men_bar469"), read when Button7 is re-enabled after a save.
    ''' </summary>
    Private m_blnCanCheckDom As Boolean
    ''' <summary>
    ''' Cached result of GetUserLimits("men_bar466"), deciding whether Button13 is shown once the
    ''' bill is approved.
    ''' </summary>
    Private m_blnCanNewStockOut As Boolean
    ''' <summary>
    ''' Unsaved-change flag. It is set by the edit handlers, cleared only by a fully successful save
    ''' or a reload, and checked by FormClosing and Button10.
    ''' </summary>
    Private m_blnModifyFlg As Boolean = False
    ''' <summary>
    ''' Snapshot of m_blnNewFlag taken at load. Because it is not updated by the first save,
    ''' Button10 stays visible on a form opened for a new bill even after that bill is stored.
    ''' </summary>
    Private m_blnIsNewModle As Boolean
    ''' <summary>
    ''' Fills the supplier, warehouse and buyer drop-downs from one UNION query, each list starting
    ''' with an empty entry. It must run before RefreshBillMain, because it clears the item lists
    ''' that RefreshBillMain appends the loaded values to.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrHand
        Dim lngLPCount As Long
        Dim lngLPCount2 As Long
        Dim strTempData As String

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        ' The literal IdTemp column marks which half of the UNION each row came from, and ordering
        ' by it keeps suppliers before basic items. UNION also drops exact duplicate rows.
        sqlstr = "Select 1 As IdTemp,Comp_Name As ItemValue,Comp_No As ItemNo From TR_Stock_Company WHERE Chain_No='" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,Item_Name As ItemValue,Item_Type As ItemNo From TR_Basic_Item WHERE Chain_No='" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND (Item_Type = '仓库名称' OR Item_Type = '仓库采购员')"
        sqlstr = sqlstr & " Order By IdTemp,ItemNo"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngIDTemp As Integer
                lngLPCount = mds.Tables(0).Rows.Count
                If lngLPCount > 0 Then
                    lngLPCount = lngLPCount - 1
                    For lngLPCount2 = 0 To lngLPCount
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("IdTemp")) = False Then
                            ' A null IdTemp becomes 0, which matches no Case, so that row is
                            ' skipped.
                            lngIDTemp = Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("IdTemp")))
                        Else
                            lngIDTemp = 0
                        End If
                        Select Case lngIDTemp
                            Case 1
                                If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemNo")) = False Then
                                    ' Suppliers are stored as "code|name". For example, ItemNo
                                    ' "S01" with ItemValue "Supplier" gives "S01|Supplier", and a
                                    ' null name gives "S01|". SaveBillMain splits this text back
                                    ' at the first bar.
                                    strTempData = Trim(mds.Tables(0).Rows(lngLPCount2).Item("ItemNo").ToString)
                                Else
                                    strTempData = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue")) = False Then
                                    strTempData = strTempData & "|" & Trim(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue").ToString)
                                Else
                                    strTempData = strTempData & "|"
                                End If
                                ComboBox1.Items.Add(strTempData)
                            Case 2
                                If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemNo")) = False Then
                                    strTempData = Trim(mds.Tables(0).Rows(lngLPCount2).Item("ItemNo").ToString)
                                Else
                                    strTempData = ""
                                End If
                                ' The query returns only the two Item_Type values, so every row
                                ' that is not a buyer goes into the warehouse list ComboBox2. Null
                                ' values are not added.
                                If strTempData = "仓库采购员" Then
                                    If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue")) = False Then
                                        ComboBox3.Items.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue"))))
                                    End If
                                Else
                                    If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue")) = False Then
                                        ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue"))))
                                    End If
                                End If
                        End Select
                    Next
                End If
            End If
            ' mds is a dataset shared with the other methods, so it is cleared once the rows are
            ' copied out.
            mds.Clear()
        End If
        ' Clearing Text leaves no entry preselected; the user or RefreshBillMain chooses one.
        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        Exit Sub
' Any error is swallowed, leaving the lists filled only up to the failing row.
ErrHand:
        Err.Clear()
    End Sub
    '****************************************************************************************************
    '  程序功能: 窗体关闭前事件
    '  输    入: 无
    '  输    出: 无
    '  调用函数: 无
    '*****************************************************************************************************
    Private Sub frmStockBillEditIn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Prompts only when there are unsaved changes on an editable bill. Yes runs the save, and
        ' if that save leaves m_blnModifyFlg set (it failed), the close is cancelled. No closes
        ' and discards the changes.
        On Error GoTo Err_Handle
        If m_blnModifyFlg = True Then
            If m_blnReadOnly = True Then
                Exit Sub
            End If
            If MsgBox("单据有更改,是否保存？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示——保存") = MsgBoxResult.Yes Then
                If Button5.Enabled = True Then
                    Call Button5_Click(sender, e)
                    ' Button5_Click clears the flag only when both the header and the lines were
                    ' stored, so a True value here means the save did not complete.
                    If m_blnModifyFlg = True Then
                        e.Cancel = True
                    End If
                End If
            End If
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: Esc close, F1 save, F2 add, F3 edit, F4 delete, F5 pick supplier, F8 new
    ''' bill. Each fires only while its button is enabled, and F8 also requires Button10 to be
    ''' visible.
    ''' </summary>
    Private Sub frmStockBillEditIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Button6.Enabled = True Then
                Call Button6_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If Button5.Enabled = True Then
                Call Button5_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F2 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F3 Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F4 Then
            If Button3.Enabled = True Then
                Call Button3_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F5 Then
            If Button9.Enabled = True Then
                Call Button9_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F8 Then
            If Button10.Enabled = True And Button10.Visible = True Then
                Call Button10_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. InitControl resets the fields, InitBasic rebuilds the lists, and only
    ''' then do RefreshBillMain and RefreshBillItemList load an existing bill. Finally,
    ''' RefreshButtonEnabled reads the approval and read-only state that the load may have set.
    ''' </summary>
    Private Sub frmStockBillEditIn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        ' Suppresses the modified flag while the controls are filled by code.
        m_blnFristRef = True
        m_blnIsNewModle = m_blnNewFlag
        Call InitControl()
        Call InitBasic()
        If m_blnNewFlag = False Then
            Call RefreshBillMain()
            Call RefreshBillItemList()
        End If
        m_blnUpdateFlag = False
        m_blnFristRef = False
        If m_blnIsNewModle = True Then
            Button10.Visible = True
        Else
            Button10.Visible = False
        End If
        ' Must follow RefreshBillMain, which may set m_blnHaveCheckFlag and m_blnReadOnly for an
        ' approved bill.
        Call RefreshButtonEnabled()
        ' Cleared again so that any change event raised while loading does not trigger a save
        ' prompt.
        m_blnModifyFlg = False
        ' The timer runs the CGS import after Load has finished. By then m_blnFristRef is False,
        ' so the text it writes marks the bill as modified.
        Timer1.Enabled = True
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Resets the header fields for a blank or freshly loaded bill. Both dates start at the server
    ''' time, and Label12 stays blank until a number is assigned or loaded.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo Err_Handle
        Label14.Text = "制单: " & Trim(main_ParamList.m_strUserName) '开单人
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        m_blnHaveCheckFlag = False
        ' Server time, rather than the local clock, seeds both date pickers.
        m_datServerDateTime = GetServerDate() '获得服务器当前时间
        DateTimePicker2.Value = m_datServerDateTime
        If m_blnNewFlag = True Then '是新单据
            DateTimePicker1.Value = m_datServerDateTime
            '单号赋初值
            m_strNewBillNo = ""
            Label12.Text = m_strNewBillNo
        Else
            DateTimePicker1.Value = m_datServerDateTime
            Label12.Text = "" '单号赋初值
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets button states in three passes that override each other in order: the new/existing
    ''' branch, then read-only (which turns edit buttons off), then approved state (which can turn
    ''' Button11 and Button13 back on). Approved bills are always read-only, so the last pass is
    ''' what exposes un-approval and out-bill creation.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        If GetUserLimits("men_bar469") = True Then
            m_blnCanCheckDom = True
        Else
            m_blnCanCheckDom = False
        End If
        If GetUserLimits("men_bar466") = True Then
            m_blnCanNewStockOut = True
        Else
            m_blnCanNewStockOut = False
        End If
        ' Button11 and Button13 start off and are enabled only by the approved-state pass below.
        Button11.Enabled = False
        Button13.Visible = False
        Button13.Enabled = False
        ' In the new-bill branch, Button1/2/3/5 are left as they are; Button10 enables them
        ' explicitly after this call.
        If m_blnNewFlag = True Then '是新单据
            Button7.Enabled = False
            Button12.Enabled = False
            Button4.Enabled = False
        Else
            Button4.Enabled = True
            ' A user with men_bar465 gets the edit buttons but not Button7. Button7 is enabled
            ' here only for a user without men_bar465 who has men_bar469.
            If GetUserLimits("men_bar465") = True Then
                Button5.Enabled = True
                Button1.Enabled = True
                Button2.Enabled = True
                Button3.Enabled = True
                Button7.Enabled = False
            Else
                Button5.Enabled = False
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                If m_blnCanCheckDom = True Then
                    Button7.Enabled = True
                Else
                    Button7.Enabled = False
                End If
            End If
        End If
        If m_blnReadOnly = True Then '只读模式
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button5.Enabled = False
            Button7.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
        End If
        If m_blnHaveCheckFlag = True Then
            If GetUserLimits("men_bar470") = True Then
                Button11.Enabled = True
            End If
            If m_blnCanNewStockOut = True Then
                Button13.Visible = True
                Button13.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Validates the header, rejects a duplicate original number, then inserts a new header row or
    ''' updates the existing one. It returns True only after the SQL succeeds. Validation and SQL
    ''' failures return False with or without a message, and runtime errors return False silently.
    ''' </summary>
    Private Function SaveBillMain() As Boolean
        On Error GoTo Err_Handle
        Dim lngCatCount As Double  '总的货品品种数
        Dim sngValue As Double  '金额
        Dim strTempString As String
        Dim strCompNo As String
        Dim strCompName As String
        Dim strInBuy As String
        Dim strOldTempNo As String
        Dim lngInStr As Integer
        SaveBillMain = False
        ' These totals come from RefreshSumTotle. Val reads the leading number and gives 0 for
        ' empty text.
        lngCatCount = Val(TextBox4.Text) '货品数量
        sngValue = Val(TextBox5.Text) '总价
        strCompNo = Trim(ComboBox1.Text)
        strTempString = Trim(ComboBox2.Text)
        strInBuy = Trim(ComboBox3.Text)
        strOldTempNo = Trim(TextBox2.Text)

        If strCompNo = "" Then
            MsgBox("请选择供应商名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strTempString = "" Then
            MsgBox("请选择仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strInBuy = "" Then
            MsgBox("请选择采购员！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' The original-number check applies only when m_blnStockBillCanNoOrderNo is False.
        If main_ParamList.m_blnStockBillCanNoOrderNo = False Then
            If strOldTempNo = "" Then
                MsgBox("请输入原始单号！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
        End If
        strCompName = ""
        ' Example: "S01|Supplier" has the bar at position 4, giving code "S01" and name
        ' "Supplier". Text without a bar is saved whole as the code with an empty name.
        lngInStr = InStr(strCompNo, "|")
        If lngInStr > 0 Then
            strCompName = Mid(strCompNo, lngInStr + 1)
            strCompNo = Mid(strCompNo, 1, lngInStr - 1)
        End If
        If m_blnNewFlag = True Then
            ' With an empty bill number, any existing bill that has this OrderNo counts as a
            ' duplicate.
            If GetBillTempNoHaveOrNot("", strOldTempNo, True) = True Then
                MsgBox("您输入的原始单号有重复,保存数据失败！", MsgBoxStyle.Exclamation, "失败——保存")
                Exit Function
            End If

            Dim strNewStockBillNo As String
            ' An empty number from the generator aborts the save with no message, and the bill
            ' stays new.
            strNewStockBillNo = GetNewStockBillNo(0)
            If strNewStockBillNo.Length > 0 Then
                m_strNewBillNo = strNewStockBillNo
                Label12.Text = strNewStockBillNo
            End If
            If strNewStockBillNo.Length = 0 Then
                Exit Function
            Else
                ' The new row gets server times from GETDATE(), TradeType 0, CheckFlag 0 and empty
                ' out-side fields. The bill date comes from DateTimePicker1 in "yyyy-MM-dd
                ' HH:mm:ss" form.
                sqlstr = "INSERT INTO TR_Stock_Bill(Bill_No,OrderNo,Chain_No,TradeTime,TradeMan,TradeType,BillDate,StockName,Remarks,ItemCount,ItemValue,CheckFlag,CheckMan,CheckTime,"
                sqlstr = sqlstr & "InCompNo,InCompName,InBuyer,OutDepartName,OutReciveMan,OutTypeID) VALUES('" & GetSqlString(strNewStockBillNo) & "','" & GetSqlString(strOldTempNo) & "','" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
                sqlstr = sqlstr & ",GETDATE(),'" & GetSqlString(Trim(main_ParamList.m_strUserName)) & "',0,'" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & GetSqlString(strTempString) & "','" & GetSqlString(Trim(TextBox1.Text)) & "'"
                sqlstr = sqlstr & "," & Trim(lngCatCount.ToString) & "," & Trim(sngValue.ToString) & ",0,'',GETDATE(),'" & GetSqlString(Trim(strCompNo)) & "','" & GetSqlString(Trim(strCompName)) & "'"
                sqlstr = sqlstr & ",'" & GetSqlString(strInBuy) & "','',''" & ",0)"
                If RunCommSql(sqlstr, True, False, False) = True Then
                    ' Switching to edit mode and setting m_strBillNo lets SaveBillItemList insert
                    ' the lines under the new number, and makes a later save update instead of
                    ' inserting again.
                    m_blnNewFlag = False
                    m_strBillNo = m_strNewBillNo
                    SaveBillMain = True
                    Call WriteUsedInform("入库单新建:单号:" & Trim(m_strNewBillNo) & ",仓库:" & strTempString)
                    Exit Function
                Else
                    MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                    Exit Function
                End If
            End If
        Else
            ' For an existing bill, its own row is excluded from the duplicate search, so keeping
            ' the same original number is allowed.
            If GetBillTempNoHaveOrNot(m_strBillNo, strOldTempNo, True) = True Then
                MsgBox("您输入的原始单号有重复,保存数据失败！", MsgBoxStyle.Exclamation, "失败——保存")
                Exit Function
            End If

            ' The update rewrites only the editable header fields. TradeTime, TradeMan and the
            ' approval columns are left unchanged.
            sqlstr = "Update TR_Stock_Bill Set InCompNo='" & GetSqlString(Trim(strCompNo)) & "'"
            sqlstr = sqlstr & ",InCompName='" & GetSqlString(Trim(strCompName)) & "'"
            sqlstr = sqlstr & ",InBuyer='" & GetSqlString(Trim(strInBuy)) & "'"
            sqlstr = sqlstr & ",StockName='" & GetSqlString(Trim(strTempString)) & "'"
            sqlstr = sqlstr & ",OrderNo='" & GetSqlString(Trim(TextBox2.Text)) & "'"
            sqlstr = sqlstr & ",Remarks='" & GetSqlString(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & ",BillDate='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",ItemCount=" & Trim(lngCatCount.ToString)
            sqlstr = sqlstr & ",ItemValue=" & Trim(sngValue.ToString)
            sqlstr = sqlstr & " WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
            ' A failed update returns False with no message, so the caller's modified flag stays
            ' set.
            If RunCommSql(sqlstr, True, False, False) = True Then
                SaveBillMain = True
                Call WriteUsedInform("入库单修改:单号:" & Trim(m_strNewBillNo) & ",仓库:" & strTempString)
            End If
        End If
        Exit Function
Err_Handle:  '出错处理
        Err.Clear()
    End Function
    ''' <summary>
    ''' Loads the header row into the controls. Null columns leave the values that InitControl set,
    ''' and CheckFlag = 1 switches the form to approved, read-only mode.
    ''' </summary>
    Private Sub RefreshBillMain()
        On Error GoTo Err_Handle
        Dim strTemp As String
        Dim newDate As Date
        sqlstr = "Select Bill_No,TradeMan,TradeTime,InCompNo,InCompName,TradeType,InBuyer,StockName,Remarks,BillDate,ItemCount,ItemValue,"
        sqlstr = sqlstr & "CheckFlag,CheckTime,CheckMan,OrderNo From TR_Stock_Bill WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                        ' Label12 and m_strNewBillNo show the stored number, which the log
                        ' messages use later.
                        m_strNewBillNo = Trim(mds.Tables(0).Rows(0).Item("Bill_No"))
                        Label12.Text = m_strNewBillNo
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) = False Then
                        Label14.Text = "制单: " & Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("OrderNo")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("OrderNo"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                        ' Trim turns the stored date into text, which is converted back to a date
                        ' on assignment under Option Strict Off.
                        DateTimePicker2.Value = Trim(mds.Tables(0).Rows(0).Item("TradeTime"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("BillDate")) = False Then
                        DateTimePicker1.Value = Trim(mds.Tables(0).Rows(0).Item("BillDate"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("InCompNo")) = False Then
                        strTemp = Trim(mds.Tables(0).Rows(0).Item("InCompNo"))
                    Else
                        strTemp = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("InCompName")) = False Then
                        ' The stored code and name are rebuilt into the same "code|name" form that
                        ' InitBasic uses, so the loaded supplier matches the list format.
                        strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(0).Item("InCompName"))
                    End If
                    ' The value is added to the list so it displays even if it is no longer among
                    ' the rows from InitBasic, and it may appear twice. A one-character value, or
                    ' nothing at all, is neither added nor selected.
                    If strTemp.Length > 1 Then
                        ComboBox1.Items.Add(strTemp)
                        ComboBox1.Text = strTemp
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("StockName")) = False Then
                        strTemp = Trim(mds.Tables(0).Rows(0).Item("StockName"))
                    Else
                        strTemp = ""
                    End If
                    If strTemp.Length > 1 Then
                        ComboBox2.Items.Add(strTemp)
                        ComboBox2.Text = strTemp
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("InBuyer")) = False Then
                        strTemp = Trim(mds.Tables(0).Rows(0).Item("InBuyer"))
                    Else
                        strTemp = ""
                    End If
                    If strTemp.Length > 1 Then
                        ComboBox3.Items.Add(strTemp)
                        ComboBox3.Text = strTemp
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckFlag")) = False Then
                        ' CheckFlag = 1 is the value Button7 writes on approval. It locks the bill
                        ' and shows LabelCD.
                        If mds.Tables(0).Rows(0).Item("CheckFlag") = 1 Then
                            '已审核的处理
                            m_blnHaveCheckFlag = True
                            m_blnReadOnly = True
                            LabelCD.Visible = True
                        End If
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckMan")) = False Then
                        strTemp = mds.Tables(0).Rows(0).Item("CheckMan")
                    Else
                        strTemp = ""
                    End If
                    ' LabelCD text is set only when CheckTime is present, in the form "审核:" +
                    ' checker + " * yyyy-MM-dd HH:mm".
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckTime")) = False Then
                        newDate = CDate(mds.Tables(0).Rows(0).Item("CheckTime"))
                        strTemp = strTemp & " * " & newDate.ToString("yyyy-MM-dd HH:mm")
                        LabelCD.Text = "审核:" & strTemp
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the stored lines in ListNo order, using the column layout shared with
    ''' the add, edit and import paths, and then recomputes the totals. Each row's Tag becomes its
    ''' ListNo, which marks it as already stored.
    ''' </summary>
    Private Sub RefreshBillItemList()
        On Error GoTo Err_Handle
        Dim singCountIN As Double
        Dim singValueIN As Double
        ListView1.Items.Clear()
        sqlstr = "Select * From TR_Stock_Bill_Item WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "' Order By ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngRowCount As Integer
                lngRowCount = mds.Tables(0).Rows.Count
                If lngRowCount > 0 Then
                    lngRowCount = lngRowCount - 1
                    Dim lngLPCount As Integer
                    Dim itmX As ListViewItem
                    Dim strTemp As String
                    For lngLPCount = 0 To lngRowCount
                        itmX = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_No")) = False Then
                            itmX.Text = CStr(mds.Tables(0).Rows(lngLPCount).Item("Item_No"))
                        Else
                            itmX.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Name")) = False Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngLPCount).Item("Item_Name"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Unite")) = False Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngLPCount).Item("Item_Unite"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Price")) = False Then
                            singValueIN = CDbl(mds.Tables(0).Rows(lngLPCount).Item("Item_Price"))
                        Else
                            singValueIN = 0
                        End If
                        ' The price is displayed to two decimals, while the Tag keeps full
                        ' precision for saving and editing. For example, 3.456 shows "3.46" and
                        ' the Tag holds "3.456".
                        itmX.SubItems.Add(singValueIN.ToString("F2"))
                        itmX.SubItems(3).Tag = singValueIN.ToString
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_CountIn")) = False Then
                            singCountIN = CDbl(mds.Tables(0).Rows(lngLPCount).Item("Item_CountIn"))
                            itmX.SubItems.Add(singCountIN.ToString("F2"))
                        Else
                            ' A null quantity or value shows "0", so Val in RefreshSumTotle still
                            ' adds a number.
                            itmX.SubItems.Add("0")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_ValueIn")) = False Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngLPCount).Item("Item_ValueIn").ToString)
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Type")) = False Then
                            strTemp = CStr(mds.Tables(0).Rows(lngLPCount).Item("Item_Type"))
                        Else
                            strTemp = ""
                        End If
                        itmX.SubItems.Add(strTemp)
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Spell")) = False Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngLPCount).Item("Item_Spell"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount).Item("Item_Spec")) = False Then
                            ' The spec is kept in the name cell's Tag, because it has no visible
                            ' column.
                            itmX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(lngLPCount).Item("Item_Spec"))
                        Else
                            itmX.SubItems(1).Tag = ""
                        End If
                        ' A stored row always gets a ListNo here, so SaveBillItemList never
                        ' inserts it again.
                        itmX.Tag = Trim(mds.Tables(0).Rows(lngLPCount).Item("ListNo").ToString)
                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Call RefreshSumTotle()
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Closing goes through FormClosing, which may offer to save.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the header first, so a new bill has its number before its lines are inserted. The
    ''' lines are saved only after the header, and the modified flag is cleared only when both steps
    ''' succeed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Err_Handle
        ShowTostMessage(Me, "正在保存数据....请稍后....", 500, True)
        If SaveBillMain() = True Then
            If SaveBillItemList() Then
                m_blnModifyFlg = False
                m_blnUpdateFlag = True
                Button4.Enabled = True
                ' After a full save, approval is re-enabled for users with the cached men_bar469
                ' permission.
                If m_blnCanCheckDom = True Then
                    Button7.Enabled = True
                End If
            End If
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the item picker filtered to the chosen warehouse and appends each picked row in the
    ''' grid's column layout. All new rows are tagged "0", so they are inserted on the next save.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        '--选择增加的项目
        Dim lngItemCount As Integer
        Dim lngLPCount As Integer
        Dim itmX As ListViewItem
        ' A warehouse is required first, because the picker receives it as m_strStockName.
        If Trim(ComboBox2.Text) = "" Then
            MsgBox("请先选择入库的仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim newListItemSelList As New frmStockItemSelList
        newListItemSelList.m_blnIsCTFlag = False
        newListItemSelList.m_strStockName = Trim(ComboBox2.Text)
        newListItemSelList.m_intBillTypeID = 0
        newListItemSelList.ShowDialog()
        If newListItemSelList.m_blnUpdateFlag = True Then
            lngItemCount = newListItemSelList.ListView2.Items.Count
            If lngItemCount > 0 Then
                For lngLPCount = 0 To lngItemCount - 1
                    itmX = New ListViewItem
                    itmX.Text = Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).Text)
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(1).Text))
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(2).Text))
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(3).Text))
                    ' The picker's full-precision price Tag is copied along with the displayed
                    ' price.
                    itmX.SubItems(3).Tag = Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(3).Tag)
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(4).Text))
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(5).Text))
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(6).Text))
                    itmX.SubItems.Add(Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).SubItems(7).Text))
                    ' The picker row's own Tag is stored as this row's spec in the name cell's
                    ' Tag.
                    itmX.SubItems(1).Tag = Trim(newListItemSelList.ListView2.Items.Item(lngLPCount).Tag)
                    itmX.Tag = "0"
                    ListView1.Items.Add(itmX)
                Next
                Call RefreshSumTotle()
                ' Approval is disabled while unsaved lines exist, and stays off until a successful
                ' save re-enables it.
                Button7.Enabled = False
                ListView1.Focus()
            End If
            ' The modified flag is set even when the picker returned no rows.
            If m_blnFristRef = False Then
                m_blnModifyFlg = True
            End If
        End If
        newListItemSelList.Dispose()
        newListItemSelList = Nothing
        Exit Sub
Err_Handle:  '出错处理
        ' The picker is disposed on the error path too.
        newListItemSelList.Dispose()
        newListItemSelList = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Recomputes TextBox4 as the sum of the quantity column and TextBox5 as the sum of the value
    ''' column, using Val so that blank or " " cells count as 0. For example, rows with quantity
    ''' "2.00" and "3.50" and value "6.91" and "7.00" give 5.5 and 13.91.
    ''' </summary>
    Private Sub RefreshSumTotle()
        On Error GoTo Err_Handle
        Dim lngRowCount As Integer
        Dim lngLPCount As Integer
        Dim fltCount, fltItemValue As Double
        lngRowCount = ListView1.Items.Count
        fltCount = 0
        fltItemValue = 0
        If lngRowCount > 0 Then
            lngRowCount = lngRowCount - 1
            For lngLPCount = 0 To lngRowCount
                fltCount = fltCount + Val(ListView1.Items.Item(lngLPCount).SubItems(4).Text)
                fltItemValue = fltItemValue + Val(ListView1.Items.Item(lngLPCount).SubItems(5).Text)
            Next
        End If
        TextBox4.Text = Trim(fltCount.ToString)
        TextBox5.Text = Trim(fltItemValue.ToString)
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Inserts only the grid rows still tagged "0". Stored rows need no work here, because Button2
    ''' and Button3 write their edits and deletions to the database straight away. It returns True
    ''' when every pending row was inserted. It stops at the first failure, and rows inserted before
    ''' it keep their new ListNo, so a retry inserts only the rest.
    ''' </summary>
    Private Function SaveBillItemList() As Boolean
        On Error GoTo Err_Handle
        Dim lngRowCount As Integer
        Dim lngLPCount As Integer
        Dim blnNotOldValue As Boolean
        Dim fltPrice As Double
        Dim strTypeName As String
        Dim strStockName As String
        SaveBillItemList = False
        strStockName = Trim(ComboBox2.Text)
        blnNotOldValue = False
        lngRowCount = ListView1.Items.Count
        If lngRowCount > 0 Then
            lngRowCount = lngRowCount - 1
            For lngLPCount = 0 To lngRowCount
                ' Only a Tag of exactly "0" counts as pending. Any other Tag is treated as already
                ' stored.
                If Trim(ListView1.Items.Item(lngLPCount).Tag) = "0" Then
                    blnNotOldValue = False
                Else
                    blnNotOldValue = True
                End If
                If blnNotOldValue = False Then
                    ' The price saved is the full-precision value from the price cell's Tag, not
                    ' the two-decimal display text.
                    fltPrice = Val(ListView1.Items.Item(lngLPCount).SubItems(3).Tag)
                    sqlstr = "Insert Into TR_Stock_Bill_Item(Bill_No,TradeTime,Item_No,Item_Name,Item_Spell,Item_Unite,Item_Type,"
                    sqlstr = sqlstr & "Item_Price,Item_CountIn,Item_ValueIn,Item_CountOut,Item_ValueOut,Remarks,Item_Spec) Values("
                    sqlstr = sqlstr & "'" & GetSqlString(m_strBillNo) & "',GetDate(),'" & GetSqlString(Trim(ListView1.Items.Item(lngLPCount).Text)) & "','"
                    sqlstr = sqlstr & GetSqlString(Trim(ListView1.Items.Item(lngLPCount).SubItems(1).Text)) & "','" & GetSqlString(Trim(ListView1.Items.Item(lngLPCount).SubItems(7).Text)) & "','"
                    strTypeName = Trim(ListView1.Items.Item(lngLPCount).SubItems(6).Text)
                    sqlstr = sqlstr & GetSqlString(Trim(ListView1.Items.Item(lngLPCount).SubItems(2).Text)) & "','" & GetSqlString(strTypeName) & "',"
                    ' Val turns display text such as "2.50" into 2.5 before it is written as a
                    ' number.
                    sqlstr = sqlstr & Trim(fltPrice.ToString) & "," & Trim(Val(Trim(ListView1.Items.Item(lngLPCount).SubItems(4).Text)).ToString) & ","
                    sqlstr = sqlstr & Trim(Val(Trim(ListView1.Items.Item(lngLPCount).SubItems(5).Text)).ToString) & ","
                    ' Outgoing quantity and value start at 0 on an incoming line, and the spec
                    ' comes from the name cell's Tag.
                    sqlstr = sqlstr & "0,0,'','" & GetSqlString(Trim(ListView1.Items.Item(lngLPCount).SubItems(1).Tag)) & "')"
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ' Tagging the row with the newest ListNo marks it as stored, so a later
                        ' save skips it, and a later edit or delete targets that ListNo.
                        ListView1.Items.Item(lngLPCount).Tag = GetBillItemMaxListNo()
                    Else
                        MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                        Exit Function
                    End If
                End If
            Next
        End If
        SaveBillItemList = True
        Exit Function
Err_Handle:  '出错处理
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Returns the highest ListNo stored for this bill as text, or "" when there are no lines or an
    ''' error occurs. SaveBillItemList relies on the row just inserted having the largest ListNo.
    ''' </summary>
    Private Function GetBillItemMaxListNo() As String
        On Error GoTo Err_Handle
        GetBillItemMaxListNo = ""
        sqlstr = "Select Max(ListNo) As ListNo From TR_Stock_Bill_Item WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                        GetBillItemMaxListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
Err_Handle:  '出错处理
        Err.Clear()
    End Function
    ''' <summary>
    ''' Deletes the selected line. An unsaved row (Tag "0" or "") is only removed from the grid. A
    ''' stored row is deleted from the database by ListNo at once, without waiting for a save, and
    ''' this is refused on an approved bill.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_Handle
        If ListView1.SelectedItems.Count > 0 Then
            If ListView1.SelectedItems(0).Tag = "0" Or ListView1.SelectedItems(0).Tag = "" Then
                If MsgBox("确实要删除已选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ListView1.SelectedItems(0).Remove()
                    Call RefreshSumTotle()
                    If m_blnFristRef = False Then
                        m_blnModifyFlg = True
                    End If
                End If
            Else
                If m_blnHaveCheckFlag = True Then
                    MsgBox("对不起,该单据已审核不能删除！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If

                If MsgBox("您选择的项目已保存,是否确实要删除！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' Example: a row tagged "128" produces "Delete From TR_Stock_Bill_Item WHERE
                    ' ListNo=128".
                    sqlstr = "Delete From TR_Stock_Bill_Item WHERE ListNo=" & Trim(Val(Trim(ListView1.SelectedItems(0).Tag)).ToString)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ListView1.SelectedItems(0).Remove()
                        Call RefreshSumTotle()
                        ' After a stored line is removed, approval is disabled until the next
                        ' save.
                        Button7.Enabled = False
                        If m_blnFristRef = False Then
                            m_blnModifyFlg = True
                        End If
                    End If
                End If
            End If
            ListView1.Focus()
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Edits the selected line's price and quantity in frmStockItemSelEdit, which is refused once
    ''' the bill is approved. Unsaved rows change only in the grid. Stored rows are updated in the
    ''' database first, and the grid changes only if that update succeeds.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_Handle
        Dim fltPrice, fltCount As Double
        If ListView1.SelectedItems.Count > 0 Then
            If m_blnHaveCheckFlag = True Then
                MsgBox("对不起,该单据已审核不能修改！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            Dim newSelEdit As New frmStockItemSelEdit
            newSelEdit.m_strItemNo = Trim(ListView1.SelectedItems(0).Text)
            newSelEdit.m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            newSelEdit.m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
            ' The editor receives the full-precision price from the Tag, not the rounded display
            ' text.
            newSelEdit.m_strItemPrice = Trim(ListView1.SelectedItems(0).SubItems(3).Tag)
            ' CDbl raises on a blank quantity cell; the error handler then skips the edit.
            newSelEdit.m_fltItemCount = CDbl(Trim(ListView1.SelectedItems(0).SubItems(4).Text))
            newSelEdit.m_strItemSpec = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
            newSelEdit.m_blnItemFlag = True
            newSelEdit.m_blnModifyFlag = True
            newSelEdit.m_strStockName = Trim(ComboBox2.Text)
            newSelEdit.m_intBillTypeID = 0
            newSelEdit.m_blnNewItemFlag = False
            newSelEdit.ShowDialog()

            If ListView1.SelectedItems(0).Tag = "0" Or ListView1.SelectedItems(0).Tag = "" Then
                If newSelEdit.m_blnUpdateFlag = True Then
                    fltPrice = Val(newSelEdit.m_strItemPrice)
                    fltCount = Val(newSelEdit.m_fltItemCount)
                    ListView1.SelectedItems(0).SubItems(3).Text = fltPrice.ToString("F2")
                    ListView1.SelectedItems(0).SubItems(3).Tag = fltPrice.ToString
                    ListView1.SelectedItems(0).SubItems(4).Text = fltCount.ToString("F2")
                    ' The value is the price times the quantity, rounded to two places. For
                    ' example, price 3.456 and quantity 2 give 6.912, which becomes "6.91".
                    ListView1.SelectedItems(0).SubItems(5).Text = System.Math.Round(fltPrice * fltCount, 2).ToString
                    Call RefreshSumTotle()

                    Button7.Enabled = False
                    If m_blnFristRef = False Then
                        m_blnModifyFlg = True
                    End If
                End If
            Else
                If newSelEdit.m_blnUpdateFlag = True Then
                    fltPrice = Val(newSelEdit.m_strItemPrice)
                    fltCount = Val(newSelEdit.m_fltItemCount)
                    sqlstr = "Update TR_Stock_Bill_Item Set Item_Price=" & Trim(fltPrice.ToString) & ",Item_CountIn=" & Trim(fltCount.ToString)
                    sqlstr = sqlstr & ",Item_ValueIn=" & Trim(System.Math.Round(fltPrice * fltCount, 2).ToString)
                    sqlstr = sqlstr & " WHERE ListNo=" & Trim(Val(Trim(ListView1.SelectedItems(0).Tag)).ToString)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ListView1.SelectedItems(0).SubItems(3).Text = fltPrice.ToString("F2")
                        ListView1.SelectedItems(0).SubItems(3).Tag = fltPrice.ToString
                        ' Stored rows show the quantity without the two-decimal format that
                        ' unsaved rows get.
                        ListView1.SelectedItems(0).SubItems(4).Text = fltCount.ToString
                        ListView1.SelectedItems(0).SubItems(5).Text = System.Math.Round(fltPrice * fltCount, 2).ToString
                        Call RefreshSumTotle()
                    End If
                    ' Approval is disabled and the bill is marked modified here even when the
                    ' database update did not succeed.
                    Button7.Enabled = False
                    If m_blnFristRef = False Then
                        m_blnModifyFlg = True
                    End If
                End If
            End If
            ListView1.Focus()
            newSelEdit.Dispose()
            newSelEdit = Nothing
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the same line editor as Button2 and F3.
        Call Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Approves the bill. It writes CheckFlag = 1, the server time and the current user, and
    ''' rewrites ItemCount and ItemValue from the on-screen totals. On success it locks the editing
    ''' buttons and offers Button13 to users with the out-bill permission.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo Err_Handle
        Dim lngCatCount As Double  '总的货品品种数
        Dim sngValue As Double  '金额
        lngCatCount = Val(TextBox4.Text) '货品数量
        sngValue = Val(TextBox5.Text) '总价
        If MsgBox("确实要将该单据审核通过吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Dim strCurDateTime As String
            ' The label shows server time to the minute. This is fetched separately from the
            ' GETDATE() stored in CheckTime, so the two can differ slightly.
            strCurDateTime = GetServerDate().ToString("yyyy-MM-dd HH:mm")
            sqlstr = "Update TR_Stock_Bill Set CheckFlag=1,CheckTime=GetDate(),CheckMan='" & GetSqlString(Trim(main_ParamList.m_strUserName)) & "'"
            sqlstr = sqlstr & ",ItemCount=" & Trim(lngCatCount.ToString)
            sqlstr = sqlstr & ",ItemValue=" & Trim(sngValue.ToString)
            sqlstr = sqlstr & " WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
            If RunCommSql(sqlstr, True, False, False) = True Then
                m_blnHaveCheckFlag = True
                LabelCD.Text = "审核:" & Trim(main_ParamList.m_strUserName) & " * " & strCurDateTime
                LabelCD.Visible = True
                ' Mirrors what RefreshBillMain does for an approved bill, so the form behaves as
                ' if it had just been reloaded.
                m_blnReadOnly = True
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
                Button5.Enabled = False
                Button7.Enabled = False
                If m_blnCanNewStockOut = True Then
                    Button13.Visible = True
                    Button13.Enabled = True
                End If
                m_blnUpdateFlag = True
                Call WriteUsedInform("入库单审核:单号:" & Trim(m_strNewBillNo) & ",仓库:" & Trim(ComboBox2.Text))
            End If
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the supplier picker and writes the chosen supplier into ComboBox1 as "code|name". An
    ''' empty selection clears the box. The picker is given TextBox2's text as its initial selected
    ''' code.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error GoTo Err_Handle '选择供应商单位
        Dim newCompSel As New frmStockCompanySel
        newCompSel.m_blnCanSelClear = False
        newCompSel.m_strSelCompNo = Trim(TextBox2.Text)
        newCompSel.ShowDialog()
        If newCompSel.m_blnUpdateFlag = True Then
            If newCompSel.m_strSelCompNo = "" Then
                ComboBox1.Text = ""
            Else
                ' SetCompDistText returns False only if setting Text raised an error. The second
                ' call then adds the entry to the list first and sets it again.
                If SetCompDistText(newCompSel.m_strSelCompNo & "|" & newCompSel.m_strSelCompName) = False Then
                    SetCompDistText(newCompSel.m_strSelCompNo & "|" & newCompSel.m_strSelCompName, True)
                End If
            End If
            If ComboBox2.Enabled = True Then
                ComboBox2.Focus()
            End If
        End If
        newCompSel.Dispose()
        newCompSel = Nothing
        Exit Sub
Err_Handle:  '出错处理
        newCompSel.Dispose()
        newCompSel = Nothing
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sets ComboBox1's text, optionally adding the entry to the list first. It returns True on
    ''' success and False if either step raised an error.
    ''' </summary>
    Private Function SetCompDistText(ByVal p_strTemp As String, Optional ByVal p_blnNew As Boolean = False) As Boolean
        On Error GoTo Err_Handle '选择项目类型名称
        SetCompDistText = False
        If p_blnNew = True Then
            ComboBox1.Items.Add(p_strTemp)
        End If
        ComboBox1.Text = p_strTemp
        SetCompDistText = True
        Exit Function
Err_Handle:  '出错处理
        Err.Clear()
    End Function
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Enter moves focus along a fixed chain: ComboBox1 to TextBox1 to ListView1, and TextBox2
        ' to DateTimePicker1 to ComboBox2 to ComboBox3 to ComboBox1. Each step happens only when
        ' the target control is enabled.
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Enabled = True Then
                TextBox1.Focus()
            End If
        End If
    End Sub

    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBox3.Enabled = True Then
                ComboBox3.Focus()
            End If
        End If
    End Sub
    Private Sub ComboBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBox1.Enabled = True Then
                ComboBox1.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo Err_Handle
        If e.KeyCode = Keys.Enter Then
            ListView1.Focus()
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When GetOrderNoTempHaveDB reports that the typed original number is already on file,
            ' the form offers to jump to that bill instead of moving focus on.
            If GetOrderNoTempHaveDB(Trim(TextBox2.Text), 1, True) = True Then
                '已入库单有
                Call ShowNextBill(Trim(TextBox2.Text))
            Else
                If DateTimePicker1.Enabled = True Then
                    DateTimePicker1.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub DateTimePicker1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If ComboBox2.Enabled = True Then
                ComboBox2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts another new bill on this form. It first offers to save pending changes, then resets
    ''' all state and fields. Warehouse and buyer are kept, while the supplier, lines and totals are
    ''' cleared.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error GoTo Err_Handle
        Dim newCountTemp As Double
        Dim strOldTempNo As String
        If m_blnModifyFlg = True Then
            If MsgBox("单据有更改,是否保存？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示——保存") = MsgBoxResult.Yes Then
                If Button5.Enabled = True Then
                    ' The reset goes ahead even when the save is declined or fails, so those
                    ' changes are discarded.
                    Call Button5_Click(sender, e)
                End If
            End If
        End If
        Call ShowTostMessage(Me, "正在创建新入库单据信息,请稍后....", 1000, True)
        strOldTempNo = Trim(TextBox2.Text)
        ' A numeric original number is advanced by one. For example, "1005" becomes "1006", while
        ' "0012" becomes "13" because Val drops the zeros. Non-numeric text such as "A12" is kept
        ' unchanged.
        If IsNumeric(strOldTempNo) = True Then  '单号递增
            newCountTemp = Val(strOldTempNo) + 1
            strOldTempNo = newCountTemp.ToString
        End If
        m_blnNewFlag = True
        ' Blocks the change handlers while the fields are reset, and is cleared again at the end.
        m_blnFristRef = True
        m_strBillNo = ""
        m_strNewBillNo = ""
        m_datServerDateTime = GetServerDate() '获得服务器当前时间
        m_blnHaveCheckFlag = False
        m_blnReadOnly = False
        LabelCD.Visible = False
        Label14.Text = "制单: " & Trim(main_ParamList.m_strUserName) '开单人
        TextBox1.Text = "" '备注
        TextBox2.Text = strOldTempNo '单号
        TextBox4.Text = ""
        TextBox5.Text = ""
        ComboBox1.Text = ""
        DateTimePicker1.Value = m_datServerDateTime
        m_strNewBillNo = ""
        Label12.Text = m_strNewBillNo
        ListView1.Items.Clear()
        TextBox2.SelectAll()
        TextBox2.Focus()
        ' RefreshButtonEnabled leaves the edit buttons untouched for a new bill, so they are
        ' enabled explicitly after it.
        Call RefreshButtonEnabled()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button5.Enabled = True
        Button12.Enabled = False
        m_blnModifyFlg = False
        m_blnFristRef = False
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' This handler and the four after it mark the bill modified on user edits, but not while
        ' code is filling the controls. Date picker changes are not tracked by any of them.
        If m_blnFristRef = False Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If m_blnFristRef = False Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If m_blnFristRef = False Then
            m_blnModifyFlg = True
        End If
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If m_blnFristRef = False Then
            m_blnModifyFlg = True
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If m_blnFristRef = False Then
            m_blnModifyFlg = True
        End If
    End Sub
    ''' <summary>
    ''' Returns True when another header row already uses this original number, so the save must be
    ''' refused. It always returns False when bills may omit the original number. An empty
    ''' p_strBillNo searches every bill, while a given number excludes that bill itself.
    ''' </summary>
    Private Function GetBillTempNoHaveOrNot(ByVal p_strBillNo As String, ByVal p_strBillTempNo As String, ByVal p_blnKey As Boolean) As Boolean
        On Error GoTo Err_Handle ' 本单据是否有重复报单号，'成功返回true'失败返回Fasle
        GetBillTempNoHaveOrNot = False
        If main_ParamList.m_blnStockBillCanNoOrderNo = True Then
            Exit Function
        End If
        If p_strBillNo = "" Then
            sqlstr = "Select OrderNo From TR_Stock_Bill WHERE OrderNo='" & GetSqlString(Trim(p_strBillTempNo)) & "'"
        Else
            sqlstr = "Select OrderNo From TR_Stock_Bill WHERE OrderNo='" & GetSqlString(Trim(p_strBillTempNo)) & "' And Bill_No<>'" & GetSqlString(Trim(p_strBillNo)) & "' "
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("OrderNo")) = False Then
                        GetBillTempNoHaveOrNot = True
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
Err_Handle:  '出错处理
        Err.Clear()
    End Function

    Private Function GetSqlString(ByVal p_strValue As String) As String '单引号转义
        ' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
        ' a'b becomes a''b.
        GetSqlString = Replace(p_strValue, "'", "''")
    End Function

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Enter on a grid row opens the line editor.
        If e.KeyCode = Keys.Enter Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Reverts the bill to unapproved by setting only CheckFlag to 0; CheckMan and CheckTime are
    ''' left as stored. The form then closes, so the caller must reopen the bill to edit it.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error GoTo Err_Handle '撤消审核
        If MsgBox("确实要将该单据 更改为 未审核 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Update TR_Stock_Bill Set CheckFlag=0 WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
            If RunCommSql(sqlstr, True, False, False) = True Then
                m_blnHaveCheckFlag = False
                LabelCD.Visible = False
                Button13.Visible = True
                Button13.Enabled = False
                m_blnUpdateFlag = True
                Call WriteUsedInform("入库单审核撤销:单号:" & Trim(m_strNewBillNo) & ",仓库:" & Trim(ComboBox2.Text))
                Me.Close()
            End If
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error GoTo Err_Handle
        ' An empty default means the number dialog opens with no preset number.
        Call ShowNextBill("")
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Asks for another bill number in frmStockInputBillNo and reloads this form with that bill,
    ''' following Load's sequence without rebuilding the drop-downs. Unsaved changes on the current
    ''' bill are dropped without a prompt. A cancelled dialog or an empty number leaves the form as
    ''' it was.
    ''' </summary>
    Private Sub ShowNextBill(ByVal p_strDefNextBillNo As String) '显示同仓库的下一张单据
        On Error GoTo Err_Handle
        Dim strSelBillNo As String
        Dim blnReadFlag As Boolean
        Dim newSelfrmForm As New frmStockInputBillNo
        newSelfrmForm.m_strSelBillNo = p_strDefNextBillNo
        newSelfrmForm.m_intBillTypeID = 1
        newSelfrmForm.ShowDialog()
        If newSelfrmForm.m_blnUpdateFlag = True Then
            strSelBillNo = newSelfrmForm.m_strSelBillNo
            blnReadFlag = newSelfrmForm.m_blnReadOnlyFlag
        Else
            strSelBillNo = ""
            blnReadFlag = False
        End If
        newSelfrmForm.Dispose()
        newSelfrmForm = Nothing
        If strSelBillNo = "" Then
            Exit Sub
        End If
        m_strBillNo = strSelBillNo
        m_blnNewFlag = False
        m_blnReadOnly = blnReadFlag
        ' LabelCD is reset because RefreshBillMain only ever shows it, for approved bills.
        LabelCD.Visible = False
        LabelCD.Text = ""
        m_blnFristRef = True
        ' A loaded bill is never new, so Button10 is hidden after the switch.
        m_blnIsNewModle = m_blnNewFlag

        Call InitControl()
        Call RefreshBillMain()
        Call RefreshBillItemList()
        m_blnFristRef = False
        If m_blnIsNewModle = True Then
            Button10.Visible = True
        Else
            Button10.Visible = False
        End If
        Call RefreshButtonEnabled()
        m_blnModifyFlg = False
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_Handle
        Dim newSelfrmForm As New frmStockOrderInPrint
        ' The print form receives only the bill number.
        newSelfrmForm.m_strSBillNo = Trim(m_strBillNo)
        newSelfrmForm.ShowDialog()
        newSelfrmForm.Dispose()
        newSelfrmForm = Nothing
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates an out-bill from this approved in-bill. It asks for the target department and
    ''' receiver, and refuses if a bill whose OrderNo equals this bill's number already exists. It
    ''' then runs TR_StockOrderInToOut, finds the generated bill by that same OrderNo link and opens
    ''' it for editing.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error GoTo Err_Handle
        If Button13.Enabled = False Then
            Exit Sub
        End If
        ' The button is disabled at once to stop repeat clicks. It stays disabled after a
        ' cancelled picker or a successful run, and is re-enabled only when a duplicate is found.
        Button13.Enabled = False
        Dim newfrmForm As frmStockSelStockName
        Dim strSelStock As String = ""
        Dim strSelStockDepartName As String = ""
        Dim strSelStockRecvName As String = ""
        Dim blnSelDept As Boolean = False
        newfrmForm = New frmStockSelStockName
        newfrmForm.m_strDefStockName = Trim(ComboBox2.Text)
        newfrmForm.m_strSelStockName = ""
        newfrmForm.ShowDialog()
        If newfrmForm.m_blnUpdateFlag = True Then
            strSelStock = Trim(newfrmForm.m_strSelStockName)
            strSelStockDepartName = Trim(newfrmForm.m_strSelDepartName)
            strSelStockRecvName = Trim(newfrmForm.m_strSelRecvName)
            blnSelDept = True
        End If
        newfrmForm.Dispose()
        newfrmForm = Nothing
        If blnSelDept = False Then
            Exit Sub
        End If
        Dim strOutBillNo As String = ""
        sqlstr = "SELECT Bill_No FROM TR_Stock_Bill WHERE OrderNo='" & GetSqlString(m_strBillNo) & "'"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                        strOutBillNo = CStr(mds.Tables(0).Rows(0).Item("Bill_No"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' A found bill number longer than five characters counts as an existing out-bill. No row
        ' gives "", which lets creation proceed.
        If strOutBillNo.Length > 5 Then
            Call MsgBox("已经有对应的出库单，单号：" & strOutBillNo & "，不能重复创建，请检查！", MsgBoxStyle.Exclamation, "提示")
            Button13.Enabled = True
            Exit Sub
        End If
        'TR_StockOrderInToOut
        sqlstr = "EXECUTE TR_StockOrderInToOut '" & GetSqlString(m_strBillNo) & "','" & GetSqlString(Trim(main_ParamList.m_strUserName)) & "','" & GetSqlString(strSelStockDepartName) & "','" & GetSqlString(strSelStockRecvName) & "'"
        If RunCommSql(sqlstr, True, False, False) = True Then
            strOutBillNo = ""
            sqlstr = "SELECT Bill_No FROM TR_Stock_Bill WHERE OrderNo='" & GetSqlString(m_strBillNo) & "'"
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("Bill_No")) = False Then
                            strOutBillNo = CStr(mds.Tables(0).Rows(0).Item("Bill_No"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            Dim newBillForm As frmStockBillEditOut
            ' If the new bill cannot be found, no form opens, but the log entry is still written.
            If strOutBillNo.Length > 5 Then
                newBillForm = New frmStockBillEditOut
                newBillForm.m_blnNewFlag = False
                newBillForm.m_strBillNo = strOutBillNo
                newBillForm.m_blnReadOnly = False
                newBillForm.m_intNewBillType = 3
                newBillForm.ShowDialog()
                If newBillForm.m_blnUpdateFlag = True Then
                    m_blnUpdateFlag = True
                End If
                newBillForm.Dispose()
                newBillForm = Nothing
            End If
            Call WriteUsedInform("由入库单" & m_strBillNo & "生成出库单" & strOutBillNo)
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim fltValue As Double
        On Error GoTo Err_Handle
        ' Disabled first so the import runs only once per start.
        Timer1.Enabled = False
        ' The import happens only for a new bill whose CGS number is longer than ten characters.
        If Not (m_blnNewFlag) Then
            Exit Sub
        End If
        If m_strCGSBillNo.Length <= 10 Then
            Exit Sub
        End If

        ' Writing these fields after load marks the bill as modified, so closing without saving
        ' prompts.
        TextBox1.Text = "配送单:" & m_strCGSBillNo & "转入库单"
        TextBox2.Text = Trim(m_strCGSBillNo)

        ' Joins the CGS lines to TR_Item_List through CGS_ItemNo and to TR_Item_Type for the
        ' current chain. Lines with no matching item are therefore left out. The value is the
        ' price times the sent quantity, rounded to four places in SQL.
        sqlstr = "SELECT b.Item_No,b.Item_Name,b.Item_Unite,a.Item_Price,a.Send_Count,Round(a.Item_Price * a.Send_Count,4)AS ItemValue,c.Item_Type,b.Item_Spell,b.Item_Spec"
        sqlstr = sqlstr & " FROM CGS_Bill_Item a,TR_Item_List b,TR_Item_Type c Where b.TypeListNo=c.ListNo And c.Chain_No='" & GetSqlString(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And a.Bill_No='" & GetSqlString(Trim(m_strCGSBillNo)) & "' And a.Item_No=b.CGS_ItemNo Order By b.Item_No ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim lngLPCount As Integer
                    Dim lngLPCount2 As Integer
                    Dim itmX As ListViewItem
                    lngLPCount = mds.Tables(0).Rows.Count
                    For lngLPCount2 = 0 To lngLPCount - 1
                        itmX = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_No")) = False Then
                            itmX.Text = Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_No")))
                        Else
                            itmX.Text = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Name")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_Name"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Unite")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_Unite"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Price")) = False Then
                            fltValue = CDbl(mds.Tables(0).Rows(lngLPCount2).Item("Item_Price"))
                            ' The price is shown unformatted, unlike the two-decimal display
                            ' elsewhere. A null price shows " " but still leaves "0" in the Tag.
                            itmX.SubItems.Add(Trim(fltValue.ToString))
                        Else
                            fltValue = 0
                            itmX.SubItems.Add(" ")
                        End If
                        itmX.SubItems(3).Tag = Trim(fltValue.ToString)
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Send_Count")) = False Then
                            fltValue = CDbl(mds.Tables(0).Rows(lngLPCount2).Item("Send_Count"))
                            itmX.SubItems.Add(Trim(fltValue.ToString))
                        Else
                            ' A null quantity or value shows " ", which Val in RefreshSumTotle and
                            ' SaveBillItemList reads as 0.
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue")) = False Then
                            fltValue = CDbl(mds.Tables(0).Rows(lngLPCount2).Item("ItemValue"))
                            itmX.SubItems.Add(Trim(fltValue.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Type")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_Type"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Spell")) = False Then
                            itmX.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_Spell"))))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngLPCount2).Item("Item_Spec")) = False Then
                            itmX.SubItems(1).Tag = Trim(CStr(mds.Tables(0).Rows(lngLPCount2).Item("Item_Spec")))
                        Else
                            itmX.SubItems(1).Tag = ""
                        End If
                        ' Imported rows are tagged "0", so the first save inserts them as new
                        ' lines.
                        itmX.Tag = "0"
                        ListView1.Items.Add(itmX)
                    Next
                    Call RefreshSumTotle()
                    ' Approval stays off until the imported lines are saved.
                    Button7.Enabled = False
                    ListView1.Focus()
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Err_Handle:  '出错处理
        Err.Clear()
    End Sub
End Class
