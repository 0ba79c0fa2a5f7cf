' Collects electronic vouchers to pay an order and returns the result through public fields. The
' user either types a voucher number or, when a member number is preset, picks vouchers in a
' member voucher picker. A caller sets m_strDefSubNo before showing the form, and Load resets the
' result fields and starts Timer1, whose single tick opens the picker or focuses the input. Each
' typed number is looked up in TR_Vouchers_Item, confirmed in frmVoucherView and appended to
' ListView1, which RefreshViewSum totals. MButton1 checks every row's chain number against the
' current store, then fills m_strVListNo, m_fltSumVal and m_strRemarks and sets m_blnUpdateFlag
' before closing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmVoucherPayFor
    ''' <summary>
    ''' Set True only by MButton1_Click just before closing, and Load clears it, so closing by
    ''' Escape or Button0 leaves it False and the other result fields empty.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Member number supplied by the caller before showing. Load trims it, and when it is non-empty
    ''' it enables ButtonX2 and triggers the picker on the first timer tick.
    ''' </summary>
    Public m_strDefSubNo As String
    ''' <summary>
    ''' Comma-joined ListNo values taken from each row's Tag, in list order.
    ''' </summary>
    Public m_strVListNo As String
    Public m_fltSumVal As Double
    ''' <summary>
    ''' Text for printing: a label prefix followed by the comma-joined voucher numbers of the chosen
    ''' rows.
    ''' </summary>
    Public m_strRemarks As String
    Private Sub frmVoucherPayFor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape and F1 act as shortcuts for Button0 and MButton1, but only while those buttons
        ' are enabled; any runtime error is cleared and ignored.
        On Error GoTo err_ctrl

        If e.KeyCode = Keys.Escape Then
            If Button0.Enabled Then Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If MButton1.Enabled Then MButton1_Click(sender, e)
        End If
        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub

    Private Sub frmVoucherPayFor_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        LabelT1.Text = ""
        TextBox1.Text = ""
        m_strDefSubNo = Trim(m_strDefSubNo)
        If m_strDefSubNo.Length > 0 Then
            LabelV.Text = "所属会员号: " & m_strDefSubNo
            ButtonX2.Enabled = True
        Else
            LabelV.Text = ""
            ButtonX2.Enabled = False
        End If
        ' Results start empty on load and only MButton1_Click fills them.
        m_strVListNo = ""
        m_strRemarks = ""
        m_fltSumVal = 0
        ' Timer1 defers opening the picker or focusing the input until after Load, and its tick
        ' disables the timer so this happens once.
        Timer1.Enabled = True

        m_blnUpdateFlag = False
    End Sub

    Private Sub Button0_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub MButton1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MButton1.Click
        Dim li_count As Integer
        Dim ib_flag As Boolean
        Dim li_RowCount As Integer
        Dim lfd_Val As Double
        Dim ib_ChainNo As String

        On Error GoTo err_ctrl

        ' An empty list is refused with a toast and leaves m_blnUpdateFlag False.
        If ListView1.Items.Count > 0 Then
            li_RowCount = ListView1.Items.Count
            ib_flag = True
            '先判断能否在本店使用, 已经存在Tag信息
            For li_count = 0 To li_RowCount - 1
                ' SubItems(9) holds the chain number. A blank value, or the text 所有, means the
                ' voucher is usable at any store; otherwise it must equal
                ' main_ParamList.m_strCurrentChainNo. One mismatch rejects the whole list and
                ' nothing is returned.
                ib_ChainNo = Trim(ListView1.Items(li_count).SubItems(9).Text)
                If ib_ChainNo = "所有" Then
                    ib_ChainNo = ""
                End If
                If ib_ChainNo.Length > 0 And ib_ChainNo <> main_ParamList.m_strCurrentChainNo Then
                    ib_flag = False
                    Exit For
                End If
            Next

            If Not ib_flag Then
                VB.MsgBox("存在不能在本店使用的电子券，请核实！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '反向汇总存入当前房间的订单列表
            m_strVListNo = ""
            m_strRemarks = ""    '为打印使用
            m_fltSumVal = 0
            ' Each row contributes its Tag (ListNo), its text (voucher number) and SubItems(2)
            ' (value). For row A1 with value 50 and Tag 12 and row B2 with value 30 and Tag 15,
            ' this gives m_strVListNo 12,15, m_fltSumVal 80 and m_strRemarks 电子券:A1,B2 once the
            ' leading commas are stripped below.
            For li_count = 0 To li_RowCount - 1
                ib_ChainNo = Trim(ListView1.Items(li_count).Text)
                lfd_Val = main_ParamList.StringToDouble(ListView1.Items(li_count).SubItems(2).Text)
                m_strVListNo = m_strVListNo & "," & Trim(CType(ListView1.Items(li_count).Tag, String))
                m_strRemarks = m_strRemarks & "," & ib_ChainNo
                m_fltSumVal = m_fltSumVal + lfd_Val
            Next
            ' Mid from position 2 drops the leading comma that every append adds.
            If m_strVListNo.Length > 0 Then
                m_strVListNo = VB.Mid(m_strVListNo, 2)
            End If
            If m_strRemarks.Length > 0 Then
                m_strRemarks = VB.Mid(m_strRemarks, 2)
            End If
            m_strRemarks = "电子券:" & m_strRemarks
            m_blnUpdateFlag = True
            Me.Close()
        Else
            ShowTostMessage(Me, "请输入或选择电子券！", 2000, True)
        End If
        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub

#Region " 删除选择 "
    Private Sub ButtonX3_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_ctrl

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' After confirmation only the first selected row is removed, then the total label
                ' is recalculated.
                If VB.MsgBox("确实要删除当前选择项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ListView1.SelectedItems(0).Remove()
                    RefreshViewSum()
                End If
            End If
        End If

        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub
#End Region
#Region " 验证 Enter "
    Private Sub ButtonX1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim ib_flag As Boolean
        Dim ib_ListNo As String
        Dim ib_ItemNo As String
        Dim iv_ItemVal As Double
        Dim iv_Itemdays As Integer
        Dim iv_ItemReg As String
        Dim iv_ItemType As String
        Dim iv_RegDate As Date
        Dim ib_SubNo As String
        Dim iv_sdate, iv_edate As Date
        Dim ib_chainno As String

        Dim li_Count As Integer
        Dim ib_Id As Integer
        Dim frmVoucherView1 As frmVoucherView
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem
        Dim ib_ItemNoCk As String

        On Error GoTo err_ctrl

        ib_ItemNoCk = Trim(TextBox1.Text)
        ' Blank input just moves focus back to the text box.
        If ib_ItemNoCk.Length > 0 Then

            '检查是否已经选择, 若已经选择，不能再次选择
            ib_flag = False
            li_Count = ListView1.Items.Count
            If li_Count > 0 Then

                ' A duplicate voucher number, compared trimmed against each row's text, is refused
                ' before any database query.
                For ib_Id = 0 To li_Count - 1
                    If Trim(ListView1.Items(ib_Id).Text) = ib_ItemNoCk Then
                        ShowTostMessage(Me, "该电子券已在选择列表中！", 2000, True)
                        ib_flag = True
                        Exit For
                    End If
                Next
            End If
            If ib_flag Then
                Exit Sub
            End If

            ' These are the defaults used when a column is null. They also leave ib_ListNo empty
            ' when no row is found, which leads to the not-found toast.
            ib_ListNo = ""
            ib_ItemNo = ""
            iv_ItemType = ""
            iv_ItemVal = 0
            iv_Itemdays = 0
            iv_ItemReg = ""
            iv_RegDate = "2010-01-01"
            ib_SubNo = ""
            iv_sdate = "2010-01-01"
            iv_edate = "2010-01-01"
            ib_chainno = ""

            ' Quotes in the input are doubled before being embedded in the SQL. Ordering by ListNo
            ' DESC means row 0, the only row read, is the one with the highest ListNo when a
            ' number appears in several lists.
            sqlstr = "Select ListNo,Item_No,Item_Type,Item_Value,Item_Days,Item_State,TradeTime,Sub_No," & "StartTime,EndTime,Chain_No From TR_Vouchers_Item Where Item_No='" & Replace(Trim(ib_ItemNoCk), "'", "''") & "' Order By ListNo DESC"
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If (mds.Tables.Count > 0) AndAlso (mds.Tables(0).Rows.Count > 0) Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then ib_ListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_No")) Then ib_ItemNo = Trim(CType(mds.Tables(0).Rows(0).Item("Item_No"), String))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then iv_ItemType = Trim(CType(mds.Tables(0).Rows(0).Item("Item_Type"), String))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then iv_ItemVal = mds.Tables(0).Rows(0).Item("Item_Value")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Days")) Then iv_Itemdays = mds.Tables(0).Rows(0).Item("Item_Days")
                    '0表示登记，1表示激活，2表示已用，3表示取消，4表示过期
                    ib_ItemNoCk = "登记"
                    ' Item_State is mapped to its label, and a null or a value outside 0 to 4
                    ' keeps the 登记 default set just above. ib_ItemNoCk is reused as scratch text
                    ' from here on, so the typed input is no longer held in it.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_State")) Then
                        Select Case mds.Tables(0).Rows(0).Item("Item_State")
                            Case 0
                                ib_ItemNoCk = "登记"
                            Case 1
                                ib_ItemNoCk = "激活"
                            Case 2
                                ib_ItemNoCk = "使用"
                            Case 3
                                ib_ItemNoCk = "取消"
                            Case 4
                                ib_ItemNoCk = "过期"
                        End Select
                    End If
                    iv_ItemReg = ib_ItemNoCk
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then iv_RegDate = mds.Tables(0).Rows(0).Item("TradeTime")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then ib_SubNo = Trim(CType(mds.Tables(0).Rows(0).Item("Sub_No"), String))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartTime")) Then iv_sdate = mds.Tables(0).Rows(0).Item("StartTime")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then iv_edate = mds.Tables(0).Rows(0).Item("EndTime")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        ib_chainno = Trim(CType(mds.Tables(0).Rows(0).Item("Chain_No"), String))
                    Else
                        ib_chainno = ""
                    End If
                    If Trim(ib_chainno) = "" Then
                        ib_ItemNoCk = "所有"
                    End If
                End If
                mds.Clear()
            End If

            ' A found voucher is shown in frmVoucherView and added only if that dialog sets its
            ' m_blnUpdateFlag; otherwise nothing is added.
            If ib_ListNo.Length > 0 Then
                ib_flag = False
                frmVoucherView1 = New frmVoucherView
                frmVoucherView1.m_strListNo = ib_ListNo
                frmVoucherView1.ShowDialog()
                If frmVoucherView1.m_blnUpdateFlag Then
                    ib_flag = True
                End If
                frmVoucherView1.Dispose()
                frmVoucherView1 = Nothing

                If ib_flag Then
                    ' Column order matters: MButton1_Click and RefreshViewSum read the value from
                    ' SubItems(2), the chain check reads SubItems(9), and the Tag carries the
                    ' ListNo returned to the caller.
                    ListViewItem1 = New System.Windows.Forms.ListViewItem()
                    ListViewItem1.Text = Trim(ib_ItemNo)
                    ListViewItem1.SubItems.Add(Trim(iv_ItemType))
                    ListViewItem1.SubItems.Add(Trim(iv_ItemVal.ToString))
                    ListViewItem1.SubItems.Add(Trim(iv_Itemdays.ToString))
                    ListViewItem1.SubItems.Add(Trim(iv_ItemReg))
                    ListViewItem1.SubItems.Add(Trim(iv_RegDate.ToString("yyyy-MM-dd")))
                    ListViewItem1.SubItems.Add(Trim(ib_SubNo))
                    ListViewItem1.SubItems.Add(Trim(iv_sdate.ToString("yyyy-MM-dd")))
                    ListViewItem1.SubItems.Add(Trim(iv_edate.ToString("yyyy-MM-dd")))
                    ListViewItem1.SubItems.Add(Trim(ib_chainno))
                    ListViewItem1.Tag = Trim(ib_ListNo)
                    ListView1.Items.Add(ListViewItem1)
                    TextBox1.Text = ""
                    If TextBox1.Enabled Then TextBox1.Focus()
                    RefreshViewSum()
                End If

                '检查输入正确
            Else
                ShowTostMessage(Me, "无此电子券号！", 2000, True)
            End If
        Else
            If TextBox1.Enabled Then TextBox1.Focus()
        End If

        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub
    ''' <summary>
    ''' Recounts the rows and sums SubItems(2) across all of them for LabelT1; for example, values
    ''' 50 and 30 give 2 rows and 80. An empty list clears the label.
    ''' </summary>
    Private Sub RefreshViewSum()
        Dim fval_sum As Double
        Dim li_Count As Integer
        Dim ib_Id As Integer
        Dim iv_value As Double


        On Error GoTo err_ctrl

        fval_sum = 0
        li_Count = ListView1.Items.Count
        If li_Count > 0 Then
            For ib_Id = 0 To li_Count - 1
                iv_value = main_ParamList.StringToDouble(ListView1.Items(ib_Id).SubItems(2).Text)
                fval_sum = fval_sum + iv_value
            Next
        End If
        If li_Count > 0 Then
            LabelT1.Text = "选择 " & Trim(li_Count.ToString) & " 条, 金额: " & Trim(fval_sum.ToString)
        Else
            LabelT1.Text = ""
        End If

        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the voucher box runs the same lookup as ButtonX1, but only while that button is
        ' enabled.
        If e.KeyCode = Keys.Enter Then
            If ButtonX1.Enabled Then ButtonX1_Click(sender, e)
        End If
    End Sub
#End Region


#Region " 选择会员券... "
    Private Sub ButtonX2_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmVoucherVIPSel1 As frmVoucherVIPSel
        On Error GoTo err_ctrl

        frmVoucherVIPSel1 = New frmVoucherVIPSel
        frmVoucherVIPSel1.m_strDefSubNo = Trim(m_strDefSubNo)
        ' The picker receives ListView1 itself rather than a copy, so changes it makes appear here
        ' directly. The total is recomputed only when the picker reports an update.
        frmVoucherVIPSel1.m_ListView = ListView1
        frmVoucherVIPSel1.ShowDialog()
        If frmVoucherVIPSel1.m_blnUpdateFlag Then
            RefreshViewSum()
        End If

        frmVoucherVIPSel1.Dispose()
        frmVoucherVIPSel1 = Nothing

        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub
#End Region

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_ctrl
        Timer1.Enabled = False
        ' With a member number the member picker opens automatically; otherwise focus goes to the
        ' voucher box.
        If m_strDefSubNo.Length > 0 Then
            If ButtonX2.Enabled Then ButtonX2_Click(sender, e)
        Else
            If TextBox1.Enabled Then TextBox1.Focus()
        End If

        Exit Sub
err_ctrl:
        VB.Err.Clear()
    End Sub
End Class
