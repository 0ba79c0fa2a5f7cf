''' <summary>
''' Lets the user filter registered VIP members and append the checked ones to a list view owned by
''' the caller, whose confirmation prompt calls it the SMS send list. On load, the chain comes from
''' main_ParamList, InitBasic fills the filter combos, and RefreshVipInform builds one SQL query
''' from every filter control and fills ListView2 with checkable rows. Button2 copies the checked
''' rows into m_objListView, skipping members already there, then sets m_blnUpdateFlag and closes.
''' The caller must assign m_objListView before showing the form, and can read m_blnUpdateFlag after
''' the form closes. Runtime errors in most handlers jump to err_Form and are cleared without a
''' message.
''' </summary>
Public Class frmVoucherVIPList
    
    ''' <summary>
    ''' Reset to False on Load and set True only by Button2 after at least one row is checked, so
    ''' the caller can tell whether anything was appended.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '传递返回用的变量
    ''' <summary>
    ''' Target list; JudgeBySubNo reads its SubItems(1).Tag as the member number, and Button2
    ''' numbers new rows after its current count.
    ''' </summary>
    Public m_objListView As ListView   '需要插入的ListView位置
    
    ''' <summary>
    ''' Escape behaves like the close button and F1 like the query button.
    ''' </summary>
    Private Sub frmVoucherVIPList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmVoucherVIPList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Text shows "number|name" for the user, while Tag holds only the chain number;
        ' RefreshVipInform filters on Tag, and an empty Tag means no chain filter.
        TextChain.Text = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        TextChain.Tag = Trim(main_ParamList.m_strCurrentChainNo)
        ' The chain can be changed only when both flags are True; otherwise the user stays on the
        ' current chain.
        If main_ParamList.m_blnIsAllChain = True Then
            If main_ParamList.m_blnReportCanSelChain = True Then
                ButChain.Enabled = True
            Else
                ButChain.Enabled = False
            End If
        Else
            ButChain.Enabled = False
        End If

        ' InitBasic must run first, because RefreshVipInform reads the combo texts it sets as
        ' defaults.
        Call InitBasic()
        Call RefreshVipInform(False)
        m_blnUpdateFlag = False
    End Sub
    Private Sub InitBasic()
        On Error GoTo err_Form
        ' "<所有>" is the "all" choice; RefreshVipInform compares against this exact text to skip
        ' the sex and type filters.
        ComboBox2.Items.Add("<所有>")
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("男")
        ComboBox1.Items.Add("女")
        Dim l_i As Long
        Dim iCount As Long
        ' Fills both age-bound combos with 15 through 80, inclusive.
        For iCount = 15 To 80 Step 1
            ComboBox3.Items.Add(Trim(iCount.ToString()))
            ComboBox4.Items.Add(Trim(iCount.ToString()))
        Next

        ' Only the ItemText column (the type name) is read below; null names are skipped when
        ' filling ComboBox2.
        sqlstr = " Select 2 As IdTemp,'会员类型' As Basic_Type,Type_Name As ItemText,'' As ItemNo From VIP_Type"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_i = mds.Tables(0).Rows.Count
                If l_i > 0 Then
                    l_i = l_i - 1
                    For iCount = 0 To l_i Step 1
                        If IsDBNull(mds.Tables(0).Rows(iCount)("ItemText")) = False Then
                            ComboBox2.Items.Add(mds.Tables(0).Rows(iCount)("ItemText"))
                        End If
                    Next
                End If
            End If
            ' Empties the dataset's tables once the names have been copied into the combo.
            mds.Clear()
        End If
        ' With these defaults, the first query applies no sex or type filter, and the age range
        ' covers the full list if CheckBox2 is on.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "15"
        ComboBox4.Text = "80"

        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' p_blnKey is passed unchanged to GetDateSet; Load passes False, and the query button and
    ''' chain change pass True.
    ''' </summary>
    Private Sub RefreshVipInform(ByVal p_blnKey As Boolean)
        On Error GoTo err_Form
        Dim l_dtmTemp As DateTime
        Dim l_List_Inform As ListViewItem
        Dim l_i As Long
        Dim eachCount As Long
        Dim l_strDate2 As String
        Dim l_strDate3 As String
        Dim l_strChainNo As String
        Dim l_strType As String
        Dim l_strFind As String
        Dim l_iSelItem As Integer = 0
        ' Birthdays are compared as "MM-dd" text, e.g. a picker on March 5 gives "03-05". Because
        ' Between is a string comparison, a range that wraps past the year end, such as "12-20" to
        ' "01-10", matches no rows.
        l_strDate2 = DateTimePicker1.Value.Month.ToString("00") & "-" & DateTimePicker1.Value.Day.ToString("00")
        l_strDate3 = DateTimePicker2.Value.Month.ToString("00") & "-" & DateTimePicker2.Value.Day.ToString("00")
        ' Remembers the selected index so the same position can be reselected after the refill.
        If ListView2.SelectedItems.Count > 0 Then
            l_iSelItem = ListView2.SelectedItems.Item(0).Index
        End If
        ListView2.Items.Clear()
        l_strChainNo = Trim(TextChain.Tag)
        l_strType = Trim(ComboBox2.Text)
        If l_strType = "<所有>" Then l_strType = ""
        sqlstr = "Select a.Sub_No,a.Sub_Name,a.Sub_Sex,a.Sub_Borth,a.Sub_TelNo,b.VIP_Type,b.VIP_UsedSum,b.VIP_IntegVal,b.Chain_No,a.LastTime"
        ' Both the member's sub-record and its main record must have state '在册'.
        sqlstr = sqlstr & " From VIP_Item a,VIP_Main b Where a.VIP_No=b.VIP_No And a.Sub_State='在册' And b.VIP_State='在册'"
        If CheckBox1.Checked = True Then
            ' Style 120 renders the date as yyyy-mm-dd..., so Right(...,5) of the first ten
            ' characters yields the "mm-dd" part compared above.
            sqlstr = sqlstr & " And (Right(convert(varchar(10),a.Sub_Borth,120),5) Between '" & l_strDate2 & "' and '" & l_strDate3 & "')"
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.Sub_Sex='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If CheckBox2.Checked = True Then
            ' datediff(year) counts calendar-year boundaries crossed, not whole birthdays, so
            ' someone born on the last day of a year counts as 1 the next day. Non-numeric combo
            ' text becomes 0 through Val.
            sqlstr = sqlstr & " And (datediff(year,Sub_Borth,GetDate())>=" & CLng(Val(Trim(ComboBox3.Text))) & " And datediff(year,Sub_Borth,GetDate())<=" & CLng(Val(Trim(ComboBox4.Text))) & ")"
        End If
        If CheckBox3.Checked = True Then
            ' Keeps only members whose LastTime is more than N days ago; a null LastTime makes
            ' datediff null, so those rows are excluded.
            sqlstr = sqlstr & " And datediff(day,LastTime,GetDate())>" & Trim(NumericUpDown1.Value.ToString)
        End If
        If Trim(l_strChainNo).Length > 0 Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(l_strChainNo), "'", "''") & "'"
        End If
        If l_strType.Length > 0 Then
            sqlstr = sqlstr & " And b.VIP_Type='" & Replace(Trim(l_strType), "'", "''") & "'"
        End If
        ' The search text matches an exact VIP_No or Sub_No, any part of the name, spelling code
        ' or address, or the start of the phone number. Single quotes are doubled before being
        ' inserted.
        If Trim(TextBoxX1.Text) <> "" Then
            l_strFind = Replace(Trim(TextBoxX1.Text), "'", "''")
            sqlstr = sqlstr & " And (a.VIP_No='" & l_strFind & "' Or a.Sub_No='" _
                & l_strFind & "' Or a.Sub_Name Like '%" _
                & l_strFind & "%' Or a.SpellCode Like '%" _
                & l_strFind & "%' Or Sub_TelNo Like '" _
                & l_strFind & "%' Or a.Sub_Addres Like '%" _
                & l_strFind & "%')"
        End If
        sqlstr = sqlstr + " Order By a.Sub_No ASC"
        mds = GetDateSet(sqlstr, p_blnKey, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_i = mds.Tables(0).Rows.Count
                If l_i > 0 Then
                    l_i = l_i - 1
                    ' Column order is: Sub_No as the text, then name, type, phone, birth date,
                    ' sex, used sum, points, last time and chain. Button2 reads SubItems by
                    ' position, so reordering here changes what it copies.
                    For eachCount = 0 To l_i Step 1
                        l_List_Inform = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Sub_No")) = False Then
                            l_List_Inform.Text = Trim(mds.Tables(0).Rows(eachCount)("Sub_No"))
                        Else
                            ' A null value becomes a single space, so every row keeps all ten
                            ' columns and the positional reads stay valid.
                            l_List_Inform.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Sub_Name")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("Sub_Name")))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("VIP_Type")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("VIP_Type")))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Sub_TelNo")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("Sub_TelNo")))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Sub_Borth")) = False Then
                            l_dtmTemp = CDate(mds.Tables(0).Rows(eachCount)("Sub_Borth"))
                            l_List_Inform.SubItems.Add(l_dtmTemp.ToString("yyyy-MM-dd"))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Sub_Sex")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("Sub_Sex")))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("VIP_UsedSum")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("VIP_UsedSum").ToString))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("VIP_IntegVal")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("VIP_IntegVal").ToString))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("LastTime")) = False Then
                            l_dtmTemp = CDate(mds.Tables(0).Rows(eachCount)("LastTime"))
                            l_List_Inform.SubItems.Add(l_dtmTemp.ToString("yyyy-MM-dd"))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(eachCount)("Chain_No")) = False Then
                            l_List_Inform.SubItems.Add(Trim(mds.Tables(0).Rows(eachCount)("Chain_No")))
                        Else
                            l_List_Inform.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(l_List_Inform)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reselects only if the old index still exists; e.g. index 6 was selected and only 5 rows
        ' came back, so nothing is selected.
        If Not (ListView2.Items.Count <= l_iSelItem) Then
            ListView2.Items.Item(l_iSelItem).Selected = True
        End If

        Exit Sub
' An error here leaves any rows already added in ListView2.
err_Form:
        Err.Clear()
    End Sub

    Private Sub ButChain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButChain.Click
        Dim l_fmChainSel As frmChainListSel
        On Error GoTo err_Form
        l_fmChainSel = New frmChainListSel
        ' The picker allows clearing the selection; a confirmed empty choice is shown as "<所有>"
        ' and removes the chain filter.
        l_fmChainSel.m_blnCanSelClear = True
        l_fmChainSel.m_strSelChainNo = Trim(TextChain.Tag)
        l_fmChainSel.ShowDialog()
        If l_fmChainSel.m_blnUpdateFlag = True Then
            If Trim(l_fmChainSel.m_strSelChainNo) = "" Then
                TextChain.Text = "<所有>"
                TextChain.Tag = ""
            Else
                TextChain.Text = Trim(l_fmChainSel.m_strSelChainNo) & "|" & Trim(l_fmChainSel.m_strSelChainName)
                TextChain.Tag = Trim(l_fmChainSel.m_strSelChainNo)
            End If
            ' Requeries only when the picker reports a confirmed change.
            Call RefreshVipInform(True)
        End If
        l_fmChainSel.Dispose()
        l_fmChainSel = Nothing
        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshVipInform(True)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checked rows turn blue. This also fires for the bulk check and invert buttons, which set
    ''' Checked row by row.
    ''' </summary>
    Private Sub ListView2_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView2.ItemChecked
        If e.Item.Checked = True Then
            e.Item.ForeColor = Color.Blue
        Else
            e.Item.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then appends each checked row not already in m_objListView. Numbering
    ''' continues from the target's count: with 3 existing rows, two new members get "4" and "5".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim l_i, l_iTemp, l_iCount As Integer
        Dim l_List_Inform As ListViewItem
        Dim l_strSubNo As String
        Dim l_strSubName, l_strBorth As String
        Dim l_strSex As String
        Dim l_blnSure As Boolean
        On Error GoTo err_Form
        l_iTemp = m_objListView.Items.Count
        l_blnSure = False
        l_iCount = ListView2.Items.Count
        If l_iCount > 0 Then
            ' Answering anything but Yes leaves both lists unchanged.
            If MsgBox("确实要添加当前选择的会员信息到短信发送列表吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
            For l_i = 0 To l_iCount - 1 Step 1
                If ListView2.Items(l_i).Checked = True Then
                    l_strSubNo = Trim(ListView2.Items(l_i).Text)
                    l_strSubName = Trim(ListView2.Items(l_i).SubItems(1).Text)
                    l_strSex = Trim(ListView2.Items(l_i).SubItems(5).Text)
                    l_strBorth = Trim(ListView2.Items(l_i).SubItems(3).Text)
                    If Not (JudgeBySubNo(l_strSubNo) = True) Then
                        l_List_Inform = New ListViewItem
                        l_iTemp = l_iTemp + 1
                        l_List_Inform.Text = Trim(l_iTemp.ToString)
                        l_List_Inform.SubItems.Add(l_strSubName)
                        l_List_Inform.SubItems.Add(l_strBorth)
                        ' The fourth column combines sex and member number, e.g. "男:1001".
                        l_List_Inform.SubItems.Add(l_strSex & ":" & l_strSubNo)
                        l_List_Inform.Tag = "0"
                        ' This Tag holds the member number that JudgeBySubNo uses to detect
                        ' duplicates, so it must stay on SubItems(1).
                        l_List_Inform.SubItems(1).Tag = Trim(l_strSubNo)
                        m_objListView.Items.Add(l_List_Inform)
                    End If
                    ' Set for every checked row, including skipped duplicates, so the form still
                    ' closes with the flag True even when nothing new was added.
                    l_blnSure = True
                End If
            Next
            If l_blnSure = True Then
                m_blnUpdateFlag = True
                Me.Close()
            Else
                ' Shown when rows exist but none are checked; the else branch below covers an
                ' empty list.
                MsgBox("没有选择的会员信息！", MsgBoxStyle.Exclamation, "提示")
            End If
        Else
            MsgBox("没有选择的会员信息！", MsgBoxStyle.Exclamation, "提示")
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Scans m_objListView linearly for a row whose trimmed SubItems(1).Tag equals the trimmed
    ''' number. Returns False for an empty list, and also if an error is raised during the scan.
    ''' </summary>
    Private Function JudgeBySubNo(ByVal p_strSubNo As String) As Boolean
        Dim l_strTemp As String
        Dim l_i, l_iCount As Integer
        JudgeBySubNo = False
        l_strTemp = Trim(p_strSubNo)
        On Error GoTo err_Form
        l_iCount = m_objListView.Items.Count
        If l_iCount > 0 Then
            For l_i = 0 To l_iCount - 1
                If Trim(CStr(m_objListView.Items(l_i).SubItems(1).Tag)) = l_strTemp Then
                    JudgeBySubNo = True
                    Exit Function
                End If
            Next
        End If
        Exit Function
err_Form:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Checks every row in ListView2.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim l_i, l_iCount As Integer
        On Error GoTo err_Form
        l_iCount = ListView2.Items.Count
        If l_iCount > 0 Then
            For l_i = 0 To l_iCount - 1 Step 1
                ListView2.Items(l_i).Checked = True
            Next
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inverts each row's check state: checked rows become unchecked and the rest become checked.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim l_i, l_iCount As Integer
        On Error GoTo err_Form
        l_iCount = ListView2.Items.Count
        If l_iCount > 0 Then
            For l_i = 0 To l_iCount - 1 Step 1
                If ListView2.Items(l_i).Checked Then
                    ListView2.Items(l_i).Checked = False
                Else
                    ListView2.Items(l_i).Checked = True
                End If
            Next
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The date pickers are editable only while the birthday filter is on; RefreshVipInform reads
    ''' them only when CheckBox1 is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo err_Form
        If CheckBox1.Checked = True Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same query as the query button.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enables the age-bound combos only while the age filter is on, matching the CheckBox2 test in
    ''' RefreshVipInform.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        On Error GoTo err_Form
        If CheckBox2.Checked = True Then
            ComboBox3.Enabled = True
            ComboBox4.Enabled = True
        Else
            ComboBox3.Enabled = False
            ComboBox4.Enabled = False
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enables the day count only while the inactivity filter is on; RefreshVipInform uses
    ''' NumericUpDown1 only when CheckBox3 is checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        On Error GoTo err_Form
        If CheckBox3.Checked = True Then
            NumericUpDown1.Enabled = True
        Else
            NumericUpDown1.Enabled = False
        End If
        Exit Sub
err_Form:
        Err.Clear()
    End Sub
End Class
