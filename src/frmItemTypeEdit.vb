' Adds or edits one row of TR_Item_Type. The caller sets m_blnNewFlag, m_strListNo and
' m_strTypeName before showing the form, and reads m_blnUpdateFlag afterwards to learn whether a
' save succeeded. When editing, the load step reads the stored row back into the text box and both
' check boxes, and a row whose SysFlag is above zero disables saving. On save, the code rejects a
' duplicate name within the current chain, then inserts behind an If Not Exists guard or updates
' by ListNo, and logs the change. F1 and Enter save only when the button is enabled, and Escape
' closes.
Imports DevComponents.DotNetBar
Public Class frmItemTypeEdit
    ''' <summary>
    ''' Reset to False on every load and set True only after SaveItem returns True, so closing by
    ''' any other path leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String
    Public m_strTypeName As String
    ''' <summary>
    ''' The trimmed name as loaded. The edit path skips its duplicate check when this is unchanged,
    ''' and the log entry uses it as the "before" value.
    ''' </summary>
    Private m_strOldTypeName As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmItemTypeEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Going through the Enabled check means a locked row cannot be saved from the keyboard
            ' either.
            If Me.Button1.Enabled = True Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
    Private Sub frmItemTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        If m_blnNewFlag = True Then
            Me.TextBox1.Text = ""
            Me.CheckBox1.Checked = False
            Me.CheckBox2.Checked = False
            m_strOldTypeName = ""
        Else
            ' This value is a fallback. InitItemInfor overwrites the text with the stored
            ' Item_Type when the row is found, and the boxes are cleared first so a missing row
            ' leaves them unchecked.
            Me.TextBox1.Text = Trim(m_strTypeName)
            Me.CheckBox1.Checked = False
            Me.CheckBox2.Checked = False
            Call InitItemInfor()
            ' CheckBox1 mirrors SysFlag, so a row marked this way opens read-only in effect.
            If Me.CheckBox1.Checked = True Then
                Me.Button1.Enabled = False
            Else
                Me.Button1.Enabled = True
            End If
        End If
        m_blnUpdateFlag = False
    End Sub
    Private Sub InitItemInfor()
        On Error GoTo err_category
        ' ListNo goes through GetListNoLiteral, so a non-numeric m_strListNo raises and lands in
        ' the error handler instead of reaching the SQL.
        sqlstr = "SELECT * FROM TR_Item_Type WHERE ListNo=" & GetListNoLiteral()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then
                        Me.TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
                    Else
                        Me.TextBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SysFlag")) Then
                        ' For example, a SysFlag of 2 checks the box, while 0 or a negative value
                        ' leaves it clear.
                        If mds.Tables(0).Rows(0).Item("SysFlag") > 0 Then
                            Me.CheckBox1.Checked = True
                        Else
                            Me.CheckBox1.Checked = False
                        End If
                    Else
                        Me.CheckBox1.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DisGood")) Then
                        If mds.Tables(0).Rows(0).Item("DisGood") > 0 Then
                            Me.CheckBox2.Checked = True
                        Else
                            Me.CheckBox2.Checked = False
                        End If
                    Else
                        Me.CheckBox2.Checked = False
                    End If
                End If
            End If
            mds.Clear()
        End If
        m_strOldTypeName = Trim(Me.TextBox1.Text)
        Exit Sub
err_category:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    Private Function SaveItem() As Boolean
        On Error GoTo err_category
        Dim nTemp As Integer = 0
        If Me.CheckBox2.Checked = True Then nTemp = 1
        ' Starting at False means every early exit and the error handler report failure to
        ' Button1_Click.
        SaveItem = False
        If Trim(Me.TextBox1.Text) = "" Then
            MsgBox("请输入项目类型名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Function
        End If
        ' Single quotes are doubled so they stay inside the SQL literal; for example, O'Neil
        ' becomes O''Neil.
        Dim strName As String = Replace(Trim(Me.TextBox1.Text), "'", "''")
        Dim strChainNo As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        If m_blnNewFlag = True Then
            sqlstr = "Select ListNo From TR_Item_Type WHERE Item_Type='" & strName & "' " & _
                        "And Chain_No='" & strChainNo & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目类型名称为 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            ' SysFlag is written only here on insert, and the update below leaves the stored value
            ' as it was.
            If Me.CheckBox1.Checked = True Then
                sqlstr = " Insert Into TR_Item_Type(Chain_No,Item_Type,SysFlag,DisGood) Values('" & strChainNo & "','" & strName & "',1," & Trim(nTemp.ToString()) & ")"
            Else
                sqlstr = " Insert Into TR_Item_Type(Chain_No,Item_Type,SysFlag,DisGood) Values('" & strChainNo & "','" & strName & "',0," & Trim(nTemp.ToString()) & ")"
            End If
            ' The guard is prefixed to the insert so the server also skips it if a row with the
            ' same name and chain appears after the select above.
            Dim strByIf As String = "If Not Exists(Select Item_Type From TR_Item_Type WHERE Item_Type='" & strName & "' " & _
                        "And Chain_No='" & strChainNo & "')"
            sqlstr = strByIf & sqlstr

            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem Then Call WriteUsedInform("添加项目类型:" & Trim(Me.TextBox1.Text))
        Else
            ' On a rename, the check excludes this row itself through ListNo<>, so only other rows
            ' count as duplicates.
            If m_strOldTypeName <> Trim(Me.TextBox1.Text) Then
                sqlstr = "Select Item_Type From TR_Item_Type WHERE Item_Type='" & strName & "' " & _
                            "And Chain_No='" & strChainNo & "' And ListNo<>" & GetListNoLiteral()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在项目类型为 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
            End If
            sqlstr = "Update TR_Item_Type Set Item_Type='" & strName & "',DisGood=" & Trim(nTemp.ToString()) & " WHERE ListNo = " & GetListNoLiteral()
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem Then Call WriteUsedInform("修改项目类型:" & Trim(m_strOldTypeName) & "->" & Trim(Me.TextBox1.Text))
        End If
        Exit Function
err_category:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Function
    Private Function GetListNoLiteral() As String
        ' AllowLeadingSign does not allow surrounding spaces, hence the Trim. For example, " 42 "
        ' yields "42", "-7" is accepted, and "4a" throws. Rebuilding the text from the parsed Long
        ' means only digits and a sign reach the SQL.
        Dim nListNo As Long = Long.Parse(Trim(m_strListNo), System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture)
        Return nListNo.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box follows the same enabled-only save path as F1.
            If Me.Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

End Class
