''' <summary>
''' Dialog for adding or editing one voucher type row in TR_Vouchers_Type. The caller fills the
''' public fields (new-or-edit flag, existing values, list number, chain and times), then shows the
''' form. Load copies those fields into the controls. Button1 reads the controls back into the same
''' fields and runs an INSERT or an UPDATE. When that succeeds it sets m_blnUpdateFlag and closes,
''' so the caller should read the flag and fields after the dialog returns. Saving with CheckBox1
''' ticked also sets IsWeb=0 on other rows.
''' </summary>
Public Class frmVoucherTypeEdit
    ''' <summary>
    ''' Reset to False on every Load and set True only after the main INSERT or UPDATE succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnNewFlag As Boolean         '是否为新增
    Public m_strItemType As String
    Public m_fltItemValue As Double
    Public m_intItemDays As Integer
    Public m_strRemarks As String
    Public m_strListNo As String
    Public m_blnIsWebFlag As Boolean
    ''' <summary>
    ''' CheckBox1 state captured at Load, so the edit path can tell whether IsWeb went from off to
    ''' on.
    ''' </summary>
    Private m_blnOldIsWebFlag As Boolean

    Public m_strSelChainNo As String
    ''' <summary>
    ''' Each is appended to "1900-01-01 " and assigned to a picker, so it must be a time of day such
    ''' as "08:30".
    ''' </summary>
    Public m_strTime1, m_strTime2 As String

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub frmVoucherTypeEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving; F1 saves only while Button1 is enabled.
        If e.KeyCode = Keys.Escape Then
            Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmVoucherTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)       '设置窗体显示图标
        ' The "所有" selection is stored as an empty chain number, which edit mode later displays as
        ' "<所有>".
        If Trim(m_strSelChainNo) = "所有" Then
            m_strSelChainNo = ""
        End If

        '查找所有连锁店
        RefreshFormChainList(ComboBox1, True)

        If m_blnNewFlag = True Then            '新增电子券类型标记
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            ' The date part is fixed at 1900-01-01 and saved along with the time, so these
            ' defaults are written as "1900-01-01 00:00" and "1900-01-01 23:59", because seconds
            ' are dropped by the save format.
            DateTime1.Value = "1900-01-01"
            DateTime2.Value = "1900-01-01 23:59:59"
            CheckBox1.Checked = False
        Else
            TextBox1.Text = Trim(m_strItemType)
            TextBox2.Text = Trim(m_fltItemValue.ToString)
            TextBox3.Text = Trim(m_intItemDays.ToString)
            TextBox4.Text = Trim(m_strRemarks)
            DateTime1.Value = "1900-01-01 " & m_strTime1
            DateTime2.Value = "1900-01-01 " & m_strTime2
            CheckBox1.Checked = m_blnIsWebFlag
            If Trim(m_strSelChainNo) = "" Then        '显示所属与连锁名称
                ComboBox1.Text = "<所有>"
            Else
                ShowComboText(ComboBox1, Trim(m_strSelChainNo) & "|" & GetChainNameFormChainNo(m_strSelChainNo))
            End If
        End If
        ' Guarantees the edit statements end in "WHERE ListNo=0" rather than a bare "WHERE
        ' ListNo=".
        If Trim(m_strListNo) = "" Then
            m_strListNo = "0"
        End If

        m_blnOldIsWebFlag = CheckBox1.Checked       '原自动赠送标记

        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error is shown and cleared at L0, leaving the dialog open and m_blnUpdateFlag False.
        On Error GoTo L0
        m_strItemType = Trim(TextBox1.Text)
        ' Val reads leading numeric text and gives 0 otherwise, e.g. "12abc" gives 12. For days
        ' the Double is then rounded into an Integer, so "7.6" becomes 8.
        m_fltItemValue = Val(TextBox2.Text)
        m_intItemDays = Val(TextBox3.Text)
        m_strRemarks = Trim(TextBox4.Text)
        Dim strChainNo As String = GetChainNoFromCombox(Trim(ComboBox1.Text))

        ' Only the type name is required; a value or day count of 0 is accepted.
        If m_strItemType.Length = 0 Then
            MsgBox("请输入抵用券类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        If m_blnNewFlag = True Then                 '新增
            ' Apostrophes are doubled so that they stay inside the SQL string literals, while the
            ' value and days are written unquoted as numbers.
            sqlstr = "INSERT INTO TR_Vouchers_Type(Item_Type,Item_Value,Item_Days,Remarks,IsWeb,Chain_No,Time1,Time2) VALUES('" & Replace(Trim(m_strItemType), "'", "''") & "'," & _
                Trim(m_fltItemValue.ToString) & "," & Trim(m_intItemDays.ToString) & ",'" & Replace(Trim(m_strRemarks), "'", "''") & "'"
            ' The two branches differ only in the IsWeb literal, 1 or 0.
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & ",1,'" & Replace(Trim(strChainNo), "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "')"
            Else
                sqlstr = sqlstr & ",0,'" & Replace(Trim(strChainNo), "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "')"
            End If
            If RunCommSql(sqlstr) = True Then
                WriteUsedInform("添加抵用券类型:" & m_strItemType)
                If CheckBox1.Checked = True Then    '清除其他自动赠送标记
                    ' The new row's ListNo is not known here, so the other rows are picked by type
                    ' name. Rows sharing this exact name keep their IsWeb value.
                    sqlstr = "UPDATE TR_Vouchers_Type SET IsWeb=0 WHERE Item_Type<>'" & Replace(m_strItemType, "'", "''") & "'"
                    RunCommSql(sqlstr)
                End If
                m_blnUpdateFlag = True
                Me.Close()
            End If
        Else                                        '修改
            sqlstr = "UPDATE TR_Vouchers_Type SET Item_Type='" & Replace(Trim(m_strItemType), "'", "''") & "',Item_Value=" & Trim(m_fltItemValue.ToString)
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & ",Item_Days=" & Trim(m_intItemDays.ToString) & ",Remarks='" & Replace(Trim(m_strRemarks), "'", "''") & "',IsWeb=1,Chain_No='" & Replace(Trim(strChainNo), "'", "''")
                sqlstr = sqlstr & "',Time1='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "',Time2='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "' WHERE ListNo=" & m_strListNo
            Else
                sqlstr = sqlstr & ",Item_Days=" & Trim(m_intItemDays.ToString) & ",Remarks='" & Replace(Trim(m_strRemarks), "'", "''") & "',IsWeb=0,Chain_No='" & Replace(Trim(strChainNo), "'", "''")
                sqlstr = sqlstr & "',Time1='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "',Time2='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "' WHERE ListNo=" & m_strListNo
            End If
            If RunCommSql(sqlstr) = True Then
                WriteUsedInform("修改抵用券类型:" & m_strItemType)
                ' If IsWeb was already on at Load, the other rows are left untouched.
                If m_blnOldIsWebFlag = False And CheckBox1.Checked = True Then      '原非自动赠送标记,现自动赠送标记=是（清除其他自动赠送标记）
                    sqlstr = "UPDATE TR_Vouchers_Type SET IsWeb=0 WHERE ListNo<>" & m_strListNo
                    RunCommSql(sqlstr)
                End If
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        ' Keeps the success path from falling into the handler.
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

End Class
