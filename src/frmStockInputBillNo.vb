Option Strict Off
Option Explicit On
''' <summary>
''' Asks for a stock bill to open next: a system bill number or an original order number of the
''' current chain. m_intBillTypeID 1 looks among goods-in bills (TradeType 0 or 2), 2 among
''' goods-out bills (TradeType 1 or 3). Gives back the bill number and whether to open it read-only.
''' </summary>
Public Class frmStockInputBillNo
    Public m_blnUpdateFlag As Boolean
    Public m_blnReadOnlyFlag As Boolean
    Public m_strSelBillNo As String = ""
    ''' <summary>
    ''' A value of 2 picks goods-out bills; any other value searches goods-in bills.
    ''' </summary>
    Public m_intBillTypeID As Integer

    Private Sub frmStockInputBillNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        ' Prefills with the caller's last bill number.
        TextBox1.Text = Trim(m_strSelBillNo)
    End Sub

    Private Sub frmStockInputBillNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        ' Quotes are doubled so the text can sit inside SQL literals; the empty check runs after
        ' trimming.
        Dim strNo As String = Replace(Trim(TextBox1.Text), "'", "''")
        Dim strBillNo As String = ""
        If strNo = "" Then
            MsgBox("请输入单据号！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        sqlstr = "SELECT Bill_No FROM TR_Stock_Bill WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If m_intBillTypeID = 2 Then
            sqlstr = sqlstr & " AND (TradeType=1 OR TradeType=3)"
        Else
            ' Bills with no TradeType are counted as goods-in.
            sqlstr = sqlstr & " AND (TradeType=0 OR TradeType=2 OR TradeType IS NULL)"
        End If
        ' The input may be either the system number or the original order number. Rows are sorted
        ' by descending bill number and row 0 wins, so if bills 0005 and 0012 share an order
        ' number, 0012 is opened.
        sqlstr = sqlstr & " AND (Bill_No='" & strNo & "' OR OrderNo='" & strNo & "') ORDER BY Bill_No DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                strBillNo = Trim(mds.Tables(0).Rows(0).Item("Bill_No").ToString)
            End If
            mds.Clear()
        End If
        ' No match, or a failed query, leaves the number empty; a message shows and the dialog
        ' stays open.
        If strBillNo = "" Then
            MsgBox("没有找到该单据！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Exit Sub
        End If
        m_strSelBillNo = strBillNo
        ' Read-only is taken only from the checkbox at confirm time.
        m_blnReadOnlyFlag = CheckBoxX1.Checked
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err_Handle:
        ' Errors are swallowed and the dialog stays open.
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub
End Class
