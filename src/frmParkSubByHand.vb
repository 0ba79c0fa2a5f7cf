''' <summary>
''' Collects a reduction reason and reports it through the two public fields, which the caller reads
''' after the form closes. Button 2 or F1 accepts only non-blank text, storing it trimmed and
''' setting the flag; button 1 or Escape close with the flag left false as Load set it.
''' </summary>
Public Class frmParkSubByHand
    Public m_blnUpdateFlag As Boolean
    Public m_strRemarks As String
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_Renamed
        ' Trimming first makes whitespace-only input count as empty.
        If Trim(Me.TextBoxX1.Text).Length < 1 Then
            ShowTostMessage(Me, "请输入减免原因！", 1500, True)
            Me.TextBoxX1.Focus()
            Exit Sub
        End If
        m_strRemarks = Trim(Me.TextBoxX1.Text)
        ' The flag is set only after the reason is stored, so a true flag always comes with a
        ' reason.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmParkSubByHand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonX1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmParkSubByHand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBoxX1.Text = ""
        m_blnUpdateFlag = False
    End Sub

End Class
