' Lets the logged-in user change their password. Load shows the user name and clears the password
' boxes. A one-shot timer then puts focus in the old-password box. Enter moves through the boxes
' and ends by confirming; F1 also confirms and Escape closes the form. Confirming checks the old
' password against the stored value, then writes the new one to User_QuanXian and the in-memory
' parameters.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmLoginPswd

    Private Sub frmLoginPswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonItem2_Click(sender, e)  '取消操作。
        ElseIf e.KeyCode = Keys.F1 Then
            Call ButtonItem1_Click(sender, e)
        End If
    End Sub

    Private Sub frmLoginPswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBoxItem1.Text = main_ParamList.m_strUserName
        TextBoxItem2.Text = ""
        TextBoxItem3.Text = ""
        TextBoxItem4.Text = ""
        ' Focus is set by the timer rather than here, so it lands once the form is shown.
        Timer1.Enabled = True
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        Me.Close()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo Error_P

        ' The old password is checked by comparing its CipherString result with the stored value,
        ' so the stored password is kept in ciphered form.
        If CipherString(TextBoxItem2.Text) = main_ParamList.m_strUserPswd Then
            ' Both entries are trimmed before comparing, so "abc " and "abc" count as equal.
            If Trim(TextBoxItem4.Text) <> Trim(TextBoxItem3.Text) Then
                MsgBox("您输入的新密码不一致,请重新输入新密码！", vbInformation, "提示")
                TextBoxItem4.Text = ""
                TextBoxItem3.Text = ""
                TextBoxItem4.Focus()
                Exit Sub
            End If

            Dim strTemp As String = CipherString(TextBoxItem4.Text)
            ' Single quotes are doubled so a quote cannot end the SQL literal; a'b becomes a''b.
            sqlstr = "Update User_QuanXian Set User_Password='" & Replace(Trim(strTemp), "'", "''") & "'"
            sqlstr = sqlstr & " WHERE Use_No='" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "'"

            ' The in-memory password changes only when the update succeeds, but the form closes
            ' either way.
            If RunCommSql(sqlstr, True, False, False) = True Then
                main_ParamList.m_strUserPswd = Trim(strTemp)
                Call WriteUsedInform("更改密码.")

                MsgBox("已成功更改密码！", vbInformation, "提示")
            End If

            Me.Close()
            Exit Sub
        Else
            MsgBox("原密码错误,请输入原密码！", vbExclamation, "提示")
            TextBoxItem2.Focus()
            Exit Sub
        End If

' A runtime error from the check or the update ends here; the message shows and the form stays
' open.
Error_P:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Enter moves focus from the old password to the first new box, then the second, then
    ''' confirms.
    ''' </summary>
    Private Sub TextBoxItem2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxItem2.KeyDown
        On Error GoTo Error_P
        If e.KeyCode = Keys.Enter Then
            TextBoxItem3.Focus()
            Exit Sub
        End If
        Exit Sub
Error_P:
        Err.Clear()
    End Sub

    Private Sub TextBoxItem3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxItem3.KeyDown
        On Error GoTo Error_P
        If e.KeyCode = Keys.Enter Then
            TextBoxItem4.Focus()
            Exit Sub
        End If
        Exit Sub
Error_P:
        Err.Clear()
    End Sub


    Private Sub TextBoxItem4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxItem4.KeyDown
        On Error GoTo Error_P
        If e.KeyCode = Keys.Enter Then
            Call ButtonItem1_Click(sender, e)
            Exit Sub
        End If
        Exit Sub
Error_P:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the tick run only once.
        Me.Timer1.Enabled = False
        Me.TextBoxItem2.Focus()
    End Sub
End Class
