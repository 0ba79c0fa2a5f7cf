''' <summary>
''' Asks for the number of nights of a stay. The caller sets m_intDefDays before ShowDialog and
''' reads it back when m_blnUpdateFlag is True.
''' </summary>
Public Class frmCheckInEditDays
    Public m_blnUpdateFlag As Boolean
    Public m_intDefDays As Integer

    Private Sub frmCheckInEditDays_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmCheckInEditDays_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_blnUpdateFlag = False
        If m_intDefDays < 1 Then m_intDefDays = 1
        Me.IntegerInput1.Value = m_intDefDays
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A stay has at least one night.
        If Me.IntegerInput1.Value < 1 Then
            ShowTostMessage(Me, "入住天数至少为1天！", 1500, True)
            Exit Sub
        End If
        m_intDefDays = Me.IntegerInput1.Value
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
