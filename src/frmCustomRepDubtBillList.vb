' Written for this build: frmCustomInform (report 5) opens it for one corporate customer
' (m_strCListNo = TR_Custom_Inform.ListNo): the customer's charged bills in TR_Custom_Dubt_List
' between two dates, with their total.
Public Class frmCustomRepDubtBillList

    ''' <summary>
    ''' Set by the caller before the form is shown. RefreshBillList passes it through Val and then
    ''' CLng, so leading digits are kept ("12abc" gives 12) and text with no leading number becomes
    ''' 0.
    ''' </summary>
    Public m_strCListNo As String
    ''' <summary>
    ''' Used only in the caption, the label and the print subtitle. The query relies on m_strCListNo
    ''' alone.
    ''' </summary>
    Public m_strCustomNo As String
    Public m_strCustomName As String

    Private Sub frmCustomRepDubtBillList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.Text = "客户消费明细表:" & Trim(m_strCustomNo) & "|" & Trim(m_strCustomName)
        LabelX1.Text = "客户:" & Trim(m_strCustomNo) & "|" & Trim(m_strCustomName)
        ' The default range runs from the first day of the current month to today, using the local
        ' clock. On the 15th, for example, it covers the 1st to the 15th.
        DateTime1.Value = New Date(Now.Year, Now.Month, 1)
        DateTime2.Value = Now.Date
        Call RefreshBillList()
    End Sub

    Private Sub frmCustomRepDubtBillList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as ButtonX3.
        If e.KeyCode = Keys.Escape Then ButtonX3_Click(sender, e)
    End Sub

    Private Sub frmCustomRepDubtBillList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Errors from either sizing line are ignored, so the second line still runs if the first
        ' fails.
        On Error Resume Next
        ' The right margin matches ListView1.Left, and the bottom margin is 6. For example, client
        ' width 800 with Left 10 gives a width of 780.
        ListView1.Width = Me.ClientSize.Width - ListView1.Left * 2
        ListView1.Height = Me.ClientSize.Height - ListView1.Top - 6
    End Sub

    ''' <summary>
    ''' Lists the customer's charges (ScoreValue) from the start of the first day to the end of the
    ''' second, oldest first, with a total row "合计:" at the end.
    ''' </summary>
    Friend Sub RefreshBillList()
        On Error GoTo L0
        Dim i As Integer
        Dim m_itmX As ListViewItem
        Dim dblValue As Double, dblSum As Double
        Dim intCount As Integer
        ListView1.Items.Clear()
        dblSum = 0
        intCount = 0
        sqlstr = "SELECT TradeTime,OrderNo,ScoreValue,DepartName,ManName,TradeMan,HangState,InvoiceFlag,Remarks FROM TR_Custom_Dubt_List"
        ' Rows with a ScoreValue of zero are left out. Both date bounds are inclusive, from
        ' midnight of the first day to 23:59:59 of the second.
        sqlstr = sqlstr & " WHERE CustomListNo=" & Trim(CLng(Val(m_strCListNo)).ToString) & " AND ScoreValue<>0"
        sqlstr = sqlstr & " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & " 00:00:00' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        sqlstr = sqlstr & " ORDER BY TradeTime ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' With no rows the loop is skipped, but the total row is still added, showing "0笔"
                ' and 0.
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    With mds.Tables(0).Rows(i)
                        m_itmX = New ListViewItem
                        If Not IsDBNull(.Item("TradeTime")) Then
                            m_itmX.Text = CDate(.Item("TradeTime")).ToString("yyyy-MM-dd HH:mm")
                        Else
                            m_itmX.Text = " "
                        End If
                        m_itmX.SubItems.Add(Trim(.Item("OrderNo").ToString))
                        ' The parsed value feeds both the running sum and the amount column.
                        dblValue = main_ParamList.StringToDouble(.Item("ScoreValue").ToString)
                        dblSum = dblSum + dblValue
                        m_itmX.SubItems.Add(Trim(dblValue.ToString))
                        m_itmX.SubItems.Add(Trim(.Item("DepartName").ToString))
                        m_itmX.SubItems.Add(Trim(.Item("ManName").ToString))
                        m_itmX.SubItems.Add(Trim(.Item("TradeMan").ToString))
                        ' A HangState above zero shows "已清". Any other value shows "未清".
                        If main_ParamList.StringToLong(.Item("HangState").ToString) > 0 Then
                            m_itmX.SubItems.Add("已清")
                        Else
                            m_itmX.SubItems.Add("未清")
                        End If
                        If main_ParamList.StringToLong(.Item("InvoiceFlag").ToString) > 0 Then
                            m_itmX.SubItems.Add("√")
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        m_itmX.SubItems.Add(Trim(.Item("Remarks").ToString))
                        ListView1.Items.Add(m_itmX)
                        intCount = intCount + 1
                    End With
                Next
            End If
            mds.Clear()
        End If
        ' The total row is added even when the query returned nothing. Three rows of 10.5, 20.25
        ' and 5 give "3笔" and 35.75.
        m_itmX = New ListViewItem
        m_itmX.Text = "合计:"
        m_itmX.SubItems.Add(Trim(intCount.ToString) & "笔")
        m_itmX.SubItems.Add(Trim(Math.Round(dblSum, 2).ToString))
        m_itmX.BackColor = Color.MistyRose
        ListView1.Items.Add(m_itmX)
        Exit Sub
' Rows added before the error stay in the list, but the total row is not added.
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Only the dates are compared, so a start and end on the same day are accepted.
        If DateTime2.Value.Date < DateTime1.Value.Date Then
            MsgBox("结束日期不能早于开始日期！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Call RefreshBillList()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frm As New frmListViewPrintSet
        ' The print dialog receives the ListView itself, so the total row is printed as well.
        frm.m_objListView = ListView1
        frm.m_strReportTitle = "客户消费明细表"
        frm.m_strReportSubTitle = "客户:" & Trim(m_strCustomNo) & "|" & Trim(m_strCustomName) & ",日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & _
                                  ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

End Class
