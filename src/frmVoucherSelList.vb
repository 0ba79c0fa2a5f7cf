''' <summary>
''' A picker dialog that lists vouchers in state 0 between two dates, optionally narrowed to one
''' type, and copies the checked ones into a ListView owned by the caller. Load reads the server
''' date and sets a three-day window, then fills the type combo and the list. Button1 or F1 moves
''' the checked rows through AddItemToTemp into m_lvListView, which skips numbers already present.
''' If anything was added it sets m_blnUpdateFlag and closes. Both queries share the outer mds and
''' sqlstr variables, and every handler clears its errors silently.
''' </summary>
Public Class frmVoucherSelList
    ''' <summary>
    ''' Becomes True only in Button1_Click, and only when at least one row was added, so the caller
    ''' can read it after the form closes to know its list changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean       '是否该变FLAG
    ''' <summary>
    ''' Must be assigned by the caller before Button1 is used; if it is Nothing, AddItemToTemp fails
    ''' into its handler and adds nothing. Each row needs at least two columns because column 1 is
    ''' compared against voucher numbers.
    ''' </summary>
    Public m_lvListView As ListView         'listview 指针;;;用于电子券结算界面,所选最后未添加到listview 的数据
    Private m_datServerTime As Date         '服务器当前时间

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Escape acts like the Close button. F1 acts like Button1, but only while Button1 is enabled,
    ''' so disabling that button also blocks the shortcut.
    ''' </summary>
    Private Sub frmVoucherSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmVoucherSelList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        m_datServerTime = GetServerDate()
        ' The default window starts at midnight three days before the server's date.
        DateTime1.Value = m_datServerTime.Date.AddDays(-3)                      '日期设置为3天前
        ' 23.99 hours is 23:59:24 on the server date. RefreshVoucherList keeps only the date part
        ' and appends 23:59:59 itself.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)          '设置为当天23.59
        '------------------------------------------------------------------------
        InitBasic()
        Call RefreshVoucherList()

        m_blnUpdateFlag = False
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the "&lt;所有&gt;" sentinel followed by every Item_Type in ListNo order.
    ''' A null type is added as an empty entry. If an error occurs, the combo keeps what was added
    ''' so far, and the text is not reset to the sentinel.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo err_
        Dim lngI As Long, lngPP As Long
        Dim strListNo As String = ""

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        '------------------------------------------------------------------------
        sqlstr = "Select Item_Type FROM TR_Vouchers_Type ORDER BY ListNo ASC"
        ' mds is the shared result variable that RefreshVoucherList reuses; it is cleared after
        ' reading.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngPP = mds.Tables(0).Rows.Count
                If lngPP > 0 Then
                    lngPP = lngPP - 1
                    For lngI = 0 To lngPP
                        If IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Type")) = False Then
                            strListNo = Trim(CStr(mds.Tables(0).Rows(lngI).Item("Item_Type")))
                        Else
                            strListNo = ""
                        End If
                        ComboBox1.Items.Add(strListNo)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = "<所有>"
        '-----------------------------------
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from TR_Vouchers_Item using the current date range and type. The columns
    ''' are number, type, value, days, state label, trade date and Sub_No, and each row's Tag holds
    ''' ListNo. Button1_Click relies on this column order, reading SubItems(1) and SubItems(2).
    ''' </summary>
    Private Sub RefreshVoucherList()
        On Error GoTo err_
        Dim datTmp As Date, lngI As Long, lngPP As Long
        Dim curMoney As Double, strState As String
        Dim intIndex As Integer
        Dim strDate1 As String, strDate2 As String
        Dim olvItem As ListViewItem

        intIndex = 0
        ' Remembers the selected row's position so it can be re-selected after reloading. It
        ' defaults to row 0, so a fresh load selects the first row.
        If ListView1.SelectedItems.Count > 0 Then intIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        strDate1 = DateTime1.Value.ToString("yyyy-MM-dd")
        ' Extending the end date makes the whole last day count. For example, a range of 2 to 5
        ' compares TradeTime up to "…-05 23:59:59" rather than midnight on the 5th.
        strDate2 = DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        sqlstr = "Select * From TR_Vouchers_Item Where TradeTime>='" + strDate1 + "' And TradeTime<='" + strDate2 + "'"
        ' The sentinel means no type filter. Single quotes in a type are doubled so that they stay
        ' inside the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND Item_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        ' Only rows with Item_State = 0 are listed, with the highest Item_No first.
        sqlstr = sqlstr & " And Item_State=0 Order By Item_No DESC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngI = mds.Tables(0).Rows.Count
                If lngI > 0 Then
                    lngI = lngI - 1
                    For lngPP = 0 To lngI
                        olvItem = New System.Windows.Forms.ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Item_No")) = False Then
                            olvItem.Text = Trim(mds.Tables(0).Rows(lngPP).Item("Item_No").ToString)
                        Else
                            olvItem.Text = ""
                        End If
                        '-----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Item_Type")) = False Then
                            olvItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngPP).Item("Item_Type").ToString))
                        Else
                            olvItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Item_Value")) = False Then
                            curMoney = CDbl(mds.Tables(0).Rows(lngPP).Item("Item_Value"))
                            ' The value is shown with default number formatting, so 50.0 appears
                            ' as "50" and 12.5 as "12.5"; Button1 converts this text back to a
                            ' number.
                            olvItem.SubItems.Add(Trim(curMoney.ToString))
                        Else
                            olvItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Item_Days")) = False Then
                            olvItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngPP).Item("Item_Days").ToString))
                        Else
                            olvItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------------------------------------------
                        strState = "登记"
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Item_State")) = False Then
                            Select Case mds.Tables(0).Rows(lngPP).Item("Item_State")
                                Case 0
                                    strState = "登记"
                                Case 1
                                    strState = "激活"
                                Case 2
                                    strState = "使用"
                                Case 3
                                    strState = "取消"
                                Case 3
                                    strState = "过期"
                            End Select
                        End If
                        olvItem.SubItems.Add(strState)
                        '-----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("TradeTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngPP).Item("TradeTime"))
                            olvItem.SubItems.Add(datTmp.ToString("yyyy-MM-dd"))
                        Else
                            olvItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------------------------------------------
                        If IsDBNull(mds.Tables(0).Rows(lngPP).Item("Sub_No")) = False Then
                            olvItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngPP).Item("Sub_No"))))
                        Else
                            olvItem.SubItems.Add(" ")
                        End If
                        '-----------------------------------------------------------------------------
                        olvItem.Tag = Trim(mds.Tables(0).Rows(lngPP).Item("ListNo").ToString)
                        '-----------------------------------------------------------------------------
                        ListView1.Items.Add(olvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is re-selected only if it still exists. For example, if index 5 was
        ' selected and only 3 rows come back, nothing is selected.
        If ListView1.Items.Count > intIndex Then ListView1.Items(intIndex).Selected = True '设置到原来位置

        Exit Sub
' An error here, such as a missing column, ends the loop silently and leaves the rows added so far
' in the list.
err_:
        Err.Clear()
    End Sub


    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshVoucherList()
    End Sub

    ''' <summary>
    ''' Copies each checked row into the caller's list and counts only the rows that were actually
    ''' added. Rows already present count as zero, so checking only duplicates shows the "please
    ''' check items" message instead of closing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim lngI As Integer, lngPP As Integer, lngAddNum As Integer
        ' With an empty list it returns without any message.
        If ListView1.Items.Count <= 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------------------
        lngAddNum = 0
        lngPP = ListView1.Items.Count - 1
        For lngI = 0 To lngPP
            If ListView1.Items(lngI).Checked = True Then
                If AddItemToTemp(Trim(ListView1.Items(lngI).Text), Trim(ListView1.Items(lngI).SubItems(1).Text), mdlPublic.main_ParamList.StringToDouble(ListView1.Items(lngI).SubItems(2).Text), CStr(ListView1.Items(lngI).Tag)) = True Then
                    lngAddNum = lngAddNum + 1
                End If
            End If
        Next
        If lngAddNum > 0 Then
            '退回结算帐目
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("请勾选要操作的电子券项目！", MsgBoxStyle.Information, "提示")
        End If
        '-------------------------------------------------------------------------------
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Adds one row to m_lvListView unless a row whose column 1 equals p_strItemNo already exists.
    ''' The new row holds a sequence number, the voucher number, the type and the value, and its Tag
    ''' stores the ListNo. It returns True only when a row was appended.
    ''' </summary>
    Private Function AddItemToTemp(ByVal p_strItemNo As String, ByVal p_strItemType As String, ByVal p_fltItemVal As Double, ByVal p_strVListNo As String) As Boolean
        On Error GoTo err_
        Dim blnReturn As Boolean = False
        Dim blnAdd As Boolean = True
        Dim lngIndex As Integer, lngI As Integer
        Dim olvItem As ListViewItem

        ' The current row count gives both the loop bound for the duplicate search and the new
        ' sequence number. With 2 existing rows, the new row is numbered "3".
        lngIndex = m_lvListView.Items.Count          '添加1个显示行
        If lngIndex > 0 Then
            For lngI = 0 To lngIndex - 1
                ' The match is exact after trimming, so the comparison is case- and
                ' space-sensitive within the text.
                If Trim(m_lvListView.Items(lngI).SubItems(1).Text) = p_strItemNo Then
                    blnAdd = False
                    Exit For
                End If
            Next
        End If

        If blnAdd = True Then
            olvItem = New ListViewItem
            olvItem.Text = Trim(CStr(lngIndex + 1))                             '序号
            olvItem.SubItems.Add(Trim(p_strItemNo))                 '编号
            olvItem.SubItems.Add(Trim(p_strItemType))               '名称
            olvItem.SubItems.Add(Trim(p_fltItemVal.ToString))               '金额
            olvItem.Tag = p_strVListNo                                          '记录记录号ListNo
            '------------------
            m_lvListView.Items.Add(olvItem)
            '--------------------------------------------------------------------------------------------------------------------------
            Return True
        Else
            Return blnReturn
        End If

' Reached only through an error, for example a Nothing target list or a row lacking column 1. It
' reports False, so Button1 does not count that row.
err_:
        Err.Clear()
        Return blnReturn
    End Function

    ''' <summary>
    ''' Checks every row in ListView1; rows that are already checked are left alone.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '全部选择
        On Error GoTo err_
        Dim lngI As Integer, lngPP As Integer
        lngPP = ListView1.Items.Count
        If lngPP > 0 Then
            For lngI = 0 To lngPP - 1
                If ListView1.Items(lngI).Checked = False Then ListView1.Items(lngI).Checked = True
            Next
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Flips the checked state of every row in ListView1.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        '反选
        On Error GoTo err_
        Dim lngI As Integer, lngPP As Integer
        lngPP = ListView1.Items.Count
        If lngPP > 0 Then
            For lngI = 0 To lngPP - 1
                If ListView1.Items(lngI).Checked = False Then
                    ListView1.Items(lngI).Checked = True
                Else
                    ListView1.Items(lngI).Checked = False
                End If

            Next
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
