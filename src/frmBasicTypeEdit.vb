''' <summary>
''' Edits one row of the TR_Basic_Item table, either adding a new item or renaming an existing one.
''' The caller fills the public fields before showing the form. Load copies those fields into the
''' text boxes and sets which controls are editable according to the item type. Button1 checks for a
''' duplicate name in the same type and chain, then inserts, or updates by ListNo, and afterwards
''' pushes the rename into older data. The form sets m_blnUpdateFlag to True only when the save
''' succeeded and then closes, so the caller should read that flag after the form closes. The SQL
''' text and the result set live in the shared sqlstr and mds.
''' </summary>
Public Class frmBasicTypeEdit
    '====================================================================
    '说明：通用设值账款基础信息编辑窗体

    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Chooses the insert path in Button1_Click; when False, the row to update is identified by
    ''' m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean

    Public m_strItemType As String
    Public m_strItemName As String
    Public m_strItemText As String
    Public m_strChainNo As String
    ''' <summary>
    ''' Read only on the update path, where it must parse as a whole number.
    ''' </summary>
    Public m_strListNo As String
    Public m_blnReadOnly As Boolean
    ''' <summary>
    ''' Shown in TextBoxX6 and saved from there, so the value the user types replaces this one.
    ''' </summary>
    Public m_intOrderNo As Integer

    ''' <summary>
    ''' Stays True for the whole of Load, so that setting CheckBox1.Checked there does not trigger
    ''' CheckedChanged and overwrite TextBoxX4.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean

    ''' <summary>
    ''' Escape closes without saving; F1 saves only while Button1 is enabled, so a read-only form
    ''' cannot be saved from the keyboard.
    ''' </summary>
    Private Sub frmBasicTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmBasicTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗体图标
        Call SetFormIcon(Me)

        m_blnIsFristRefresh = True

        If m_blnNewFlag Then
            ' New items of these three types are stored with a blank Chain_No, and the duplicate
            ' check also runs against that blank value.
            If Trim(m_strItemType) = "微信商城类型" Or Trim(m_strItemType) = "配送营业班次" Or Trim(m_strItemType) = "配送员" Then
                m_strChainNo = ""
            End If
        End If

        TextBoxX1.Text = Trim(m_strItemType)
        TextBoxX2.Text = Trim(m_strChainNo)
        TextBoxX3.Text = Trim(m_strItemName)
        TextBoxX4.Text = Trim(m_strItemText)

        If m_blnReadOnly Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

        If Trim(m_strItemType) = "付款方式" Then
            CheckBox1.Visible = True
            TextBoxX4.Enabled = False

            ' CheckBox1 reflects TextBoxX4: the text "*" means unchecked, and any other text, even
            ' an empty one, means checked.
            If Trim(TextBoxX4.Text) = "*" Then
                CheckBox1.Checked = False
            Else
                CheckBox1.Checked = True
            End If
        Else
            CheckBox1.Visible = False
            TextBoxX4.Enabled = True
        End If

        ' This compares the untrimmed type, so a type made only of spaces still gets the item
        ' label.
        If m_strItemType = "" Then
            Label4.Text = "类型编号:"
        Else
            Label4.Text = "项目信息:"
        End If

        TextBoxX6.Text = Trim(m_intOrderNo.ToString)

        TextBoxX5.Text = ""

        ' This second pass can override the enabled state set above; for example, a new
        ' warehouse-name item gets the fixed text "#" in a box the user cannot edit.
        Select Case Trim(m_strItemType)
            Case "仓库名称"
                TextBoxX4.Enabled = False
                If m_blnNewFlag Then
                    TextBoxX4.Text = "#"
                End If
                TextBoxX5.Text = "注：如已有库存单据生成请勿随意更改"

            Case "微信商城类型"
                TextBoxX4.Enabled = True
                TextBoxX5.Text = "注：填写2位数字编号,如：01至99"

            Case "证件类型"
                TextBoxX4.Enabled = True
                TextBoxX5.Text = "注：填写2位数字排序,如：01至99"

            Case "付款方式"
                TextBoxX4.Enabled = False
                TextBoxX5.Text = "注：勾选自动打印否则入账不出凭证"
        End Select

        ' Cleared only after every programmatic change, so from now on only user clicks on
        ' CheckBox1 rewrite TextBoxX4.
        m_blnIsFristRefresh = False

        ' Focus is applied on the first tick because the form is not visible yet during Load; the
        ' tick turns the timer off, so this runs once.
        Timer1.Enabled = True

        ' Reset here so that closing without saving reports no change to the caller.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Enter moves focus from the name box to the text box only while the text box is editable;
    ''' otherwise it does nothing.
    ''' </summary>
    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            If (TextBoxX4.Enabled = True) Then
                TextBoxX4.Focus()
                Exit Sub
            End If
        End If

        Exit Sub

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the text box saves the item, with the same enabled check that F1 uses.
    ''' </summary>
    Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown

        On Error GoTo L0

        If e.KeyCode = Keys.Enter Then
            If (Button1.Enabled = True) Then
                Call Button1_Click(sender, e)
                Exit Sub
            End If
        End If

        Exit Sub

L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        Timer1.Enabled = False

        TextBoxX3.Focus()

        Exit Sub

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example, a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo L0

        Dim str_NewName As String
        Dim str_NewText As String
        Dim lng_OrderNo As Integer
        Dim lng_ListNo As Long

        Dim blnAddFlag As Boolean
        Dim blnNameExists As Boolean

        str_NewName = Trim(TextBoxX3.Text)
        str_NewText = Trim(TextBoxX4.Text)

        ' If the parsed number does not fit in an Integer, CInt raises an error, which jumps to
        ' L0; nothing is saved.
        lng_OrderNo = CInt(main_ParamList.StringToLong(TextBoxX6.Text))

        ' Quits silently only when both the name and the text are blank; a save with just one of
        ' them filled in goes ahead.
        If str_NewName.Length < 1 And str_NewText.Length < 1 Then
            Exit Sub
        End If

        If m_blnNewFlag Then

            blnAddFlag = True

            sqlstr = "Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & _
                        SqlText(Trim(m_strItemType)) & "' And Item_Name='" & SqlText(Trim(str_NewName)) & _
                        "' And Chain_No='" & SqlText(Trim(m_strChainNo)) & "'"

            ' mds is shared, so its old contents are cleared before it is reused.
            If Not mds Is Nothing Then mds.Clear()

            mds = GetDateSet(sqlstr, True, False)

            ' If the query returns Nothing, the item is treated as not yet existing.
            If Not mds Is Nothing Then
                If (mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0) Then
                    blnAddFlag = False
                End If

                mds.Clear()
            End If

            If blnAddFlag = False Then
                MsgBox("已经存在如下信息,不能重复添加！" & _
                       ChrW(13) & ChrW(10) & "类型:" & _
                       m_strItemType & ChrW(13) & ChrW(10) & "名称:" & _
                       str_NewName & ChrW(13) & ChrW(10) & "分店:" & Trim(m_strChainNo), MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            ' The insert repeats the existence test inside the same statement, so a matching row
            ' added after the check above makes it insert nothing.
            sqlstr = "if not exists (Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & _
                        SqlText(Trim(m_strItemType)) & "' And Item_Name='" & SqlText(Trim(str_NewName)) & _
                        "' And Chain_No='" & SqlText(Trim(m_strChainNo)) & "')"

            sqlstr = sqlstr & " Insert Into TR_Basic_Item(Item_Type,Item_Name,Item_Text,Chain_No,OrderNo) Values('" & SqlText(Trim(m_strItemType)) & _
                    "','" & SqlText(Trim(str_NewName)) & "','" & SqlText(Trim(str_NewText)) & _
                    "','" & SqlText(Trim(m_strChainNo)) & "'," & Trim(lng_OrderNo.ToString) & ")"

            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True

                Me.Close()
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "提示")
            End If
        Else
            blnNameExists = True

            ' A blank or non-numeric m_strListNo makes Long.Parse raise an error, which jumps to
            ' L0 and is reported: nothing is saved and the dialog stays open.
            lng_ListNo = Long.Parse(Trim(m_strListNo), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)

            ' The current row is excluded by ListNo, so saving an item without renaming it is not
            ' reported as a duplicate.
            sqlstr = "Select Top 1 ListNo From TR_Basic_Item WHERE Item_Type='" & _
                        SqlText(Trim(m_strItemType)) & "' And Item_Name='" & SqlText(Trim(str_NewName)) & _
                        "' And Chain_No='" & SqlText(Trim(m_strChainNo)) & _
                        "' And ListNo<>" & lng_ListNo.ToString(Globalization.CultureInfo.InvariantCulture)

            If Not mds Is Nothing Then mds.Clear()

            mds = GetDateSet(sqlstr, True, False)

            If Not mds Is Nothing Then
                If (mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0) Then
                    blnNameExists = False
                End If

                mds.Clear()
            End If

            If blnNameExists = False Then
                MsgBox("已经存在如下信息,不能重复！" & _
                       ChrW(13) & ChrW(10) & "类型:" & _
                       m_strItemType & ChrW(13) & ChrW(10) & "名称:" & _
                       str_NewName & ChrW(13) & ChrW(10) & "分店:" & Trim(m_strChainNo), MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            ' Only the name, text and order number change; Item_Type and Chain_No keep their
            ' stored values.
            sqlstr = "Update TR_Basic_Item Set Item_Name='" & SqlText(Trim(str_NewName)) & "',Item_Text='" & _
                      SqlText(Trim(str_NewText)) & "',OrderNo=" & Trim(lng_OrderNo.ToString) & " WHERE ListNo=" & _
                      lng_ListNo.ToString(Globalization.CultureInfo.InvariantCulture)

            If RunCommSql(sqlstr, True, False, False) Then
                '更新所有与原来相同的数据
                Call RefreshHisDate(m_strItemType, m_strItemName, str_NewName)

                m_blnUpdateFlag = True

                Me.Close()
            Else
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "提示")
            End If
        End If

        Exit Sub

L0:
        ' Reached for any error in this method; the form stays open and m_blnUpdateFlag stays
        ' False.
        MsgBox("保存数据失败！" & ChrW(13) & ChrW(10) & Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        On Error GoTo L0

        If m_blnIsFristRefresh Then Exit Sub

        ' When the user ticks the box, the text is cleared, and when they untick it, the text
        ' becomes "*", which matches the mapping Load uses.
        If CheckBox1.Checked Then
            TextBoxX4.Text = ""
        Else
            TextBoxX4.Text = "*"
        End If

        Exit Sub

L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the type, the old name, the new name and the chain number from main_ParamList to the
    ''' stored procedure; it does not use this form's m_strChainNo. Any error here is cleared
    ''' without a message.
    ''' </summary>
    Private Sub RefreshHisDate(ByVal p_strItemType As String, ByVal p_strItemNameOld As String, ByVal p_strItemNameNew As String)

        On Error GoTo L0

        sqlstr = "EXECUTE TRS_BasicItemSaveDo '" & _
                    SqlText(Trim(p_strItemType)) & "','" & SqlText(Trim(p_strItemNameOld)) & _
                    "','" & SqlText(Trim(p_strItemNameNew)) & "','" & _
                    SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"

        If Not RunCommSql(sqlstr, True, False, False) Then
            MsgBox("历史数据更新失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Exit Sub

L0:
        Err.Clear()
    End Sub
End Class
