' Shows the items of one recharge plan and lets the user pick one, handing the chosen amount back
' through public fields. The caller sets m_strPayCaseListNo before showing the form. After the
' form closes, the caller reads m_blnUpdateFlag and m_fltSelPayVal. The OK button, F1 and a
' double-click all go through Button1_Click, while Escape and the close button leave the flag
' False. Runtime errors are cleared and ignored.
Option Strict Off
Option Explicit On
Public Class frmSelectPayForCase

    '功能：选择充值方式

    '变量
    Public m_strPayCaseListNo As String   '充值方案编号
    ''' <summary>
    ''' Parsed from the first column of the chosen row, so it is the pay amount without the free
    ''' amount; stays 0 if nothing was chosen.
    ''' </summary>
    Public m_fltSelPayVal As Double        '选择的充值金额
    ''' <summary>
    ''' Becomes True only after a row is confirmed, so the caller should check it before using
    ''' m_fltSelPayVal.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean     '数据更新标志

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '关闭窗口       

        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing, and leaves the form open, unless a row is selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '选择充值方案

        On Error GoTo hE

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' For a row with pay 100 and free 20, this gives 100, not 120.
                m_fltSelPayVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).Text)
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If

        Exit Sub
hE:
        Err.Clear()

    End Sub

    Private Sub frmSelectPayForCase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '按键响应

        On Error GoTo hE

        ' The same handler runs for the keyboard, the mouse and the button, so selection rules
        ' live only in Button1_Click.
        If e.KeyCode = Keys.F1 Then    '确定关闭
            Call Button1_Click(sender, e)
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
            Exit Sub
        End If

        Exit Sub
hE:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' A blank plan number becomes "0", and the outputs are reset so a reused form never carries an
    ''' earlier choice.
    ''' </summary>
    Private Sub frmSelectPayForCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '窗体加载

        If Trim(m_strPayCaseListNo) = "" Then
            m_strPayCaseListNo = "0"
        End If

        m_fltSelPayVal = 0
        m_blnUpdateFlag = False
        Call RefreshItemList()

    End Sub

    Private Sub RefreshItemList()

        '加载充值方案明细
        On Error GoTo hE
        Dim lngMainLen As Long, lngMainId As Long
        Dim fltPayVal As Double, fltFreeVal As Double
        Dim lvwitem As ListViewItem, lngSelIndex As Integer

        ' Remembers the selected row so it can be restored after the reload; with no selection,
        ' the first row gets selected.
        If ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = ListView1.SelectedItems(0).Index
        Else
            lngSelIndex = 0
        End If

        ListView1.Items.Clear()
        ' Val turns the plan number into a number, so text that is not numeric becomes 0. Rows for
        ' the selected chain and rows with an empty chain are both listed, and apostrophes are
        ' doubled to keep the chain literal intact.
        sqlstr = "SELECT ListNo,ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No FROM VIP_PayForCaseItem Where CListNo=" & Val(m_strPayCaseListNo) & " And (Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "' OR Chain_No='') Order By Chain_No ASC,ItemPayVal ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngMainLen = mds.Tables(0).Rows.Count
                If lngMainLen > 0 Then
                    lngMainLen = lngMainLen - 1
                    For lngMainId = 0 To lngMainLen
                        lvwitem = New ListViewItem
                        ' A null pay or free amount is shown as 0 and counts as 0 in the total.
                        If Not IsDBNull(mds.Tables(0).Rows(lngMainId).Item("ItemPayVal")) Then
                            fltPayVal = CType(mds.Tables(0).Rows(lngMainId).Item("ItemPayVal"), Double)
                        Else
                            fltPayVal = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngMainId).Item("ItemFreeVal")) Then
                            fltFreeVal = CType(mds.Tables(0).Rows(lngMainId).Item("ItemFreeVal"), Double)
                        Else
                            fltFreeVal = 0
                        End If
                        lvwitem.Text = Trim(fltPayVal.ToString)
                        lvwitem.SubItems.Add(Trim(fltFreeVal.ToString))
                        ' The third column is pay plus free, e.g. 100 + 20 shows 120.
                        lvwitem.SubItems.Add(Trim((fltPayVal + fltFreeVal).ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(lngMainId).Item("Send_IntegVal")) Then
                            ' Reuses fltPayVal for the points value; the pay column was already
                            ' written above.
                            fltPayVal = CType(mds.Tables(0).Rows(lngMainId).Item("Send_IntegVal"), Double)
                            lvwitem.SubItems.Add(Trim(fltPayVal.ToString))
                        Else
                            lvwitem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngMainId).Item("ListNo")) Then
                            ' The Tag holds the item's ListNo, or "0" when it is null.
                            lvwitem.Tag = mds.Tables(0).Rows(lngMainId).Item("ListNo").ToString
                        Else
                            lvwitem.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngMainId).Item("Chain_No")) Then
                            lvwitem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(lngMainId).Item("Chain_No"), String)))
                        Else
                            lvwitem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(lvwitem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old index is restored only if it still exists; if row 3 was selected and only 2 rows
        ' remain, nothing is selected.
        If ListView1.Items.Count > lngSelIndex Then
            ListView1.Items.Item(lngSelIndex).Selected = True
        End If

        Exit Sub

hE:
        Err.Clear()

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        '双击选择

        On Error GoTo hE

        Call Button1_Click(sender, e)

        Exit Sub
hE:
        Err.Clear()


    End Sub

End Class
