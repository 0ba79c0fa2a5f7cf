''' <summary>
''' Edits one row of TR_Stock_Company. In edit mode, Load reads the row whose ListNo equals
''' m_strCListNo into the text boxes; in new mode the boxes start blank. Save runs from Button1 or
''' F1. It checks that a company number is present and that no other row in the current chain uses
''' it, then inserts or updates the row and logs the change. Only a successful save sets
''' m_blnUpdateFlag and closes the form. m_blnFristRef stops the name box's change handler from
''' running while Load fills the fields.
''' </summary>
Public Class frmStockCompanyEdit
    ''' <summary>
    ''' Load resets this to False and only a successful SaveItem sets it True, so after the form
    ''' closes it tells whether this showing saved anything.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                '更新标志
    Public m_blnNewFlag As Boolean                   '新增标志
    ''' <summary>
    ''' ListNo of the row to edit. It is placed unquoted into the WHERE clauses of the read and the
    ''' update, and Load turns a blank value into "0".
    ''' </summary>
    Public m_strCListNo As String                    '类型列号

    ''' <summary>
    ''' While True, TextBox2_TextChanged returns at once. Load sets it True before filling the boxes
    ''' and False at the end, so loading Comp_Name does not overwrite the stored Comp_Spell shown in
    ''' TextBox7.
    ''' </summary>
    Private m_blnFristRef As Boolean = True
    ''' <summary>
    ''' Trimmed name and number as they stood after Load. The old number decides whether an edit
    ''' needs a duplicate check, and both values go into the change log.
    ''' </summary>
    Private m_strOldCompName As String
    Private m_strOldCompNo As String

#Region "按钮处理事件"

    '-------------------------------------------------------------
    '功能:保存
    '参数:无
    '返回:无
    '-------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SaveItem returns False after a failed check, a failed command or an error, so the form
        ' stays open for the user to correct the input.
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    '-------------------------------------------------------------
    '功能:退出
    '参数:无
    '返回:无
    '-------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

#End Region

#Region "窗体处理过程"

    '-------------------------------------------------------------
    '功能:窗体上键盘处理过程
    '参数:
    '返回:
    '-------------------------------------------------------------
    Private Sub frmStockCompanyEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 saves only while Button1 is enabled. Escape closes without saving, which leaves
        ' m_blnUpdateFlag False.
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    '-------------------------------------------------------------
    '功能:窗体加载处理过程
    '参数:
    '返回:
    '-------------------------------------------------------------
    Private Sub frmStockCompanyEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_blnFristRef = True

        ' A blank ListNo becomes "0" so the read's WHERE clause still has a number after
        ' "ListNo=".
        If Trim(m_strCListNo) = "" Then m_strCListNo = "0"

        If m_blnNewFlag = True Then  '新增数据
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""
            TextBox8.Text = ""
        Else
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
            TextBox6.Text = ""
            TextBox8.Text = ""

            ' In edit mode the boxes are cleared first, so a column the read does not reach stays
            ' empty.
            Call InitItemInfor()
        End If

        ' The snapshot is taken after the read, so in new mode both old values are empty.
        m_strOldCompNo = Trim(TextBox1.Text)
        m_strOldCompName = Trim(TextBox2.Text)

        m_blnUpdateFlag = False

        m_blnFristRef = False

    End Sub

#End Region

#Region "业务处理过程"

    '-------------------------------------------------------------
    '功能:初始化项信息
    '参数:
    '返回:
    '-------------------------------------------------------------
    Private Sub InitItemInfor()
        ' Any runtime error jumps to L0, which shows the message. Boxes filled before the error
        ' keep their values.
        On Error GoTo L0
        ' Only the first returned row is used.
        sqlstr = "SELECT * FROM TR_Stock_Company WHERE ListNo=" & m_strCListNo
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Each column maps to one box: Comp_No to 1, Comp_Name to 2, Remarks to 3,
                    ' Comp_Man to 4, TelNo to 5, FaxNo to 6, Spell to 7 and Address to 8. A DBNull
                    ' gives an empty box, except Comp_No, which gives a single space. Other values
                    ' are trimmed, but Comp_No is not.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_No")) = False Then
                        TextBox1.Text = mds.Tables(0).Rows(0).Item("Comp_No").ToString
                    Else
                        TextBox1.Text = " "
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Name")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_Name"))
                    Else
                        TextBox2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Man")) = False Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_Man"))
                    Else
                        TextBox4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_TelNo")) = False Then
                        TextBox5.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_TelNo"))
                    Else
                        TextBox5.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_FaxNo")) = False Then
                        TextBox6.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_FaxNo"))
                    Else
                        TextBox6.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Spell")) = False Then
                        TextBox7.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_Spell"))
                    Else
                        TextBox7.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Address")) = False Then
                        TextBox8.Text = Trim(mds.Tables(0).Rows(0).Item("Comp_Address"))
                    Else
                        TextBox8.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox3.Text = ""
                    End If
                End If
            End If
            ' Empties the shared dataset once the values have been copied.
            mds.Clear()
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '-------------------------------------------------------------
    '功能:保存数据
    '参数:
    '返回:
    '-------------------------------------------------------------
    Private Function SaveItem() As Boolean
        On Error GoTo L0
        Dim strSql As String, blnUpdateFlag As Boolean
        ' The result starts as False, so every early Exit Function reports failure.
        SaveItem = False
        ' A number made only of spaces counts as empty.
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入公司编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If m_blnNewFlag = True Then  '新增数据
            ' Duplicates are checked within the current Chain_No only, so the same Comp_No may
            ' exist in another chain.
            sqlstr = "Select Comp_No From TR_Stock_Company WHERE Comp_No='" & SqlText(TextBox1.Text) & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            mds = GetDateSet(sqlstr, True, False)
            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在公司编号 " & Trim(TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                mds.Clear()
            End If
            sqlstr = "Insert Into TR_Stock_Company(Chain_No,Comp_No,Comp_Name,Comp_Man,Comp_TelNo,Comp_FaxNo,Comp_Address,Remarks,Comp_Spell) Values('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" _
                & SqlText(TextBox1.Text) & "','" & SqlText(TextBox2.Text) & "','" & SqlText(TextBox4.Text) & "','" & SqlText(TextBox5.Text) & "','" & SqlText(TextBox6.Text) & "','" & SqlText(TextBox8.Text) & "','" & SqlText(TextBox3.Text) & "','" & SqlText(TextBox7.Text) & "')"
            ' The batch sent is "If Not Exists(...) Insert ...", so the server repeats the
            ' duplicate check just before inserting. A row added since the earlier select
            ' therefore does not get a twin.
            strSql = "If Not Exists(Select Comp_No From TR_Stock_Company WHERE Comp_No='" & SqlText(TextBox1.Text) & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')"
            sqlstr = strSql & sqlstr
            SaveItem = RunCommSql(sqlstr, True, False, False)
            ' Logs the number and name joined by "|", e.g. number A01 and name X give
            ' "添加供应商:A01|X".
            If SaveItem Then WriteUsedInform("添加供应商:" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
        Else '修改数据
            blnUpdateFlag = True
            ' The check runs only when the trimmed number differs from the loaded one. Keeping the
            ' same number skips it, so the row is not reported as a duplicate of itself.
            If m_strOldCompNo <> Trim(TextBox1.Text) Then
                sqlstr = "Select Comp_No From TR_Stock_Company WHERE Comp_No='" & SqlText(TextBox1.Text) & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                mds = GetDateSet(sqlstr, True, False)
                If mds Is Nothing = False Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            mds.Clear()
                            MsgBox("已经存在供应商编号 " & Trim(TextBox1.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                            Exit Function
                        End If
                    End If
                    mds.Clear()
                End If
                blnUpdateFlag = False
            End If
            ' The update finds the row by ListNo, not by Comp_No, so the number itself can change.
            ' Chain_No is left as it is.
            sqlstr = "Update TR_Stock_Company Set Comp_No='" & SqlText(TextBox1.Text) _
                    & "',Comp_Name='" & SqlText(TextBox2.Text) & "'"
            sqlstr = sqlstr _
                    & ",Comp_Man='" & SqlText(TextBox4.Text) _
                    & "',Comp_TelNo='" & SqlText(TextBox5.Text) & "'"
            sqlstr = sqlstr _
                    & ",Comp_FaxNo='" & SqlText(TextBox6.Text) _
                    & "',Comp_Address='" & SqlText(TextBox8.Text) _
                    & "',Remarks='" & SqlText(TextBox3.Text) & "'"
            sqlstr = sqlstr & ",Comp_Spell='" & SqlText(TextBox7.Text) & "' WHERE ListNo=" & Trim(m_strCListNo)
            SaveItem = RunCommSql(sqlstr, True, False, False)
            ' The log records both the old and the new number|name pair, using the snapshot taken
            ' in Load.
            If SaveItem Then WriteUsedInform("修改供应商:" & "原公司:" & Trim(m_strOldCompNo) & "|" & Trim(m_strOldCompName) & _
                            ",新公司:" & Trim(TextBox1.Text) & "|" & Trim(TextBox2.Text))
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    '-------------------------------------------------------------
    '功能:去除空格并转义SQL字符串中的单引号
    '参数:strValue 输入文本
    '返回:可放入SQL字符串的文本
    '-------------------------------------------------------------
    Private Function SqlText(ByVal strValue As String) As String
        ' Trims the value and doubles each single quote so it stays inside a quoted SQL literal,
        ' e.g. "  a'b " becomes "a''b".
        Return Replace(Trim(strValue), "'", "''")
    End Function

#End Region

#Region "控件处理过程"

    ''' <summary>
    ''' Enter moves focus along TextBox1, 4, 2, 5, 6, 8 and then 3, which is the order the user
    ''' fills the fields.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox6.Focus()
        End If
    End Sub

    Private Sub TextBox6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox8.Focus()
        End If
    End Sub

    Private Sub TextBox8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox8.KeyDown
        If e.KeyValue = Keys.Enter Then
            TextBox3.Focus()
        End If
    End Sub
    
    ''' <summary>
    ''' After Load, each change to the name rebuilds TextBox7 from the trimmed name through
    ''' mHZtoSM.HZtoSMEx, and an empty name clears TextBox7.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim strTmp As String
        On Error GoTo L0
        ' Skipped while Load fills the boxes, so the stored Comp_Spell is kept.
        If m_blnFristRef = True Then Exit Sub

        If Len(Trim(TextBox2.Text)) < 1 Then
            TextBox7.Text = ""
            Exit Sub
        End If
        strTmp = Trim(TextBox2.Text)
        TextBox7.Text = mHZtoSM.HZtoSMEx(strTmp)
        Exit Sub
' Errors are cleared without a message, so TextBox7 keeps its previous text.
L0:
        Err.Clear()
    End Sub

#End Region

End Class
