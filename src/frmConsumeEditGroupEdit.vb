Public Class frmConsumeEditGroupEdit
    '批量入账中单个项目的单价与数量
    Public m_blnUpdateFlag As Boolean
    Public m_strSelItemName As String
    Public m_fltSelItemPrice As Double
    Public m_fltSelItemCount As Double
    Public m_blnCanModifyPrice As Boolean

    Private Sub frmConsumeEditGroupEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        LabelT1.Text = Trim(m_strSelItemName)
        TextBox1.Text = Trim(m_fltSelItemPrice.ToString)
        If m_fltSelItemCount = 0 Then m_fltSelItemCount = 1
        TextBox2.Text = Trim(m_fltSelItemCount.ToString)
        TextBox1.Enabled = m_blnCanModifyPrice
        RefreshValue()
    End Sub

    Private Sub RefreshValue()
        LabelT2.Text = Trim(Math.Round(main_ParamList.StringToDouble(TextBox1.Text) * main_ParamList.StringToDouble(TextBox2.Text), 2).ToString)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        RefreshValue()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltCount As Double = main_ParamList.StringToDouble(TextBox2.Text)
        If fltCount <= 0 Then
            ShowTostMessage(Me, "请输入项目数量！", 2000, True)
            TextBox2.Focus()
            Exit Sub
        End If
        If m_blnCanModifyPrice Then m_fltSelItemPrice = main_ParamList.StringToDouble(TextBox1.Text)
        m_fltSelItemCount = fltCount
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmConsumeEditGroupEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
