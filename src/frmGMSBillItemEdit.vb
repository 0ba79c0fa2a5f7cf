Option Strict Off
Option Explicit On
''' <summary>
''' One line of a central-supply request. While the request is registered (m_intDoType 1) the
''' requested count and remark are edited; once submitted (2) the supply side enters the count
''' sent and its unit price; in any other state (3) the line is only shown.
''' </summary>
Public Class frmGMSBillItemEdit
    ''' <summary>
    ''' Callers read this flag after the form closes. It is True only when Button1 has accepted
    ''' every number; Load and Button2 both set it back to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strItemNo As String = ""
    Public m_strItemName As String = ""
    Public m_strItemUnite As String = ""
    ''' <summary>
    ''' The public fields are filled by the caller before the form is shown. When m_blnUpdateFlag is
    ''' True, they hold the accepted values after it closes.
    ''' </summary>
    Public m_fltItemCount As Double
    Public m_fltItemSendCount As Double
    Public m_strItemRemarks As String = ""
    Public m_fltItemPrice As Double
    Public m_intDoType As Integer

    Private Sub frmGMSBillItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        LabelX2.Text = Trim(m_strItemNo) & " " & Trim(m_strItemName) & " (" & Trim(m_strItemUnite) & ")"
        TextBox1.Text = m_fltItemCount.ToString
        TextBox2.Text = m_fltItemSendCount.ToString
        TextBox3.Text = m_fltItemPrice.ToString
        TextBox4.Text = Trim(m_strItemRemarks)
        ' Any m_intDoType other than 1 or 2 disables every input and Button1, which makes the form
        ' read-only.
        TextBox1.Enabled = (m_intDoType = 1)
        TextBox4.Enabled = (m_intDoType = 1 Or m_intDoType = 2)
        TextBox2.Enabled = (m_intDoType = 2)
        TextBox3.Enabled = (m_intDoType = 2)
        Button1.Enabled = (m_intDoType = 1 Or m_intDoType = 2)
    End Sub

    Private Sub frmGMSBillItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the cancel handler, so leaving by Escape always reports no update.
        If e.KeyCode = Keys.Escape Then Call Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Blank, non-numeric or negative text fails; zero passes. On failure the message names the
    ''' field, focus moves to that box, and r_fltValue keeps its previous value.
    ''' </summary>
    Private Function ReadNumber(ByVal p_txt As DevComponents.DotNetBar.Controls.TextBoxX, ByVal p_strName As String, ByRef r_fltValue As Double) As Boolean
        If Not IsNumeric(Trim(p_txt.Text)) OrElse CDbl(Trim(p_txt.Text)) < 0 Then
            MsgBox("请输入正确的" & p_strName & "！", MsgBoxStyle.Exclamation, "提示")
            p_txt.Focus()
            Return False
        End If
        r_fltValue = CDbl(Trim(p_txt.Text))
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltCount, fltSend, fltPrice As Double
        If Button1.Enabled = False Then Exit Sub
        ' All three boxes are checked in both editable states, including disabled ones. A loaded
        ' value that is not a non-negative number therefore blocks saving.
        If ReadNumber(TextBox1, "申报数量", fltCount) = False Then Exit Sub
        If ReadNumber(TextBox2, "配送数量", fltSend) = False Then Exit Sub
        If ReadNumber(TextBox3, "单价", fltPrice) = False Then Exit Sub
        ' Only state 1 demands a count above zero; in state 2 a count of zero still passes.
        If m_intDoType = 1 And fltCount <= 0 Then
            MsgBox("申报数量必须大于零！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' Fields change only after every check passes, so a rejected save leaves the caller's
        ' values as they were.
        m_fltItemCount = fltCount
        m_fltItemSendCount = fltSend
        m_fltItemPrice = fltPrice
        m_strItemRemarks = Trim(TextBox4.Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub
End Class
