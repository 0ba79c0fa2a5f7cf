' Written for this build: frmSMSSendEdit opens it to add or change one SMS recipient (name,
' member number, mobile number, remarks); frmSMSSendEdit puts the values in its list.
Public Class frmSMSSendEditItem

    ''' <summary>
    ''' Load resets this to False, and only a save that passes validation sets it True, so the
    ''' caller can tell a save from a cancel after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' The caller fills these four strings before showing the form. Load copies them into the text
    ''' boxes, and only a save overwrites them with the trimmed box values.
    ''' </summary>
    Public m_strSubName As String
    Public m_strSubNo As String
    Public m_strSubTelNo As String
    Public m_strRemarks As String

    Private Sub frmSMSSendEditItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        If m_blnIsNewFlag Then
            Me.Text = "添加短信接收人"
        Else
            Me.Text = "修改短信接收人"
        End If
        TextBoxX1.Text = Trim(m_strSubName)
        TextBoxX2.Text = Trim(m_strSubNo)
        TextBoxX3.Text = Trim(m_strSubTelNo)
        TextBoxX4.Text = Trim(m_strRemarks)
    End Sub

    Private Sub frmSMSSendEditItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 saves only while Button1 is enabled. Escape closes without saving.
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strTelNo As String
        Dim intIdx As Integer
        strTelNo = Trim(TextBoxX3.Text)
        ' frmSMSSendEdit drops a leading "0" and sends only to numbers longer than 10 digits.
        If Mid(strTelNo, 1, 1) = "0" Then strTelNo = Mid(strTelNo, 2)
        ' For example, "013912345678" becomes "13912345678", 11 characters, and passes. A 10-digit
        ' entry is rejected.
        If Len(strTelNo) < 11 Then
            MsgBox("请输入正确的手机号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            TextBoxX3.Focus()
            Exit Sub
        End If
        For intIdx = 1 To Len(strTelNo)
            If Not Char.IsDigit(Mid(strTelNo, intIdx, 1)) Then
                MsgBox("手机号只能是数字！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                TextBoxX3.Focus()
                Exit Sub
            End If
        Next
        m_strSubName = Trim(TextBoxX1.Text)
        m_strSubNo = Trim(TextBoxX2.Text)
        ' The stored number keeps any leading "0", because validation checked a copy with it
        ' removed.
        m_strSubTelNo = Trim(TextBoxX3.Text)
        m_strRemarks = Trim(TextBoxX4.Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
