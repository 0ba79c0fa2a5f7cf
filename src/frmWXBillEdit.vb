''' <summary>
''' Shows one bill, chosen by m_strBillNo, and lets the user move it on by one state. On load, the
''' bill's header row from WX_Bill_Inform fills labels LabelT1 to LabelT14, and its lines from
''' WX_Bill_Item fill ListView1. The stored state then decides which action button is enabled:
''' Button1 cancels an unpaid bill (0 to 4) and Button3 marks a paid bill as shipped (1 to 2). Each
''' update checks the expected current state in its WHERE clause, logs through WriteUsedInform, sets
''' m_blnUpdateFlag and closes the form. Every handler clears runtime errors and exits silently.
''' </summary>
Public Class frmWXBillEdit

    ''' <summary>
    ''' Must be set before the form loads, because both loaders and both updates read it. It is
    ''' trimmed and has single quotes doubled every time it goes into SQL.
    ''' </summary>
    Public m_strBillNo As String    '交款单号
    ''' <summary>
    ''' Load resets this to False, and only a successful cancel or ship sets it to True. It is still
    ''' readable on the form instance after Close.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmWXBillEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error skips straight to ErrH, so a failure partway leaves the labels and
        ' list partly filled and the form still open.
        On Error GoTo ErrH

        ' The header must load before the flag reset, because it also sets which buttons are
        ' enabled.
        InitWXBillInform()

        RefreshItemList()

        m_blnUpdateFlag = False

        Exit Sub
ErrH:
        Err.Clear()
    End Sub
    Private Sub frmWXBillEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the Close button's handler, so it closes without any update.
            Button2_Click(sender, e)
        End If
    End Sub
    Private Sub InitWXBillInform()
        On Error GoTo ErrH

        Dim intState As Integer
        Dim dtePaymentDate As Date
        Dim dblPayForValue As Double
        Dim intItemCount As Integer
        Dim strState As String

        ' Every label is blanked first, so a missing bill or a NULL column shows empty instead of
        ' keeping old text.
        LabelT1.Text = ""         '单号
        LabelT2.Text = ""         '状态

        LabelT3.Text = ""    '会员
        LabelT4.Text = ""    '数量
        LabelT5.Text = ""    '金额
        LabelT6.Text = ""    '支付时间
        LabelT7.Text = ""    '付款方式

        LabelT8.Text = ""                        '发货时间
        LabelT9.Text = ""       '发货人
        LabelT10.Text = ""    '完成时间
        LabelT11.Text = ""       '完成人
        LabelT12.Text = ""                           '联系电话
        LabelT13.Text = ""                           '联系人
        LabelT14.Text = ""               '收货地址

        ' The state defaults to 0, so a bill with no matching row is treated as unpaid for button
        ' enabling.
        intState = 0
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        ' Quotes are doubled before the number is embedded, so O'1 becomes O''1 inside the
        ' literal.
        sqlstr = "SELECT * FROM WX_Bill_Inform Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first returned row is read, even if several rows share the bill number.
                If mds.Tables(0).Rows.Count > 0 Then
                    '单号
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Bill_No")) Then
                        Me.LabelT1.Text = Trim(mds.Tables(0).Rows(0)("Bill_No"))
                    End If

                    '状态
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then
                        intState = CInt(mds.Tables(0).Rows(0)("BillState"))
                    Else
                        intState = 0
                    End If
                    ' Mapping: 1 is paid, 2 is shipped, 3 is completed, 4 is cancelled. Any other
                    ' value, including 0 or NULL, displays as unpaid.
                    Select Case intState
                        Case 1
                            strState = "已支付"
                        Case 2
                            strState = "已发货"
                        Case 3
                            strState = "已完成"
                        Case 4
                            strState = "已取消"
                        Case Else
                            strState = "未支付"
                    End Select
                    Me.LabelT2.Text = strState

                    '会员
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sub_No")) Then
                        Me.LabelT3.Text = Trim(mds.Tables(0).Rows(0)("Sub_No"))
                    End If

                    '数量
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemCount")) Then
                        intItemCount = CInt(mds.Tables(0).Rows(0)("ItemCount"))
                    Else
                        intItemCount = 0
                    End If
                    ' A NULL count is shown as 0.
                    Me.LabelT4.Text = Trim(intItemCount.ToString)

                    '金额
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemValue")) Then
                        dblPayForValue = CDbl(mds.Tables(0).Rows(0)("ItemValue"))     '金额
                    Else
                        dblPayForValue = 0
                    End If
                    ' NULL shows 0. Other values use the default Double formatting, so a stored
                    ' 12.50 appears as 12.5.
                    Me.LabelT5.Text = Trim(dblPayForValue.ToString)

                    '支付时间
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PayForTime")) Then
                        ' dtePaymentDate is reused for the payment, ship and finish times. Each
                        ' one is formatted with a 24-hour clock, for example 2024-03-05 14:07:09.
                        dtePaymentDate = CDate(mds.Tables(0).Rows(0)("PayForTime"))
                        Me.LabelT6.Text = dtePaymentDate.ToString("yyyy-MM-dd HH:mm:ss")
                    End If

                    '付款方式
                    If Not IsDBNull(mds.Tables(0).Rows(0)("PayForType")) Then
                        Me.LabelT7.Text = Trim(mds.Tables(0).Rows(0)("PayForType"))
                    End If

                    '发货时间
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SendOutTime")) Then
                        dtePaymentDate = CDate(mds.Tables(0).Rows(0)("SendOutTime"))
                        Me.LabelT8.Text = dtePaymentDate.ToString("yyyy-MM-dd HH:mm:ss")
                    End If

                    '发货人
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SendOutMan")) Then
                        Me.LabelT9.Text = Trim(mds.Tables(0).Rows(0)("SendOutMan"))
                    End If

                    '完成时间
                    If Not IsDBNull(mds.Tables(0).Rows(0)("FinishTime")) Then
                        dtePaymentDate = CDate(mds.Tables(0).Rows(0)("FinishTime"))
                        Me.LabelT10.Text = dtePaymentDate.ToString("yyyy-MM-dd HH:mm:ss")
                    End If

                    '完成人
                    If Not IsDBNull(mds.Tables(0).Rows(0)("FinishMan")) Then
                        Me.LabelT11.Text = Trim(mds.Tables(0).Rows(0)("FinishMan"))
                    End If

                    '联系电话
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ReceiveTel")) Then
                        Me.LabelT12.Text = Trim(mds.Tables(0).Rows(0)("ReceiveTel"))
                    End If

                    '联系人
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ReceiveMan")) Then
                        Me.LabelT13.Text = Trim(mds.Tables(0).Rows(0)("ReceiveMan"))
                    End If

                    '收货地址
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ReceiveAddr")) Then
                        Me.LabelT14.Text = Trim(mds.Tables(0).Rows(0)("ReceiveAddr"))
                    End If
                End If
            End If
            ' The shared data set is emptied after reading, so the next query starts from no
            ' leftover rows.
            mds.Clear()
        End If

        ' These two checks mirror the WHERE BillState conditions in Button1_Click (state 0) and
        ' Button3_Click (state 1). A paid bill therefore can't be cancelled here, and an unpaid
        ' one can't be shipped.
        If intState = 0 Then
            Me.Button1.Enabled = True
        Else
            Me.Button1.Enabled = False
        End If

        If intState = 1 Then
            Me.Button3.Enabled = True
        Else
            Me.Button3.Enabled = False
        End If

        ' This runs after the state rules, so a missing permission can only disable buttons, never
        ' enable them.
        If GetUserLimits("men_bar577") = False Then
            Me.Button1.Enabled = False
            Me.Button3.Enabled = False
        End If

        Exit Sub
ErrH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the item list from the database and reselects the row at the previously selected
    ''' position.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo ErrH

        Dim ItemX As ListViewItem
        Dim TempValue As Double
        Dim NextIndex As Integer
        Dim ItemCount As Double
        Dim ItemData(1) As Double
        Dim i As Long

        ' With nothing selected, NextIndex stays 0, so the first row becomes selected after the
        ' reload if there is one.
        NextIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            NextIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' ItemData(0) accumulates total quantity and ItemData(1) accumulates total line amount
        ' across the loop.
        For i = 0 To 1
            ItemData(i) = 0
        Next i

        ' The line amount is computed in SQL as price times count, e.g. 3.5 × 4 gives 14. A NULL
        ' price or count makes ItemValue NULL, which shows as a blank cell.
        sqlstr = "SELECT ListNo,Item_No,Item_Name,wxitemtype,Item_Unite,Item_Price,Item_Count,(Item_Price * Item_Count)AS ItemValue,Remarks FROM WX_Bill_Item Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "'"
        sqlstr = sqlstr & "Order By Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim Records1 As Long
                Records1 = mds.Tables(0).Rows.Count
                If Records1 > 0 Then
                    ' The loop bound is inclusive, so it is reduced by one to index rows 0 to
                    ' Count-1.
                    Records1 = Records1 - 1
                    For i = 0 To Records1
                        ItemX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_No")) Then
                            ItemX.Text = Trim(mds.Tables(0).Rows(i)("Item_No"))
                        Else
                            ' Every NULL becomes a single space, so each row always gets eight
                            ' cells and the columns stay aligned.
                            ItemX.Text = " "                        '项目编号
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))    '项目名称
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("wxitemtype")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("wxitemtype")))    '项目类型
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Unite")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Unite")))     '单位
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Price")) Then
                            TempValue = CDbl(mds.Tables(0).Rows(i)("Item_Price"))           '单价
                            ItemX.SubItems.Add(Trim(CStr(TempValue)))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Count")) Then
                            ItemCount = CDbl(mds.Tables(0).Rows(i)("Item_Count"))       '数量
                            ItemData(0) = ItemData(0) + ItemCount
                            ItemX.SubItems.Add(ItemCount.ToString)
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ItemValue")) Then
                            TempValue = CDbl(mds.Tables(0).Rows(i)("ItemValue"))
                            ItemData(1) = ItemData(1) + TempValue
                            ItemX.SubItems.Add(TempValue.ToString)          '金额
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Remarks")) Then
                            ItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Remarks")))
                        Else
                            ItemX.SubItems.Add(" ")
                        End If
                        ' ListNo is kept in Tag as text. A NULL ListNo turns into an empty string
                        ' through DBNull.ToString.
                        ItemX.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)

                        Me.ListView1.Items.Add(ItemX)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' If the list now has fewer rows than the old index, nothing is selected.
        If Me.ListView1.Items.Count > NextIndex Then
            Me.ListView1.Items(NextIndex).Selected = True
        End If

        ItemX = Nothing
        Exit Sub
ErrH:
        ItemX = Nothing
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrH

        ' Answering No leaves the database and m_blnUpdateFlag untouched.
        If MsgBox("确实要设置订单为 取消 吗？", MsgBoxStyle.Question + vbYesNo, "提示") = MsgBoxResult.No Then Exit Sub

        ' The BillState=0 condition means a bill whose state changed since the form loaded is left
        ' as it is. FinishTime comes from the database server's clock, and FinishMan is the
        ' logged-in user name, quote-escaped.
        sqlstr = "Update WX_Bill_Inform Set BillState=4,FinishTime=GetDate(),FinishMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And BillState=0"
        ' The log entry, flag and close happen only when RunCommSql returns True; otherwise the
        ' form stays open.
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("微信订单取消:" & m_strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
ErrH:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '设置已发货状态
        On Error GoTo ErrH

        ' Answering No returns before any update.
        If MsgBox("确实要设置订单为 已发货 状态 吗？", MsgBoxStyle.Question + vbYesNo, "提示") = MsgBoxResult.No Then Exit Sub

        ' Mirrors the cancel update, but requires state 1 and records SendOutTime from the server
        ' clock and SendOutMan as the current user.
        sqlstr = "Update WX_Bill_Inform Set BillState=2,SendOutTime=GetDate(),SendOutMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' Where Bill_No='" & Replace(Trim(m_strBillNo), "'", "''") & "' And BillState=1"
        ' As with cancel, the flag and close follow only a True result from RunCommSql.
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("微信订单设置已发货:" & m_strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
ErrH:
        Err.Clear()
    End Sub
End Class
