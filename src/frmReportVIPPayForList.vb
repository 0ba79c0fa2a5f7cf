''' <summary>
''' Reports member payment and gift amounts from VIP_Consume_List for a chosen time range, either as
''' a detailed list or as a per-operator summary, and hands either view to a print form. Load fills
''' the operator, member-type and payment-type combo boxes from the database, then RefreshReport
''' picks the view from CheckBox1: unchecked fills ListView1 through RefreshReport01, checked fills
''' ListViewP through RefreshReport02. Both refresh methods build the same filter from the two date
''' pickers, the current chain, the three combo boxes and TextBox1, and every query in the form
''' reuses the shared sqlstr and mds. CheckBox1's state is kept in
''' main_ParamList.m_blnReportCheckFlag(14) between openings of the form, and ButtonX1 opens a
''' single-row receipt only from the detailed list.
''' </summary>
Public Class frmReportVIPPayForList

    ''' <summary>
    ''' Saves the view choice under index 14 of main_ParamList.m_blnReportCheckFlag so the next Load
    ''' can restore it; an error here is cleared and closing goes on.
    ''' </summary>
    Private Sub frmReportVIPPayForList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo UpdateErr
        If CheckBox1.Checked Then
            main_ParamList.m_blnReportCheckFlag(14) = True
        Else
            main_ParamList.m_blnReportCheckFlag(14) = False
        End If
        Exit Sub
UpdateErr:
        Err.Clear()
    End Sub

    Private Sub frmReportVIPPayForList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo InitErr
        SetFormIcon(Me)
        Me.DateTimePicker1.Value = System.DateTime.Today
        ' 23.9999 hours is 86399.64 seconds, so the end picker lands at 23:59:59.64 today; the
        ' queries format it to whole seconds as 23:59:59, which covers the whole day.
        Me.DateTimePicker2.Value = Me.DateTimePicker1.Value.AddHours(23.9999)
        ' The combo boxes must be filled and set to their 'all' entries before the first refresh,
        ' because RefreshReport01 and RefreshReport02 read their Text as filters.
        Call InitBasic()
        Me.TextBox1.Text = ""
        ' This first refresh uses CheckBox1's current state; the stored flag is applied only
        ' afterwards.
        Call RefreshReport()
        ' If the stored flag differs from the current CheckBox1 state, setting Checked raises
        ' CheckedChanged, which toggles ButtonX1 and refreshes again in the restored view.
        If main_ParamList.m_blnReportCheckFlag(14) Then
            Me.CheckBox1.Checked = True
        Else
            Me.CheckBox1.Checked = False
        End If
        ' ListViewP is placed exactly over ListView1; RefreshReport makes only one of them visible
        ' at a time.
        Me.ListViewP.Left = Me.ListView1.Left
        Me.ListViewP.Top = Me.ListView1.Top
        Exit Sub
InitErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes and both lists with the form. For example, an 800 by 600 form
    ''' with GroupBox2.Top at 80 gives GroupBox2 793 by 493 and each list 789 by 483. Both lists get
    ''' the same size because they share one spot.
    ''' </summary>
    Private Sub ReSizeForm()
        Me.GroupBox1.Width = Me.Width - 7
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.Height - Me.GroupBox2.Top - 27
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Me.ListViewP.Width = Me.ListView1.Width
        Me.ListViewP.Height = Me.ListView1.Height
    End Sub

    Private Sub frmReportVIPPayForList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the three filter combo boxes from one UNION query. Each box first gets its 'all'
    ''' entry. Operator entries use the 'No|Name' form, which the refresh methods split on '|'.
    ''' </summary>
    Private Sub InitBasic()
        Dim IDvalue, NameValue As String
        Dim ICount, IRow As Long
        Dim strbasic_Type As String
        On Error GoTo InitErr

        Me.ComboBox2.Items.Clear()
        Me.ComboBox3.Items.Clear()
        Me.ComboBox4.Items.Clear()
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox3.Items.Add("<所有类型>")
        Me.ComboBox4.Items.Add("<所有>")
        ' The logged-in user is added right after '<所有>', making it the first specific operator;
        ' the query below leaves this user out, so it is not listed twice.
        NameValue = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
        Me.ComboBox2.Items.Add(NameValue)
        ' The constant IDTemp (2 operators, 3 member types, 4 payment types) keeps the three
        ' groups in that order after the final Order By, and Basic_Type tells the loop which box
        ' each row belongs to.
        sqlstr = "Select 2 As IDTemp,'操作员' As Basic_Type,a.Use_Name As ItemText,a.Use_No As ItemNo"
        sqlstr = sqlstr + " From User_QuanXian a,User_Group b Where a.Group_No=b.Group_No"
        ' Only operators whose group is bound to every chain ('<所有>') or to m_strSelChainNo are
        ' listed; single quotes are doubled so the value stays one SQL literal.
        sqlstr = sqlstr + " And (b.Chain_No ='<所有>' Or b.Chain_No='" + Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") + "')"
        sqlstr = sqlstr + " And a.Use_No<>'" + Replace(Trim(main_ParamList.m_strUserNo), "'", "''") + "'"
        sqlstr = sqlstr + " UNION Select 3 AS IDTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        ' Payment types are the Pmbasic_Inform rows whose Basic_Type is '付款方式', the same label the
        ' Select Case below matches.
        sqlstr = sqlstr + " UNION Select 4 As IDTemp,Basic_Type,Item_Value As ItemText,'' As ItemNo From Pmbasic_Inform Where Basic_Type='付款方式'"
        sqlstr = sqlstr + " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ICount = mds.Tables(0).Rows.Count
                If ICount > 0 Then
                    ICount = ICount - 1
                    ' ICount was lowered by one above, so the loop covers row indexes 0 to
                    ' Count-1.
                    For IRow = 0 To ICount
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Basic_Type")) Then
                            strbasic_Type = Trim(mds.Tables(0).Rows(IRow).Item("Basic_Type"))
                        Else
                            strbasic_Type = ""
                        End If
                        ' A null Basic_Type becomes an empty string, matches no Case, and the row
                        ' is skipped.
                        Select Case strbasic_Type
                            Case "操作员"
                                If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("ItemNo")) Then
                                    ' Builds 'No|Name'; a null name still leaves the trailing '|',
                                    ' so the split in the refresh methods yields an empty name for
                                    ' that entry.
                                    IDvalue = Trim(mds.Tables(0).Rows(IRow).Item("ItemNo").ToString)
                                Else
                                    IDvalue = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("ItemText")) Then
                                    IDvalue = IDvalue + "|" + Trim(mds.Tables(0).Rows(IRow).Item("ItemText").ToString)
                                Else
                                    IDvalue = IDvalue + "|"
                                End If
                                Me.ComboBox2.Items.Add(IDvalue)
                            Case "会员类型"
                                If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("ItemText")) Then
                                    IDvalue = Trim(mds.Tables(0).Rows(IRow).Item("ItemText").ToString)
                                Else
                                    IDvalue = ""
                                End If
                                Me.ComboBox3.Items.Add(IDvalue)
                            Case "付款方式"
                                If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("ItemText")) Then
                                    ' strbasic_Type is reused to hold the payment-type text; the
                                    ' branch is already chosen, so overwriting it does not change
                                    ' which box gets the value.
                                    strbasic_Type = Trim(mds.Tables(0).Rows(IRow).Item("ItemText").ToString)
                                Else
                                    strbasic_Type = ""
                                End If
                                Me.ComboBox4.Items.Add(strbasic_Type)
                        End Select
                    Next
                End If
            End If
            ' Empties the shared DataSet once all boxes are filled.
            mds.Clear()
        End If
        NameValue = Trim(main_ParamList.m_strUserNo) + "|" + Trim(main_ParamList.m_strUserName)
        ' All three boxes start on their 'all' entries, which the refresh methods read as no
        ' filter.
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有类型>"
        Me.ComboBox4.Text = "<所有>"
        Exit Sub
InitErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows one list and hides the other before filling it, so ListViewP.Visible later tells
    ''' Button2 which view is on screen.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo InitErr
        ' Checked selects the per-operator summary in ListViewP; unchecked selects the detail list
        ' in ListView1.
        If Me.CheckBox1.Checked Then
            Me.ListViewP.Visible = True
            Me.ListView1.Visible = False
            Call RefreshReport02()
        Else
            Me.ListView1.Visible = True
            Me.ListViewP.Visible = False
            Call RefreshReport01()
        End If
        Exit Sub
InitErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1, newest first, with one row per matching VIP_Consume_List entry. After those
    ''' rows come a red '合计:' total row, a blank row, one row per payment type with its paid sum,
    ''' and red '付款合计:' and '赠送合计:' rows. The selected row index is kept across the refresh.
    ''' </summary>
    Private Sub RefreshReport01()
        Dim ListVIP As ListViewItem
        Dim strSalerMan, strSalerName As String
        Dim ITempValue, PayForSum, PayFreeSum, LeaveSum, strPayType As Double
        Dim isFindFlag As Integer
        On Error GoTo InitErr
        isFindFlag = 0
        ' The index is read before Clear, because Clear drops the selection.
        If Me.ListView1.SelectedItems.Count > 0 Then
            isFindFlag = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        Dim strChainNo, strSalerNo, strVIPType As String
        Dim ICount, IRow, IListNo As Long
        strChainNo = main_ParamList.m_strCurrentChainNo
        ' ComboBox2 holds 'No|Name'. The part after the first '|' is the name compared with
        ' a.User_Name, so 'U01|Cashier' gives 'Cashier'. An entry without '|' gives an empty
        ' string, which then filters on an empty User_Name.
        strSalerNo = Trim(Me.ComboBox2.Text)
        If strSalerNo <> "<所有>" Then
            ICount = InStr(strSalerNo, "|")
            If ICount > 0 Then
                strSalerNo = Mid(strSalerNo, ICount + 1)
            Else
                strSalerNo = ""
            End If
        End If
        strVIPType = Trim(Me.ComboBox3.Text)
        ' The 'all types' entry is turned into an empty string; the length test below then leaves
        ' out the member-type condition.
        If strVIPType = "<所有类型>" Then strVIPType = ""
        PayForSum = 0 : PayFreeSum = 0 : LeaveSum = 0 : strPayType = 0
        sqlstr = "Select a.Sub_No,b.VIP_No,b.VIP_Name,b.VIP_Type,a.Chain_No,b.Chain_No As Chain_NoVIP,a.List_No,a.LiftSum_Val,a.SalerMan,"
        sqlstr = sqlstr + "a.Trade_Date,a.PayFor_Val,a.PayFree_Val,a.PayMent_Type,a.CommissVal,a.UserCommVal,a.Remarks,a.User_Name,a.Take_Place"
        sqlstr = sqlstr + " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        ' A row is listed when either its paid or its gift amount is non-zero.
        sqlstr = sqlstr + " And (a.PayFor_Val <> 0 OR a.PayFree_Val<>0)"
        ' Both date bounds are inclusive and are sent as 'yyyy-MM-dd HH:mm:ss' text.
        sqlstr = sqlstr + " And a.Trade_Date>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        sqlstr = sqlstr + " And a.Trade_Date<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        ' A current chain of '<所有>' means no chain condition is added.
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.Chain_No='" + Replace(Trim(strChainNo), "'", "''") + "'"
        End If
        ' strSalerNo stays '<所有>' only when the combo box shows its 'all' entry, so any other
        ' selection adds an operator condition.
        If Trim(strSalerNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.User_Name='" + Replace(Trim(strSalerNo), "'", "''") + "'"
        End If
        If strVIPType.Length > 0 Then
            sqlstr = sqlstr + " And b.VIP_Type='" + Replace(strVIPType, "'", "''") + "'"
        End If
        ' The payment-type box is compared by its trimmed text; '<所有>' adds no condition.
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr + " And a.PayMent_Type='" + Replace(Trim(Me.ComboBox4.Text), "'", "''") + "'"
        End If
        If Trim(Me.TextBox1.Text) <> "" Then
            ' Val reads leading digits only: '123' and '123A' give 123, and 'A123' gives 0.
            ' List_No is therefore compared with a number, while Sub_No and VIP_No are compared
            ' with the raw text. IListNo keeps this value for the per-payment-type query below.
            IListNo = Val(Me.TextBox1.Text)
            sqlstr = sqlstr + " And (a.Sub_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or b.VIP_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or a.List_No=" + Trim(IListNo.ToString) + ")"
        End If
        sqlstr = sqlstr + " Order By a.Trade_Date DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ICount = mds.Tables(0).Rows.Count
                If ICount > 0 Then
                    ICount = ICount - 1
                    ' Each row puts VIP_No in the item text and twelve columns in SubItems 1 to
                    ' 12. A null column becomes ' ', or '0' for amounts, so every row keeps the
                    ' same column count.
                    For IRow = 0 To ICount
                        ListVIP = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("VIP_No")) Then
                            ListVIP.Text = mds.Tables(0).Rows(IRow).Item("VIP_No").ToString
                        Else
                            ListVIP.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("VIP_Name")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("VIP_Name").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Sub_No")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("Sub_No").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("VIP_Type")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("VIP_Type").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Trade_Date")) Then
                            ' ButtonX1_Click turns this text back into a date through
                            ' main_ParamList.StringToDate.
                            ListVIP.SubItems.Add(Format(mds.Tables(0).Rows(IRow).Item("Trade_Date"), "yyyy-MM-dd HH:mm:ss"))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        ' Only non-null amounts are added to the running sums; a null shows '0'
                        ' and adds nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("PayFor_Val")) Then
                            ITempValue = mds.Tables(0).Rows(IRow).Item("PayFor_Val")
                            ListVIP.SubItems.Add(Trim(ITempValue.ToString))
                            PayForSum = PayForSum + ITempValue
                        Else
                            ListVIP.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("PayFree_Val")) Then
                            ITempValue = mds.Tables(0).Rows(IRow).Item("PayFree_Val")
                            ListVIP.SubItems.Add(Trim(ITempValue.ToString))
                            PayFreeSum = PayFreeSum + ITempValue
                        Else
                            ListVIP.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("PayMent_Type")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("PayMent_Type")))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Chain_No")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("Chain_No")))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Chain_NoVIP")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("Chain_NoVIP")))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("User_Name")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("User_Name").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Take_Place")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("Take_Place").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Remarks")) Then
                            ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("Remarks").ToString))
                        Else
                            ListVIP.SubItems.Add(" ")
                        End If
                        ' Values that are not shown go into the Tags of SubItems 1 to 4 (sub
                        ' number, List_No, LiftSum_Val, SalerMan); ButtonX1_Click reads back the
                        ' Tags of SubItems 2 to 4.
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("Sub_No")) Then
                            ListVIP.SubItems(1).Tag = Trim(mds.Tables(0).Rows(IRow).Item("Sub_No").ToString)
                        Else
                            ListVIP.SubItems(1).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("List_No")) Then
                            ListVIP.SubItems(2).Tag = Trim(mds.Tables(0).Rows(IRow).Item("List_No").ToString)
                        Else
                            ListVIP.SubItems(2).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("LiftSum_Val")) Then
                            ListVIP.SubItems(3).Tag = Trim(mds.Tables(0).Rows(IRow).Item("LiftSum_Val").ToString)
                        Else
                            ListVIP.SubItems(3).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("SalerMan")) Then
                            ListVIP.SubItems(4).Tag = Trim(mds.Tables(0).Rows(IRow).Item("SalerMan").ToString)
                        Else
                            ListVIP.SubItems(4).Tag = ""
                        End If
                        Me.ListView1.Items.Add(ListVIP)
                    Next
                    ' The total row exists only when at least one detail row was read. Its paid
                    ' and gift sums sit in SubItems 5 and 6, under the same columns as the detail
                    ' amounts.
                    ListVIP = New ListViewItem
                    ListVIP.Text = "合计:"
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(Trim(PayForSum.ToString))
                    ListVIP.SubItems.Add(Trim(PayFreeSum.ToString))
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(" ")
                    ' Red marks the total row apart from the detail rows.
                    ListVIP.ForeColor = Color.Red
                    Me.ListView1.Items.Add(ListVIP)
                End If
            End If
            mds.Clear()
        End If
        ' ListView1 was cleared above, so it has items only if detail rows were added; the
        ' per-payment-type section therefore appears only for a non-empty result.
        If Me.ListView1.Items.Count > 0 Then
            ' Blank separator row between the detail total and the payment-type breakdown.
            ListVIP = New ListViewItem
            ListVIP.Text = " "
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            ListVIP.SubItems.Add(" ")
            Me.ListView1.Items.Add(ListVIP)
            ' The sums are reset to be reused for the per-type totals.
            PayForSum = 0 : PayFreeSum = 0
            ' Repeats the detail filter but groups by PayMent_Type, so summed over all types the
            ' figures match the detail total row for the same filter.
            sqlstr = "Select a.PayMent_Type,Sum(a.PayFor_Val)As SumPayForVal,Sum(a.PayFree_Val)As SumPayFreeVal"
            sqlstr = sqlstr + " From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No And (a.PayFor_Val <> 0 Or a.PayFree_Val <> 0)"
            sqlstr = sqlstr + " And a.Trade_Date>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
            sqlstr = sqlstr + " And a.Trade_Date<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
            If Trim(strChainNo) <> "<所有>" Then
                sqlstr = sqlstr + " And a.Chain_No='" + Replace(Trim(strChainNo), "'", "''") + "'"
            End If
            If Trim(strSalerNo) <> "<所有>" Then
                sqlstr = sqlstr + " And a.User_Name='" + Replace(Trim(strSalerNo), "'", "''") + "'"
            End If
            If strVIPType.Length > 0 Then
                sqlstr = sqlstr + " And b.VIP_Type='" + Replace(strVIPType, "'", "''") + "'"
            End If
            If Trim(Me.ComboBox4.Text) <> "<所有>" Then
                sqlstr = sqlstr + " And a.PayMent_Type='" + Replace(Trim(Me.ComboBox4.Text), "'", "''") + "'"
            End If
            If Trim(Me.TextBox1.Text) <> "" Then
                ' a.VIP_No equals b.VIP_No through the join condition; IListNo is the value Val
                ' produced for the detail query.
                sqlstr = sqlstr + " And (a.Sub_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or a.VIP_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or a.List_No=" + Trim(IListNo.ToString) + ")"
            End If
            sqlstr = sqlstr + " Group By a.PayMent_Type"
            mds = GetDateSet(sqlstr, False, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    ICount = mds.Tables(0).Rows.Count
                    If ICount > 0 Then
                        ICount = ICount - 1
                        For IRow = 0 To ICount
                            ListVIP = New ListViewItem
                            ListVIP.Text = " "
                            ' A per-type row puts the payment type in SubItem 1 and its paid sum
                            ' in SubItem 2; the gift sum is only added to PayFreeSum and is not
                            ' shown per type.
                            If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("PayMent_Type")) Then
                                ListVIP.SubItems.Add(Trim(mds.Tables(0).Rows(IRow).Item("PayMent_Type")))
                            Else
                                ListVIP.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("SumPayForVal")) Then
                                ITempValue = mds.Tables(0).Rows(IRow).Item("SumPayForVal")
                                ListVIP.SubItems.Add(Trim(ITempValue.ToString))
                                PayForSum = PayForSum + ITempValue
                            Else
                                ListVIP.SubItems.Add("0")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("SumPayFreeVal")) Then
                                ITempValue = mds.Tables(0).Rows(IRow).Item("SumPayFreeVal")
                                PayFreeSum = PayFreeSum + ITempValue
                            End If
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(" ")
                            Me.ListView1.Items.Add(ListVIP)
                        Next
                        ' Grand totals over all payment types. ForeColor is set after Add and
                        ' still colours the row, because the list holds this same item object.
                        ListVIP = New ListViewItem
                        ListVIP.Text = " "
                        ListVIP.SubItems.Add("付款合计:")
                        ListVIP.SubItems.Add(Trim(PayForSum.ToString))
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        Me.ListView1.Items.Add(ListVIP)
                        ListVIP.ForeColor = Color.Red
                        ListVIP = New ListViewItem
                        ListVIP.Text = " "
                        ListVIP.SubItems.Add("赠送合计:")
                        ListVIP.SubItems.Add(Trim(PayFreeSum.ToString))
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        ListVIP.SubItems.Add(" ")
                        Me.ListView1.Items.Add(ListVIP)
                        ListVIP.ForeColor = Color.Red
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' The old index is reselected if it still exists. The rows are rebuilt, so it may now
        ' point at a different entry.
        If Me.ListView1.Items.Count > isFindFlag Then
            Me.ListView1.Items(isFindFlag).Selected = True
        End If
        Exit Sub
' Any runtime error stops the fill where it is and is discarded, so the list can be left partly
' built with no message.
InitErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListViewP with a three-column summary. It shows paid sums per operator and payment
    ''' type, with a '小计: ' subtotal after each operator, then a '合计: ' grand total. A '赠送金额: ' row
    ''' carries the gift total from a separate query.
    ''' </summary>
    Private Sub RefreshReport02()
        Dim ListVIP As ListViewItem
        Dim strSalerName, strPassSalerName, strNextSalerName, strSalerNo, strVIPType, strPayType As String
        Dim ITempValue, SubTotalTemp, SumTotalB, SumTotalTemp As Double
        Dim ICOunt, IRow, IListNo As Long
        Dim isFindFlag As Integer
        On Error GoTo InitErr

        Me.ListViewP.Items.Clear()
        isFindFlag = 0
        If Me.ListViewP.SelectedItems.Count > 0 Then
            isFindFlag = Me.ListViewP.SelectedItems(0).Index
        End If
        Me.ListViewP.Items.Clear()

        Dim strChainNo As String
        strChainNo = main_ParamList.m_strCurrentChainNo
        ' Same 'No|Name' split as in RefreshReport01; the name part is matched against User_Name.
        strSalerNo = Trim(Me.ComboBox2.Text)
        If strSalerNo <> "<所有>" Then
            ICOunt = InStr(strSalerNo, "|")
            If ICOunt > 0 Then
                strSalerNo = Mid(strSalerNo, ICOunt + 1)
            Else
                strSalerNo = ""
            End If
        End If
        strVIPType = Trim(Me.ComboBox3.Text)
        If strVIPType = "<所有类型>" Then strVIPType = ""
        ' strPassSalerName is the operator of the current group, strNextSalerName is the name
        ' still to be printed, and SubTotalTemp and SumTotalTemp hold the group and overall paid
        ' sums.
        strPassSalerName = "" : strSalerName = "" : strNextSalerName = "" : SubTotalTemp = 0 : SumTotalTemp = 0 : SumTotalB = 0
        ' First query: the total of non-zero gift amounts under the same filters, returned as one
        ' aggregate row.
        sqlstr = "Select Sum(a.PayFree_Val)AS SumFreeVal From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        sqlstr = sqlstr + " And a.PayFree_Val<>0"
        sqlstr = sqlstr + " And a.Trade_Date>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        sqlstr = sqlstr + " And a.Trade_Date<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.Chain_No='" + Replace(Trim(strChainNo), "'", "''") + "'"
        End If
        If Trim(strSalerNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.User_Name='" + Replace(Trim(strSalerNo), "'", "''") + "'"
        End If
        If strVIPType.Length > 0 Then
            sqlstr = sqlstr + " And b.VIP_Type='" + Replace(strVIPType, "'", "''") + "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr + " And a.PayMent_Type='" + Replace(Trim(Me.ComboBox4.Text), "'", "''") + "'"
        End If
        If Trim(Me.TextBox1.Text) <> "" Then
            IListNo = Val(Me.TextBox1.Text)
            sqlstr = sqlstr + " And (a.Sub_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or b.VIP_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or a.List_No=" + Trim(IListNo.ToString) + ")"
        End If
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' IRow is still 0 here, so this reads the aggregate row; a null sum leaves
                ' SumTotalB at 0.
                If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("SumFreeVal")) Then
                    SumTotalB = mds.Tables(0).Rows(IRow).Item("SumFreeVal")
                End If
            End If
            mds.Clear()
        End If
        ' Second query: paid amounts summed per operator and payment type over rows with non-zero
        ' PayFor_Val.
        sqlstr = "SELECT User_Name,PayMent_Type,SUM(PayFor_Val)AS SumPayFor FROM ("
        sqlstr = sqlstr + "Select a.User_Name,a.PayMent_Type,a.PayFor_Val From VIP_Consume_List a,VIP_Main b Where a.VIP_No = b.VIP_No"
        sqlstr = sqlstr + " And a.PayFor_Val <> 0"
        sqlstr = sqlstr + " And a.Trade_Date>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        sqlstr = sqlstr + " And a.Trade_Date<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
        If Trim(strChainNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.Chain_No='" + Replace(Trim(strChainNo), "'", "''") + "'"
        End If
        If Trim(strSalerNo) <> "<所有>" Then
            sqlstr = sqlstr + " And a.User_Name='" + Replace(Trim(strSalerNo), "'", "''") + "'"
        End If
        If strVIPType.Length > 0 Then
            sqlstr = sqlstr + " And b.VIP_Type='" + Replace(strVIPType, "'", "''") + "'"
        End If
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr + " And a.PayMent_Type='" + Replace(Trim(Me.ComboBox4.Text), "'", "''") + "'"
        End If
        If Trim(Me.TextBox1.Text) <> "" Then
            IListNo = Val(Me.TextBox1.Text)
            sqlstr = sqlstr + " And (a.Sub_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or b.VIP_No='" + Replace(Trim(Me.TextBox1.Text), "'", "''") + "' Or a.List_No=" + Trim(IListNo.ToString) + ")"
        End If
        ' Ordering by User_Name keeps each operator's rows together, which the subtotal breaks
        ' below depend on.
        sqlstr = sqlstr + ") t Group By t.User_Name,t.PayMent_Type Order By t.User_Name ASC,t.PayMent_Type ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ICOunt = mds.Tables(0).Rows.Count
                If ICOunt > 0 Then
                    ICOunt = ICOunt - 1
                    ' Seeding strPassSalerName with the first row's name keeps a subtotal row from
                    ' appearing before the first group.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("User_Name")) Then
                        strPassSalerName = Trim(mds.Tables(0).Rows(0).Item("User_Name"))
                    Else
                        strPassSalerName = ""
                    End If
                    strNextSalerName = strPassSalerName
                    ' Control-break loop. Take rows (U1, Cash, 100), (U1, Card, 50), (U2, Cash,
                    ' 30). Row 0 shows 'U1', and row 1 shows an empty name. Row 2 has a new name,
                    ' so a subtotal of 150 is written, the subtotal resets and 'U2' is shown.
                    ' After the loop come the last subtotal, 30, and the grand total, 180.
                    For IRow = 0 To ICOunt
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("User_Name")) Then
                            strSalerName = Trim(mds.Tables(0).Rows(IRow).Item("User_Name"))
                        Else
                            strSalerName = ""
                        End If
                        If strSalerName <> strPassSalerName Then
                            ListVIP = New ListViewItem
                            ListVIP.Text = "小计: "
                            ListVIP.SubItems.Add(" ")
                            ListVIP.SubItems.Add(Trim(SubTotalTemp.ToString))
                            ListVIP.BackColor = Color.WhiteSmoke
                            ListVIP.UseItemStyleForSubItems = True
                            Me.ListViewP.Items.Add(ListVIP)
                            ' The subtotal resets only after its row has been written, so each
                            ' operator's sum starts from zero.
                            SubTotalTemp = 0
                            strPassSalerName = strSalerName
                            strNextSalerName = strPassSalerName
                        End If
                        ListVIP = New ListViewItem
                        ListVIP.Text = strNextSalerName
                        ' Clearing the name after its first use makes it appear only on the first
                        ' row of its group.
                        If strNextSalerName.Length > 0 Then
                            strNextSalerName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("PayMent_Type")) Then
                            strPayType = Trim(mds.Tables(0).Rows(IRow).Item("PayMent_Type"))
                            ListVIP.SubItems.Add(strPayType)
                        Else
                            strPayType = ""
                            ListVIP.SubItems.Add(" ")
                        End If
                        ' A null sum shows ' ' and adds nothing to either total.
                        If Not IsDBNull(mds.Tables(0).Rows(IRow).Item("SumPayFor")) Then
                            ITempValue = mds.Tables(0).Rows(IRow).Item("SumPayFor")
                            SubTotalTemp = SubTotalTemp + ITempValue
                            SumTotalTemp = SumTotalTemp + ITempValue
                            ListVIP.SubItems.Add(Trim(ITempValue.ToString))
                        Else
                            ITempValue = 0
                            ListVIP.SubItems.Add(" ")
                        End If
                        Me.ListViewP.Items.Add(ListVIP)
                    Next
                    ' Closing subtotal for the last operator; the loop writes subtotals only when
                    ' the name changes.
                    ListVIP = New ListViewItem
                    ListVIP.Text = "小计: "
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(Trim(SubTotalTemp.ToString))
                    ListVIP.BackColor = Color.WhiteSmoke
                    ListVIP.UseItemStyleForSubItems = True
                    Me.ListViewP.Items.Add(ListVIP)

                    ' The grand total is SumTotalTemp, the sum of every non-null row amount across
                    ' all groups.
                    ListVIP = New ListViewItem
                    ListVIP.Text = "合计: "
                    ListVIP.SubItems.Add(" ")
                    ListVIP.SubItems.Add(Trim(SumTotalTemp.ToString))
                    ListVIP.BackColor = Color.Linen
                    ListVIP.UseItemStyleForSubItems = True
                    Me.ListViewP.Items.Add(ListVIP)
                End If
            End If
            mds.Clear()
        End If
        ' The gift row is added even when the paid query returned no rows, as long as no error
        ' occurred first.
        ListVIP = New ListViewItem
        ListVIP.Text = "赠送金额: "
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(Trim(SumTotalB.ToString))
        ListVIP.BackColor = Color.Linen
        ListVIP.UseItemStyleForSubItems = True
        Me.ListViewP.Items.Add(ListVIP)

        ListVIP = New ListViewItem
        ListVIP.Text = " "
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Exit Sub
InitErr:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Builds ListViewT for the POS printer form. It starts with seven header lines: start and end
    ''' time, chain name, member type, operator, print time and printing user. A blank row tagged
    ''' '--' and a heading row in LabelT1's font follow, then a copy of every ListViewP row.
    ''' </summary>
    Private Sub RefreshPOSPrintView()
        Dim ListVIP As ListViewItem, IRow, ICount As Integer
        On Error GoTo RefreshErr
        ' ListViewT is rebuilt from scratch on each print, so it always reflects the current
        ' ListViewP.
        Me.ListViewT.Items.Clear()
        ListVIP = New ListViewItem
        ListVIP.Text = "开始时间：" & Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "结束时间：" & Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "发生地：" + Trim(main_ParamList.m_strCurrentChainName)
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "会员类型：" + Trim(Me.ComboBox3.Text)
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "收银员：" + Trim(Me.ComboBox2.Text)
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "打印时间：" & Now().ToString("yyyy-MM-dd HH:mm:ss")
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ListVIP = New ListViewItem
        ListVIP.Text = "打 印 人：" + Trim(main_ParamList.m_strUserName)
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        Me.ListViewT.Items.Add(ListVIP)
        ' This blank row is the only header row that gets a Tag, the text '--'.
        ListVIP = New ListViewItem
        ListVIP.Text = " "
        ListVIP.SubItems.Add(" ")
        ListVIP.SubItems.Add(" ")
        ListVIP.Tag = "--"
        Me.ListViewT.Items.Add(ListVIP)
        ' UseItemStyleForSubItems makes the heading font apply to all three columns.
        ListVIP = New ListViewItem
        ListVIP.Text = "收银员"
        ListVIP.SubItems.Add("付款方式")
        ListVIP.SubItems.Add("金额")
        ListVIP.Font = Me.LabelT1.Font
        ListVIP.UseItemStyleForSubItems = True
        Me.ListViewT.Items.Add(ListVIP)
        ' Every ListViewP row has the item text plus two subitems, so SubItems(1) and SubItems(2)
        ' exist for each row copied.
        ICount = Me.ListViewP.Items.Count - 1
        For IRow = 0 To ICount
            ListVIP = New ListViewItem
            ListVIP.Text = Me.ListViewP.Items(IRow).Text
            ListVIP.SubItems.Add(Me.ListViewP.Items(IRow).SubItems(1).Text)
            ListVIP.SubItems.Add(Me.ListViewP.Items(IRow).SubItems(2).Text)
            ' Tag and Font are copied with the text, so per-row styling in ListViewP carries over
            ' to the printed copy.
            ListVIP.Tag = Me.ListViewP.Items(IRow).Tag
            ListVIP.Font = Me.ListViewP.Items(IRow).Font
            Me.ListViewT.Items.Add(ListVIP)
        Next
        Exit Sub
RefreshErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' ListViewP.Visible, set by RefreshReport, picks the print path. The summary goes through
    ''' RefreshPOSPrintView to frmPOSPrinter2. The detail list goes straight to frmListViewPrintSet.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Me.ListViewP.Visible Then
            Call RefreshPOSPrintView()
            Dim fno As New frmPOSPrinter2
            fno.m_objListView = Me.ListViewT
            fno.m_strReportTitle = Me.Text
            fno.ShowDialog()
            ' Each print form is shown modally and disposed as soon as it closes.
            fno.Dispose()
            fno = Nothing
        Else
            Dim fno As New frmListViewPrintSet
            fno.m_objListView = Me.ListView1
            fno.m_strReportTitle = "会员充值营业报告"
            ' The subtitle repeats the time range, the operator box text, the current chain name
            ' and the print time to the minute.
            fno.m_strReportSubTitle = "营业时间:" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "至" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") + ",  操作员:" + Trim(Me.ComboBox2.Text) + ",  分店:" + Trim(main_ParamList.m_strCurrentChainName) + ",  打印:" + Now().ToString("yyyy-MM-dd HH:mm")
            fno.m_blnPageVerTypeFlg = True
            fno.ShowDialog()
            fno.Dispose()
            fno = Nothing
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-runs the report with the filter values currently on screen.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' ButtonX1 is enabled only in the detailed view, because ButtonX1_Click reads columns and Tags
    ''' that exist only in ListView1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo SelectIndexErr
        If Me.CheckBox1.Checked Then
            Me.ButtonX1.Enabled = False
        Else
            Me.ButtonX1.Enabled = True
        End If
        ' Switching views always refreshes, so the newly shown list is rebuilt with the current
        ' filters.
        Call RefreshReport()
        Exit Sub
SelectIndexErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmVIPPayForPrint for the selected detail row, passing its columns and the Tags stored
    ''' by RefreshReport01.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim strVIPNo As String
        Dim fsdx As frmVIPPayForPrint
        On Error GoTo SelectIndexErr
        ' Also checked here because ListView1_DoubleClick calls this method directly, whatever
        ' ButtonX1.Enabled is.
        If Me.CheckBox1.Checked Then Exit Sub
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                strVIPNo = Trim(Me.ListView1.SelectedItems(0).Text)
                ' The trimmed text leaves out the '合计:' row as well as the blank and
                ' per-payment-type rows, whose item text is ' '.
                If strVIPNo.Length > 0 And strVIPNo <> "合计:" Then
                    fsdx = New frmVIPPayForPrint
                    ' Column map of a detail row: 1 name, 2 sub number, 3 member type, 4 trade
                    ' date, 5 paid, 6 gift, 7 payment type, 9 member's chain. The Tag of SubItem 3
                    ' holds LiftSum_Val and becomes m_strVIPLeave.
                    fsdx.m_datPayForDate = main_ParamList.StringToDate(Me.ListView1.SelectedItems(0).SubItems(4).Text)
                    fsdx.m_strPayType = Trim(Me.ListView1.SelectedItems(0).SubItems(7).Text)
                    fsdx.m_strPayFor = Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text)
                    fsdx.m_strPayFree = Trim(Me.ListView1.SelectedItems(0).SubItems(6).Text)
                    fsdx.m_strVIPLeave = main_ParamList.StringToDouble(Me.ListView1.SelectedItems(0).SubItems(3).Tag)
                    fsdx.m_strVIPNo = strVIPNo
                    fsdx.m_strVIPName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                    fsdx.m_strVIPSubNo = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
                    ' m_strVIPSubName gets the same name column as m_strVIPName.
                    fsdx.m_strVIPSubName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                    fsdx.m_strVIPChainNo = Trim(Me.ListView1.SelectedItems(0).SubItems(9).Text)
                    fsdx.m_strListNo = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Tag)
                    fsdx.m_strVIPChainName = ""
                    fsdx.m_strVIPType = Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text)
                    fsdx.m_strSalerName = Trim(Me.ListView1.SelectedItems(0).SubItems(4).Tag)
                    fsdx.ShowDialog()
                    fsdx.Dispose()
                    fsdx = Nothing
                End If
            End If
        End If
        Exit Sub
SelectIndexErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as ButtonX1, including the view check.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonX1_Click(sender, e)
    End Sub

End Class
