' Prompts for a verification code and compares it with the strChainClearPswd app setting. A timer
' focuses the entry box once the form has loaded. On a match, m_blnUpdateFlag is set to True
' before the form closes. Escape cancels and F1 confirms.
Imports System.Configuration
Public Class frmChainClearPswd
    Public m_blnUpdateFlag As Boolean

    Private Sub frmChainClearPswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape and F1 reuse the button handlers, so keyboard and mouse follow the same path.
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainClearPswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        ' Focus is deferred to the timer's first tick, after Load has finished.
        Timer1.Enabled = True
        ' Reset on every load, so a reopened form starts unconfirmed.
        m_blnUpdateFlag = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHandle

        ' The timer disables itself, so focusing happens once.
        Timer1.Enabled = False
        TextBox1.Focus()

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHandle

        ' The entry and the strChainClearPswd setting are both trimmed and uppercased, so case and
        ' padding never matter. An empty entry never passes, even when the setting is missing or blank.
        If Len(Trim(TextBox1.Text)) > 0 AndAlso Trim(TextBox1.Text).ToUpper = Trim(ConfigurationManager.AppSettings("strChainClearPswd")).ToUpper Then
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        Else
            ' On a mismatch the form stays open for another try, and the flag stays False.
            ShowTostMessage(Me, "验证码错误！", 2000, True)
            Exit Sub
        End If

ErrHandle:
        Err.Clear()
    End Sub
End Class
