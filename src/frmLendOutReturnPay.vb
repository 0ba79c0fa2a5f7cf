Option Strict Off
Option Explicit On
''' <summary>
''' A rented item comes back damaged or lost: the guest pays for it. The compensation (item price ×
''' count, which the clerk may change) is charged to the guest's room bill; the loan becomes damaged
''' (LendOutState 2) and the items leave the rental stock.
''' </summary>
Public Class frmLendOutReturnPay
    Public m_blnUpdateFlag As Boolean
    Public m_fltItemPrice As Double
    Public m_intItemCount As Integer
    Public m_strBListNo As String = ""
    Public m_strRoomNo As String = ""
    Public m_strOrderNo As String = ""
    Public m_strCustomName As String = ""
    Public m_strItemName As String = ""
    Public m_strListNo As String = ""

    Private Sub frmLendOutReturnPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        LabelX2.Text = Trim(m_strRoomNo) & "  " & Trim(m_strCustomName)
        LabelX4.Text = Trim(m_strItemName) & " × " & m_intItemCount.ToString
        TextBox1.Text = System.Math.Round(m_fltItemPrice * m_intItemCount, 2).ToString
    End Sub

    Private Sub frmLendOutReturnPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_
        Dim fltPay As Double
        Dim lngCBListNo As Long = 0
        If Not IsNumeric(Trim(TextBox1.Text)) OrElse CDbl(Trim(TextBox1.Text)) < 0 Then
            MsgBox("请输入正确的赔偿金额！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        fltPay = System.Math.Round(CDbl(Trim(TextBox1.Text)), 2)
        If MsgBox("确实要按损坏赔偿处理该物品吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        If fltPay > 0 Then
            lngCBListNo = frmLendOutReturn.LendOutChargeToRoom(m_strOrderNo, m_strBListNo, m_strRoomNo, m_strItemName, "物品赔偿", m_fltItemPrice, m_intItemCount, fltPay)
            If lngCBListNo <= 0 Then Exit Sub
        End If
        If frmLendOutReturn.LendOutClose(m_strListNo, 2, lngCBListNo, m_strItemName, m_intItemCount) Then
            WriteUsedInform("物品损坏赔偿:" & m_strItemName & ",房号:" & m_strRoomNo & "," & m_strOrderNo & ",赔偿:" & fltPay.ToString)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
