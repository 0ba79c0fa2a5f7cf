''' <summary>
''' Form for adding or editing one TR_Build row, made of a building name and remarks. The caller
''' sets m_blnNewFlag, m_strListNo and m_strBuildName before showing it. Load either clears the text
''' boxes or fills them from the row found by ListNo. Saving rejects a blank name or a name already
''' used in the current chain, then inserts or updates the row, writes a usage log entry and sets
''' m_blnUpdateFlag so the caller can tell after closing that data changed.
''' </summary>
Public Class frmBuildEdit
#Region "定义变量"

    ''' <summary>
    ''' Set False on every Load and True only after SaveItem succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean
    Public m_strListNo As String
    Public m_strBuildName As String

    ''' <summary>
    ''' Name as loaded. SaveItem compares it to skip the duplicate check when the name is unchanged,
    ''' and uses it in the edit log text.
    ''' </summary>
    Private m_strOldBuildName As String

#End Region

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        '保存
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        '关闭
        Me.Close()
    End Sub


    ''' <summary>
    ''' F1 saves only while the save button is enabled; Escape closes without saving.
    ''' </summary>
    Private Sub frmBuildEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If Me.ButtonItem1.Enabled Then
                ButtonItem1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            ButtonItem2_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuildEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '设置窗体图标
        SetFormIcon(Me)

        If (m_blnNewFlag) Then
            Me.TextBoxItem1.Text = ""
            Me.TextBoxItem2.Text = ""
            m_strOldBuildName = ""
        Else
            ' Shows the caller's name first; InitItemInfor then overwrites it with the stored
            ' value when the row is found.
            Me.TextBoxItem1.Text = Trim$(m_strBuildName)
            Me.TextBoxItem2.Text = ""
            InitItemInfor()
        End If
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Doubles single quotes so user text stays inside a quoted SQL literal, e.g. Tom's becomes
    ''' Tom''s.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    Private Sub InitItemInfor()
        On Error GoTo ErrHandle

        ' Val turns the key into a number, e.g. " 12 " gives 12 and non-numeric text gives 0.
        sqlstr = "SELECT * FROM TR_Build WHERE ListNo=" & Val(Trim$(m_strListNo))
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BuildName")) Then
                        Me.TextBoxItem1.Text = Trim$(mds.Tables(0).Rows(0)("BuildName"))
                    Else
                        ' A NULL column is shown as one space, which Trim later turns into an
                        ' empty string.
                        Me.TextBoxItem1.Text = " "
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        Me.TextBoxItem2.Text = Trim$(mds.Tables(0).Rows(0)("Remarks"))
                    Else
                        Me.TextBoxItem2.Text = " "
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' Recorded only after loading succeeds; if an error jumps to ErrHandle, the old name keeps
        ' its previous value.
        m_strOldBuildName = Trim(Me.TextBoxItem1.Text)
        Exit Sub
ErrHandle:
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        '保存设置
        On Error GoTo ErrHandle
        Dim strSql As String
        SaveItem = False
        ' A blank name is rejected before any query runs, and the function returns False.
        If Trim$(Me.TextBoxItem1.Text) = "" Then
            MsgBox("请输入楼栋名称！", vbOKOnly + vbExclamation, "提示")
            Exit Function
        End If

        If m_blnNewFlag Then
            ' Uniqueness is checked only within the current chain, so the same name may exist in
            ' other chains.
            sqlstr = "Select BuildName From TR_Build WHERE BuildName='" & SqlText(Trim$(Me.TextBoxItem1.Text)) & "' And Chain_No='" & SqlText(Trim$(main_ParamList.m_strCurrentChainNo)) & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在楼栋名称为 " & Trim(Me.TextBoxItem1.Text) & " 的信息！", vbOKOnly + vbExclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            sqlstr = " Insert Into TR_Build(BuildName,Remarks,Chain_No) Values('" & SqlText(Trim$(Me.TextBoxItem1.Text)) & "','" & SqlText(Trim$(Me.TextBoxItem2.Text)) & "','"
            sqlstr = sqlstr & SqlText(Trim$(main_ParamList.m_strCurrentChainNo)) & "')"
            ' The insert is also wrapped in a server-side If Not Exists test on the same name and
            ' chain.
            strSql = "If Not Exists(Select BuildName From TR_Build WHERE BuildName='" & SqlText(Trim$(Me.TextBoxItem1.Text)) & "' And Chain_No='" & SqlText(Trim$(main_ParamList.m_strCurrentChainNo)) & "')"
            sqlstr = strSql & sqlstr
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem Then
                WriteUsedInform("添加楼栋信息:" & Trim$(Me.TextBoxItem1.Text))
            End If

        Else
            ' The duplicate check runs only when the name changed, and excludes this row's own
            ' ListNo so it cannot match itself.
            If m_strOldBuildName <> Trim$(Me.TextBoxItem1.Text) Then
                sqlstr = "Select BuildName From TR_Build WHERE BuildName='" & SqlText(Trim$(Me.TextBoxItem1.Text)) & "' And Chain_No='" & SqlText(Trim$(main_ParamList.m_strCurrentChainNo)) & "' And ListNo<>" & Val(Trim$(m_strListNo))
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在楼栋名称为 " & Trim(Me.TextBoxItem1.Text) & " 的信息！", vbOKOnly + vbExclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
            End If
            ' The update is keyed by ListNo alone and leaves Chain_No unchanged.
            sqlstr = "Update TR_Build Set BuildName='" & SqlText(Trim$(Me.TextBoxItem1.Text)) & "',Remarks='" & SqlText(Trim$(Me.TextBoxItem2.Text)) & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Val(Trim$(m_strListNo))
            SaveItem = RunCommSql(sqlstr, True, False, False)

            If SaveItem Then
                WriteUsedInform("修改楼栋信息:" & Trim$(m_strOldBuildName) & "->" & Trim$(Me.TextBoxItem1.Text))
            End If
        End If
        Exit Function
' The function returns the last value assigned to SaveItem, which is False for any error raised
' before RunCommSql returns.
ErrHandle:
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "错误")
        Err.Clear()
    End Function
End Class
