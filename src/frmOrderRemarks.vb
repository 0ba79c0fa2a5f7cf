Public Class frmOrderRemarks
    '单据备注：读取并保存 TR_Order_Inform.Remarks
    Public m_strOrderNo As String

    Private Sub frmOrderRemarks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        Dim lds As DataSet
        LabelT1.Text = Trim(m_strOrderNo)
        TextBox1.Text = ""
        sqlstr = "SELECT Remarks FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing Then
            If lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(lds.Tables(0).Rows(0).Item("Remarks")) Then TextBox1.Text = Trim(lds.Tables(0).Rows(0).Item("Remarks"))
            Else
                Button1.Enabled = False
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        sqlstr = "UPDATE TR_Order_Inform SET Remarks='" & Replace(Trim(TextBox1.Text), "'", "''") & "' WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("修改单据备注:单号:" & Trim(m_strOrderNo))
            Me.Close()
            Exit Sub
        End If
        Button1.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmOrderRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
