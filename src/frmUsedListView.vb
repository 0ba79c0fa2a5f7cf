''' <summary>
''' Shows caller-supplied text in a text box, trimmed on load, and closes through Button2 or the
''' Escape key.
''' </summary>
Public Class frmUsedListView
    ''' <summary>
    ''' Must be set before the form loads, since it is copied into the text box only once.
    ''' </summary>
    Public m_strText As String
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub frmUsedListView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape reuses the close button's handler, so both paths close the form the same way.
            Button2_Click(sender, e)
        End If
    End Sub
    Private Sub frmUsedListView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Trim strips only leading and trailing spaces, so " a b " displays as "a b".
        TextBoxX1.Text = Trim(m_strText)
    End Sub
End Class
