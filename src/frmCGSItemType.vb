''' <summary>
''' Edits one row of CGS_Item_Type. Before showing the form, the caller sets m_blnNewFlag, and for
''' an existing row also m_strListNo and m_strTypeName. Load fills the two text boxes, reading the
''' row by ListNo when editing, and records the stored name so SaveItem can tell whether it changed.
''' SaveItem requires a non-empty, unique name, then inserts or updates through RunCommSql and logs
''' inserts and renames with WriteUsedInform. After the form closes, the caller reads
''' m_blnUpdateFlag, which becomes True only when a save succeeded.
''' </summary>
Public Class frmCGSItemType
    ''' <summary>
    ''' Reset to False on every load and set True only by Button1 after SaveItem succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String
    Public m_strTypeName As String
    ''' <summary>
    ''' The name as loaded. SaveItem compares it with the trimmed TextBox1 text to choose between a
    ''' renaming update, which needs a duplicate check, and a remarks-only update.
    ''' </summary>
    Private m_strOldTypeName As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only on success, so the typed values stay on screen for correction after
        ' a failure.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmCGSItemType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 honours Button1's Enabled state, as a mouse click would.
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmCGSItemType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If m_blnNewFlag = True Then
            Me.TextBox1.Text = ""
            Me.TextBox2.Text = ""
            m_strOldTypeName = ""
        Else
            ' The caller's name is shown first. InitItemInfor overwrites it with the stored value
            ' when the row is found.
            Me.TextBox1.Text = Trim(m_strTypeName)
            Me.TextBox2.Text = ""
            Call Me.InitItemInfor()
        End If
        ' Focus is set on the first Timer1 tick rather than here, once the form is on screen.
        Me.Timer1.Enabled = True
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo L0

        ' ListNoText parses m_strListNo as a Long, so the query gets plain digits; " 42 " becomes
        ' 42. A non-numeric value raises an error, which L0 reports.
        sqlstr = "SELECT * FROM CGS_Item_Type WHERE ListNo=" & ListNoText()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) = False Then
                        Me.TextBox1.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Item_Type")))
                    Else
                        Me.TextBox1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        Me.TextBox2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Remarks")))
                    Else
                        Me.TextBox2.Text = ""
                    End If
                End If
            End If
            ' Empties the shared dataset after the values have been copied out.
            mds.Clear()
        End If
        ' Read back after the query, so it holds the stored name, or the caller's name if no row
        ' matched.
        m_strOldTypeName = Trim(Me.TextBox1.Text)
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo L0
        Dim blnValue As Boolean

        blnValue = False
        If Trim(Me.TextBox1.Text) = "" Then
            MsgBox("请输入项目类型名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If m_blnNewFlag = True Then
            ' Single quotes are doubled for the SQL literal, so O'Neil becomes O''Neil. This check
            ' lets the user see a message before any insert is tried.
            sqlstr = "Select ListNo From CGS_Item_Type WHERE Item_Type='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目类型名称为 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            sqlstr = " Insert Into CGS_Item_Type(Item_Type,Remarks) Values('" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "','" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "')"
            ' The If Not Exists prefix repeats the duplicate test inside the same command, so the
            ' insert is skipped if a row with the name exists when the command runs.
            Dim strT As String = "If Not Exists(Select Item_Type From CGS_Item_Type WHERE Item_Type='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "')"
            sqlstr = strT & sqlstr
            blnValue = RunCommSql(sqlstr, True, False, False)
            If blnValue Then
                Call WriteUsedInform("添加配送项目类型:" & Trim(Me.TextBox1.Text))
            End If
        ElseIf m_strOldTypeName <> Trim(Me.TextBox1.Text) Then
            ' ListNo<> leaves out the row being edited, so only another row holding the new name
            ' counts as a duplicate.
            sqlstr = "Select Item_Type From CGS_Item_Type WHERE Item_Type='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "' And ListNo<>" & ListNoText()
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在项目类型为 " & Trim(Me.TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            sqlstr = "Update CGS_Item_Type Set Item_Type='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "',Remarks='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "' WHERE ListNo = " & ListNoText()
            blnValue = RunCommSql(sqlstr, True, False, False)
            If blnValue Then
                Call WriteUsedInform("修改配送项目类型:" & Trim(m_strOldTypeName) & "->" & Trim(Me.TextBox1.Text))
            End If
        Else
            ' The name is unchanged, so only Remarks is written, with no duplicate check and no
            ' log entry.
            sqlstr = "Update CGS_Item_Type Set Remarks='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "' WHERE ListNo = " & ListNoText()
            blnValue = RunCommSql(sqlstr, True, False, False)
        End If
        Return blnValue
' Returning above means this label is reached only on an error. The result is then False unless
' RunCommSql had already set blnValue.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Return blnValue
    End Function

    Private Function ListNoText() As String
        ' Integer style accepts surrounding whitespace and a sign. Formatting with the invariant
        ' culture gives digits only, such as "-7" or "42".
        Return Long.Parse(Trim(m_strListNo), Global.System.Globalization.NumberStyles.Integer, Global.System.Globalization.CultureInfo.InvariantCulture).ToString(Global.System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box moves to the remarks box.
            If Me.TextBox2.Enabled = True Then
                Me.TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.Button1.Enabled = True Then
                ' Enter in the remarks box saves, just as Button1 does.
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        ' Disabled first, so the focus step runs only once.
        Me.Timer1.Enabled = False
        If Me.TextBox1.Enabled = True Then
            Me.TextBox1.Focus()
        End If
        Exit Sub
L0:
        ' Focus errors are dropped without a message.
        Err.Clear()
    End Sub

End Class
