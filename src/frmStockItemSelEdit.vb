Option Strict Off
Option Explicit On
''' <summary>
''' One item line of a stock bill: shows the item and its stock on hand in the bill's warehouse,
''' and takes the quantity and the unit price. m_intBillTypeID 0 is a goods-in line (the price is
''' the purchase price), 1 a goods-out line and 4 a transfer line (both priced at the item's
''' average cost when none is given, and held to the stock on hand).
''' </summary>
Public Class frmStockItemSelEdit
    Public m_blnUpdateFlag As Boolean
    Public m_strItemNo As String = ""
    Public m_strItemName As String = ""
    Public m_strItemUnite As String = ""
    Public m_strItemSpec As String = ""
    ''' <summary>
    ''' Kept as text and read with Val, so blank text counts as a price of 0.
    ''' </summary>
    Public m_strItemPrice As String = "0"
    Public m_fltItemCount As Double
    Public m_blnItemFlag As Boolean
    Public m_blnModifyFlag As Boolean
    Public m_blnNewItemFlag As Boolean
    Public m_strStockName As String = ""
    Public m_intBillTypeID As Integer
    ''' <summary>
    ''' Stock on hand, shown on LabelX8 after the GetItemAvgPrice call and checked against the
    ''' quantity on confirm.
    ''' </summary>
    Private m_fltStockCount As Double

    Private Sub frmStockItemSelEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        Dim fltAvgPrice As Double
        m_blnUpdateFlag = False
        LabelX2.Text = Trim(m_strItemNo)
        LabelX4.Text = Trim(m_strItemName)
        LabelX6.Text = Trim(m_strItemUnite) & "  " & Trim(m_strItemSpec)
        fltAvgPrice = GetItemAvgPrice(True, Trim(m_strItemNo), Trim(m_strStockName), m_fltStockCount)
        ' Shows the warehouse, the stock count and the average price to 2 places in brackets, e.g.
        ' "Main  12  (3.50)".
        LabelX8.Text = Trim(m_strStockName) & "  " & m_fltStockCount.ToString & "  (" & fltAvgPrice.ToString("F2") & ")"
        ' Only goods-out and transfer lines with no price take the average cost. For example, a
        ' price of "0" with an average of 3.5 shows 3.5, while a price already given is kept.
        If m_intBillTypeID <> 0 And Val(m_strItemPrice) = 0 Then m_strItemPrice = fltAvgPrice.ToString
        TextBox1.Text = m_fltItemCount.ToString
        TextBox2.Text = Val(m_strItemPrice).ToString
        ' The price can be edited only when the caller sets m_blnItemFlag.
        TextBox2.Enabled = m_blnItemFlag
        TextBox1.SelectAll()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmStockItemSelEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter in the quantity box moves on to the price when the price is editable;
            ' otherwise it confirms.
            If TextBox1.Focused And TextBox2.Enabled Then
                TextBox2.Focus()
            Else
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltCount As Double
        Dim fltPrice As Double
        ' The quantity must be a number above 0. The price check below allows 0.
        If Not IsNumeric(Trim(TextBox1.Text)) OrElse CDbl(Trim(TextBox1.Text)) <= 0 Then
            MsgBox("请输入正确的数量！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(Trim(TextBox2.Text)) OrElse CDbl(Trim(TextBox2.Text)) < 0 Then
            MsgBox("请输入正确的单价！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Sub
        End If
        fltCount = CDbl(Trim(TextBox1.Text))
        fltPrice = CDbl(Trim(TextBox2.Text))
        ' Only non-goods-in lines are checked. With 5 in stock and 8 entered, the clerk is asked,
        ' and answering Yes keeps the shortfall.
        If m_intBillTypeID <> 0 And fltCount > m_fltStockCount Then
            If MsgBox("当前库存数为:" & m_fltStockCount.ToString & ",库存不足,是否继续？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        End If
        m_fltItemCount = fltCount
        ' The price goes back as text, in the same form the caller supplied it.
        m_strItemPrice = fltPrice.ToString
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub
End Class
