' Edit form for one row of CGS_Item_List: it adds a new item or changes an existing one. Load
' fills the drop-down lists, loads the row when editing, and locks fields for built-in items.
' Button1, or F1, runs SaveItem, which checks for duplicates and builds an INSERT or UPDATE
' statement. All database methods share sqlstr and mds, so each query overwrites the last result
' set. The flag m_blnFristRef stops the name box from rebuilding the spelling box while the code
' itself fills the fields.
Imports DevComponents.DotNetBar
Public Class frmCGSItemEdit
    ''' <summary>
    ''' Set to False at the end of Load and to True after any save that succeeds, so it is True only
    ''' if at least one row was written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' True means add mode (INSERT). False means edit mode, where m_strListNo must name an existing
    ''' row before Load runs.
    ''' </summary>
    Public m_blnNewFlag As Boolean

    Public m_strListNo As String                 '项目主键
    Public m_strTypeListNo As String             '所属类型主键

    Private m_strOldItemNo As String             '原项目编号
    Private m_strOldItemName As String           '原项目名称
    Private m_strOldItemUnite As String          '原项目计量单位
    Private m_blnIsSystemFlag As Boolean         '是否系统内置项目

    ''' <summary>
    ''' While True, TextBoxX2_TextChanged does nothing. This keeps program-filled text, such as a
    ''' loaded ItemSpell, from being replaced by a generated spelling.
    ''' </summary>
    Private m_blnFristRef As Boolean

    ''' <summary>
    ''' Saves the item. If CheckBox4 is ticked, the form clears itself for the next item and stays
    ''' open; otherwise it closes. m_blnFristRef is held True around the reset so that clearing
    ''' TextBoxX2 does not start the spelling update.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Renamed
        If SaveItem() = True Then
            If CheckBox4.Checked = True Then
                m_blnUpdateFlag = True
                m_blnFristRef = True
                TextBoxX2.Text = ""
                TextBoxX3.Text = ""
                TextBoxX4.Text = ""
                TextBoxX5.Text = ""
                TextBoxX6.Text = ""
                TextBoxX7.Text = ""
                TextBoxX8.Text = ""
                TextBoxX9.Text = ""
                TextBoxX10.Text = ""
                TextBoxX11.Text = ""
                TextBoxX12.Text = ""

                If main_ParamList.m_blnItemAddAutoItemNo = True Then   '是否自动产生项目编号
                    GetNewMaxItemNo()
                Else
                    ' With manual numbering the next number is the old one plus one, so "25"
                    ' becomes "26". The number is parsed through StringToLong, not CLng.
                    TextBoxX1.Text = Trim$((main_ParamList.StringToLong(TextBoxX1.Text) + 1).ToString)
                End If

                ' Puts the caret after the new number so more typing adds to it.
                TextBoxX1.SelectionStart = Len(TextBoxX1.Text)
                If TextBoxX2.Enabled = True Then
                    TextBoxX2.Focus()
                ElseIf TextBoxX1.Enabled = True Then
                    TextBoxX1.Focus()
                End If
                ' From here on, typing in the name box updates the spelling box again.
                m_blnFristRef = False
            Else
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If

        Exit Sub
err_Renamed:
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 saves, but only while Button1 is enabled, so keyboard saves follow the same rule as the
    ''' button. Escape takes the same path as Button2 and closes without saving.
    ''' </summary>
    Private Sub frmCGSItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F1 Then            '#保存
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Escape Then    '#放弃
            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Sets every field to empty or its default first, so nothing is left over from an earlier use
    ''' of the form. Then the mode flags decide which controls stay editable.
    ''' </summary>
    Private Sub frmCGSItemEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        m_blnFristRef = True

        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX7.Text = ""
        TextBoxX8.Text = ""
        TextBoxX9.Text = ""
        TextBoxX10.Text = ""
        TextBoxX11.Text = ""
        TextBoxX12.Text = ""

        CheckBox1.Checked = True        '使用有效
        CheckBox2.Checked = False       '微信商城
        m_strOldItemNo = ""
        m_strOldItemName = ""
        m_strOldItemUnite = ""
        m_blnIsSystemFlag = False

        ' The lists must be filled before InitItemInfor runs. InitItemInfor adds the item's own
        ' unit to ComboBoxEx2 and selects it, and IntBasciInform clears that list, so running it
        ' later would wipe the loaded value.
        Call IntBasciInform()           '初始化下拉项目
        If m_blnNewFlag = False Then    '修改
            CheckBox4.Enabled = False
            CheckBox4.Checked = False
            Call InitItemInfor()
            ' m_blnIsSystemFlag is reset to False above and is not set anywhere in this class. As
            ' written, this block only runs if something else changes the flag between those two
            ' points.
            If m_blnIsSystemFlag = True Then
                TextBoxX1.Enabled = False       '项目编号
                TextBoxX2.Enabled = False
                TextBoxX3.Enabled = False
                TextBoxX4.Enabled = False
                TextBoxX5.Enabled = False
                ComboBoxEx1.Enabled = False     '所属类型
                ComboBoxEx2.Enabled = False     '计量单位
                CheckBox1.Enabled = False       '使用有效
                CheckBox2.Enabled = False       '微信商城
            End If
        Else                            '新增
            CheckBox4.Enabled = True
            CheckBox4.Checked = True
        End If

        ' Automatic numbering overrides both modes: the number box is locked and CheckBox4 is
        ' forced on for new items. In add mode GetNewMaxItemNo fills the number right away.
        If main_ParamList.m_blnItemAddAutoItemNo = True Then   '是否自动产生项目编号
            TextBoxX1.Enabled = False
            If m_blnNewFlag = True Then
                CheckBox4.Enabled = False
                CheckBox4.Checked = True
                Call GetNewMaxItemNo()
            End If
        Else
            TextBoxX1.Enabled = True
            If m_blnNewFlag = True Then
                CheckBox4.Enabled = True
            Else
                CheckBox4.Enabled = False
            End If
        End If
        m_blnFristRef = False
        ' Focus is not set directly during Load. Timer1 sets it on its first tick, once the form
        ' is on screen.
        Timer1.Enabled = True
        m_blnUpdateFlag = False

    End Sub

    ''' <summary>
    ''' Proposes the next item number: the largest ItemNo plus one. If the query returns nothing,
    ''' returns null, or StringToLong gives 0, the base is 1000, so the first item gets 1001. A
    ''' maximum of "1057" gives "1058". Because this is MAX over the ItemNo column, the database's
    ''' ordering of that column decides which value is largest. Errors are cleared without a
    ''' message, so the box may stay unchanged.
    ''' </summary>
    Private Sub GetNewMaxItemNo()
        On Error GoTo err_Renamed

        Dim lngMaxItemNo As Long
        Dim strMaxItemNo As String

        strMaxItemNo = "0"

        sqlstr = "SELECT Max(ItemNo)As MaxItemNo FROM CGS_Item_List"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxItemNo")) Then
                        strMaxItemNo = CStr(mds.Tables(0).Rows(0).Item("MaxItemNo"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        lngMaxItemNo = main_ParamList.StringToLong(strMaxItemNo)
        ' The value 0 covers both the starting "0" and an empty table, so numbering never starts
        ' below 1001.
        If lngMaxItemNo = 0 Then lngMaxItemNo = 1000
        lngMaxItemNo = lngMaxItemNo + 1

        TextBoxX1.Text = Trim$(lngMaxItemNo.ToString)

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Fills ComboBoxEx2 (units) and ComboBoxEx3 (mall types) with a single query. Each row is
    ''' routed to a list by its Item_Type column.
    ''' </summary>
    Private Sub IntBasciInform()
        On Error GoTo err_Renamed

        '初始化下拉菜单记录
        ComboBoxEx2.Items.Clear()
        ' Each list starts with a blank entry, so "no value" can be picked.
        ComboBoxEx2.Items.Add("")
        ComboBoxEx3.Items.Clear()
        ComboBoxEx3.Items.Add("")

        ' Units are limited to the current chain number or an empty Chain_No. The mall-type rows
        ' have no chain filter. UNION also removes duplicate (type, name) pairs, and the whole
        ' result is sorted by name.
        sqlstr = "SELECT Item_Type,Item_Name From TR_Basic_Item WHERE Item_Type='项目单位' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT Item_Type,Item_Name From TR_Basic_Item WHERE Item_Type='微信商城类型'"
        sqlstr = sqlstr & " Order By Item_Name ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i, j As Long
                Dim strType As String
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    j = j - 1
                    For i = 0 To j
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            strType = Trim$(CStr(mds.Tables(0).Rows(i).Item("Item_Type")))
                        Else
                            strType = ""
                        End If
                        ' Any row that is not a mall type goes to the unit list, including a row
                        ' whose Item_Type is null.
                        If strType = "微信商城类型" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                ComboBoxEx3.Items.Add(Trim$(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                            End If
                        Else
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                ComboBoxEx2.Items.Add(Trim$(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Clears the visible text after filling, so nothing appears chosen until InitItemInfor or
        ' the user picks a value.
        ComboBoxEx2.Text = ""
        ComboBoxEx3.Text = ""

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    '初始化项目信息
    Private Sub InitItemInfor()
        On Error GoTo err_Renamed

        Dim strTypeNo As String

        ' Reads one item joined to its type through TypeListNo, so the type name comes back in the
        ' same row. m_strListNo is pasted in unquoted, so it must be a numeric key. If no row
        ' matches, every field keeps its blank from Load.
        sqlstr = "SELECT a.*,b.Item_Type FROM CGS_Item_List a,CGS_Item_Type b WHERE a.TypeListNo=b.ListNo And a.ListNo=" & Trim$(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemNo")) Then
                        TextBoxX1.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("ItemNo")))  '编号
                    Else
                        TextBoxX1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemName")) Then
                        TextBoxX2.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("ItemName")))  '名称
                    Else
                        TextBoxX2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpell")) Then
                        TextBoxX3.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("ItemSpell")))  '拼音
                    Else
                        TextBoxX3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemSpec")) Then
                        TextBoxX4.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("ItemSpec")))  '规格型号
                    Else
                        TextBoxX4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("BarCode")) Then
                        TextBoxX5.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("BarCode")))  '条码
                    Else
                        TextBoxX5.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemPrice")) Then
                        TextBoxX6.Text = Trim$(mds.Tables(0).Rows(0).Item("ItemPrice").ToString)  '价格
                    Else
                        TextBoxX6.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBoxX8.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("Remarks")))  '备注
                    Else
                        TextBoxX8.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TypeListNo")) Then
                        strTypeNo = Trim$(CStr(mds.Tables(0).Rows(0).Item("TypeListNo")))
                    Else
                        strTypeNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then
                        ' The type is shown as "key|name", for example "3|A". With no type name it
                        ' is just the key. This text is added as the only entry of ComboBoxEx1,
                        ' which Load leaves empty.
                        strTypeNo = strTypeNo & "|" & Trim$(CStr(mds.Tables(0).Rows(0).Item("Item_Type")))  '所属类型
                    End If
                    ' The value is added to the list before it is selected, so it shows even if
                    ' the list did not already contain it.
                    ComboBoxEx1.Items.Add(strTypeNo)
                    ComboBoxEx1.Text = strTypeNo
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemUnite")) Then
                        strTypeNo = Trim$(CStr(mds.Tables(0).Rows(0).Item("ItemUnite"))) '单位
                        ComboBoxEx2.Items.Add(strTypeNo)
                        ComboBoxEx2.Text = strTypeNo
                    Else
                        ComboBoxEx2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Enabled")) Then
                        ' Any value above zero counts as checked. 1 checks the box; 0, a negative
                        ' number or null clears it. The same rule applies to wxmall below.
                        If mds.Tables(0).Rows(0).Item("Enabled") > 0 Then
                            CheckBox1.Checked = True  '是否有效
                        Else
                            CheckBox1.Checked = False
                        End If
                    Else
                        CheckBox1.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wxmall")) Then
                        If mds.Tables(0).Rows(0).Item("wxmall") > 0 Then
                            CheckBox2.Checked = True  '是否有微信商城
                        Else
                            CheckBox2.Checked = False
                        End If
                    Else
                        CheckBox2.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wximage")) Then
                        TextBoxX7.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("wximage")))  '商品图片1
                    Else
                        TextBoxX7.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wxitemtype")) Then
                        ' ShowComboText picks the stored mall type in ComboBoxEx3, which must
                        ' already be filled by IntBasciInform.
                        Call ShowComboText(ComboBoxEx3, Trim$(CStr(mds.Tables(0).Rows(0).Item("wxitemtype"))))
                    Else
                        ComboBoxEx3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wxRemarks")) Then
                        TextBoxX9.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("wxRemarks"))) '微信说明
                    Else
                        TextBoxX9.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wximage1")) Then
                        TextBoxX10.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("wximage1")))  '商品图片2
                    Else
                        TextBoxX10.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wximage2")) Then
                        TextBoxX11.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("wximage2")))  '商品图片3
                    Else
                        TextBoxX11.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("wximage3")) Then
                        TextBoxX12.Text = Trim$(CStr(mds.Tables(0).Rows(0).Item("wximage3")))  '商品图片4
                    Else
                        TextBoxX12.Text = ""
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Saves the loaded number, name and unit. SaveItem compares against these to decide
        ' whether the duplicate check is needed, and the change log uses them as the "before"
        ' values.
        m_strOldItemNo = Trim$(TextBoxX1.Text)
        m_strOldItemName = Trim$(TextBoxX2.Text)
        m_strOldItemUnite = Trim$(ComboBoxEx2.Text)

        Exit Sub
err_Renamed:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Sub

    'SQL 文本中的单引号转义
    Private Function SqlQuote(ByVal strValue As String) As String
        ' Doubles each single quote so the value stays inside a SQL string literal, for example
        ' O'Brien becomes O''Brien.
        Return Replace(strValue, "'", "''")
    End Function

    '保存
    Private Function SaveItem() As Boolean
        ' Returns True only when RunCommSql reports success. Any failed check, any duplicate, or
        ' any runtime error shown in the message box leaves the result False.
        On Error GoTo err_Renamed

        Dim dblTemp As Double
        Dim strTempSQL As String
        Dim intWxmall As Integer

        intWxmall = 0
        If CheckBox2.Checked = True Then
            intWxmall = 1
        End If

        ' Set False before the checks, so each early Exit Function returns False.
        SaveItem = False

        If Trim$(TextBoxX1.Text) = "" Then
            MsgBox("请输入项目编号！", vbExclamation + vbOKOnly, "提示")
            If TextBoxX1.Enabled = True Then
                TextBoxX1.Focus()
            End If
            Exit Function
        End If
        If Trim$(TextBoxX2.Text) = "" Then
            MsgBox("请输入项目名称！", vbExclamation + vbOKOnly, "提示")
            If TextBoxX2.Enabled = True Then
                TextBoxX2.Focus()
            End If
            Exit Function
        End If

        ' The price is passed through StringToDouble and written unquoted as a number. Its text
        ' form comes from Double.ToString, which follows the current culture's number format.
        dblTemp = main_ParamList.StringToDouble(TextBoxX6.Text)
        If m_blnNewFlag = True Then
            ' Add mode rejects the item if the number or the name is already used; either match is
            ' enough.
            sqlstr = "Select ListNo From CGS_Item_List Where ItemNo='" & SqlQuote(Trim$(TextBoxX1.Text)) & "' Or ItemName='" & SqlQuote(Trim$(TextBoxX2.Text)) & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目编号为:" & Trim$(TextBoxX1.Text) & "或项目名称为:" & Trim$(TextBoxX2.Text) & " 的信息！", vbExclamation + vbOKOnly, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If

            sqlstr = " Insert Into CGS_Item_List(TypeListNo,ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,ItemSpec,BarCode,Remarks"
            sqlstr = sqlstr & ",Enabled,wxmall,wxitemtype,wxRemarks) Values(" & Trim$(m_strTypeListNo) & ",'" & SqlQuote(Trim$(TextBoxX1.Text)) & "','" & SqlQuote(Trim$(TextBoxX2.Text)) & "','"
            sqlstr = sqlstr & SqlQuote(Trim$(TextBoxX3.Text)) & "','" & SqlQuote(Trim$(ComboBoxEx2.Text)) & "'," & Trim$(dblTemp.ToString) & ",'" & SqlQuote(Trim$(TextBoxX4.Text)) & "','"
            sqlstr = sqlstr & SqlQuote(Trim$(TextBoxX5.Text)) & "','" & SqlQuote(Trim$(TextBoxX8.Text)) & "'"
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & ",1," & Trim$(intWxmall.ToString) & ",'" & SqlQuote(Trim$(ComboBoxEx3.Text)) & "','" & SqlQuote(Trim$(TextBoxX9.Text)) & "')"
            Else
                sqlstr = sqlstr & ",0," & Trim$(intWxmall.ToString) & ",'" & SqlQuote(Trim$(ComboBoxEx3.Text)) & "','" & SqlQuote(Trim$(TextBoxX9.Text)) & "')"
            End If
            ' The same duplicate test is added in front of the INSERT as an "If Not Exists" guard.
            ' This repeats the check on the server in case a matching row appeared after the check
            ' above.
            strTempSQL = "If Not Exists(Select ListNo From CGS_Item_List WHERE ItemNo='" & SqlQuote(Trim$(TextBoxX1.Text)) & "' Or ItemName='" & SqlQuote(Trim$(TextBoxX2.Text)) & "')"
            sqlstr = strTempSQL & sqlstr
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem = True Then
                WriteUsedInform("添加配送项目:" & Trim$(TextBoxX1.Text) & "|" & Trim$(TextBoxX2.Text))
            End If
        Else
            ' In edit mode the duplicate check runs only if the number or name changed. Changing
            ' only other fields skips the query.
            If m_strOldItemNo <> Trim$(TextBoxX1.Text) Or m_strOldItemName <> Trim$(TextBoxX2.Text) Then
                ' Leaves out the row being edited (ListNo <> m_strListNo), so keeping its own
                ' number or name is not counted as a duplicate.
                sqlstr = "Select ListNo From CGS_Item_List WHERE (ItemNo='" & SqlQuote(Trim$(TextBoxX1.Text)) & "' Or ItemName='" & SqlQuote(Trim$(TextBoxX2.Text)) & "') And ListNo<>" & Trim$(m_strListNo)
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在项目编号为:" & Trim$(TextBoxX1.Text) & "或项目名称为:" & Trim$(TextBoxX2.Text) & " 的信息！", vbExclamation + vbOKOnly, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
            End If

            ' The UPDATE rewrites every editable column from the form, targeted by ListNo, even
            ' when the values are unchanged. The type column is not part of the SET list.
            sqlstr = "Update CGS_Item_List Set ItemNo='" & SqlQuote(Trim$(TextBoxX1.Text)) & "',ItemName='" & SqlQuote(Trim$(TextBoxX2.Text)) & "',ItemSpell='" & SqlQuote(Trim$(TextBoxX3.Text)) & "'"
            sqlstr = sqlstr & ",ItemUnite='" & SqlQuote(Trim$(ComboBoxEx2.Text)) & "',ItemPrice=" & Trim$(dblTemp.ToString) & ",ItemSpec='" & SqlQuote(Trim$(TextBoxX4.Text)) & "'"
            sqlstr = sqlstr & ",BarCode='" & SqlQuote(Trim$(TextBoxX5.Text)) & "',Remarks='" & SqlQuote(Trim$(TextBoxX8.Text)) & "'"
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & ",Enabled=1"
            Else
                sqlstr = sqlstr & ",Enabled=0"
            End If
            sqlstr = sqlstr & ",wxmall=" & Trim$(intWxmall.ToString) & ",wxRemarks='" & SqlQuote(Trim$(TextBoxX9.Text)) & "',wxitemtype='" & SqlQuote(Trim$(ComboBoxEx3.Text)) & "' WHERE ListNo=" & Trim$(m_strListNo)

            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem = True Then
                WriteUsedInform("修改配送项目:" & Trim$(m_strOldItemNo) & "|" & Trim$(m_strOldItemName) & "->" & Trim$(TextBoxX1.Text) & "|" & Trim$(TextBoxX2.Text))
            End If
        End If

        Exit Function
err_Renamed:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Enter moves through the fields in order: number, name, unit, price, spec, barcode, remarks.
    ''' The spelling box also jumps to the unit. Price, spec and barcode move on only if the next
    ''' box is enabled.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ComboBoxEx2.Focus()
        End If
    End Sub

    Private Sub ComboBoxEx2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxEx2.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            TextBoxX6.Focus()
        End If
    End Sub

    Private Sub TextBoxX6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX6.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If TextBoxX4.Enabled = True Then
                TextBoxX4.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ComboBoxEx2.Focus()
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If TextBoxX5.Enabled = True Then
                TextBoxX5.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If TextBoxX8.Enabled = True Then
                TextBoxX8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs once: the timer turns itself off, then focuses the number box, or the name box if the
    ''' number is locked.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If TextBoxX1.Enabled = True Then
            TextBoxX1.Focus()
        ElseIf TextBoxX2.Enabled = True Then
            TextBoxX2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the spelling field from the name through mHZtoSM.HZtoSMEx each time the user
    ''' changes the name. Emptying the name empties the spelling. Errors are cleared and ignored.
    ''' </summary>
    Private Sub TextBoxX2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX2.TextChanged
        On Error GoTo err_Renamed
        If m_blnFristRef = True Then Exit Sub

        If Len(Trim$(TextBoxX2.Text)) < 1 Then
            TextBoxX3.Text = ""
            Exit Sub
        End If

        Dim strText As String

        strText = Trim$(TextBoxX2.Text)
        TextBoxX3.Text = mHZtoSM.HZtoSMEx(strText)

        Exit Sub
err_Renamed:
        Err.Clear()

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_Renamed

        Dim strUrl As String

        ' The page address is the configured base URL with a fixed path added. Process.Start opens
        ' it in the default handler, and on failure the message box shows the address for manual
        ' use.
        strUrl = Trim$(main_ParamList.m_strWeiXinPayUrl) & "wxmall/itemimg.php"
        System.Diagnostics.Process.Start(strUrl)

        Exit Sub
err_Renamed:
        MsgBox(Err.Description & vbCrLf & "请在浏览器中打开:" & strUrl, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误:请设置默认浏览器")
        Err.Clear()
    End Sub

End Class
