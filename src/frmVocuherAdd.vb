''' <summary>
''' Generates a numbered batch of voucher numbers for a chosen voucher type and saves them to
''' TR_Vouchers_Item. On load, ListView2 is filled from TR_Vouchers_Type. Selecting a type copies
''' its value, days, remarks, chain and time window into labels, label tags and two date fields.
''' ButtonM1 reads those together with the start/end numbers and prefix to build a buffer of rows in
''' ListView1, and ButtonM2 removes checked rows from that buffer. MButton1 checks the buffer
''' against existing numbers in groups, inserts each row, sets m_blnUpdateFlag and closes. The
''' shared sqlstr and mds are reused by every query here, and a type must be selected before
''' ButtonM1 has anything to build from.
''' </summary>
Public Class frmVocuherAdd
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Cleared on load and set to True only after MButton1 has run the inserts, so the caller can
    ''' tell after closing whether anything was saved.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Stays True until the first RefreshReport in Load completes, so selection events raised while
    ''' ListView2 is being filled are ignored.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' Time window of the selected type, copied into the tags of every generated row; it is reset
    ''' to the 1900 defaults on each selection change.
    ''' </summary>
    Private m_datTime1 As DateTime
    Private m_datTime2 As DateTime

    Private Sub frmVocuherAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0
        If e.KeyCode = Keys.Escape Then
            ' Escape closes through MButton2 and F1 saves through MButton1, each only when that
            ' button is enabled.
            If Me.MButton2.Enabled Then Call MButton2_Click(sender, e) : Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.MButton1.Enabled Then Call MButton1_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmVocuherAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT3.Tag = ""
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Call RefreshReport()
        m_blnIsFristRef = False
        ' Runs after the flag is cleared, so selecting the first type fires SelectedIndexChanged
        ' and fills the labels straight away.
        If Me.ListView2.Items.Count > 0 Then Me.ListView2.Items(0).Selected = True
        Me.m_blnUpdateFlag = False
    End Sub
    Private Sub RefreshReport()
        On Error GoTo L0
        Dim li As Long
        Dim ls_no As String
        Dim l_dou As Double
        Dim ldt As DateTime
        Dim l_litem As ListViewItem

        Me.ListView2.Items.Clear()

        ' sqlstr and mds are shared fields, also overwritten by JudegeItemNoIsUsed.
        sqlstr = "Select * From TR_Vouchers_Type Order By Item_Type ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count
                If li > 0 Then
                    li = li - 1
                    For i As Long = 0 To li
                        l_litem = New ListViewItem
                        ' Column layout is Text=Item_Type, SubItems(1)=value with Remarks in its
                        ' Tag, SubItems(2)=days with Time1 in its Tag, and SubItems(3)=chain with
                        ' Time2 in its Tag.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) Then
                            l_litem.Text = Trim(CType(mds.Tables(0).Rows(i)("Item_Type"), String))
                        Else
                            l_litem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            l_dou = CType(mds.Tables(0).Rows(i)("Item_Value"), Double)
                            l_litem.SubItems.Add(Trim(l_dou.ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Days")) Then
                            l_litem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Days").ToString))
                        Else
                            l_litem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Remarks")) Then
                            l_litem.SubItems(1).Tag = Trim(CType(mds.Tables(0).Rows(i)("Remarks"), String))
                        Else
                            l_litem.SubItems(1).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Chain_No")) Then
                            ls_no = Trim(CType(mds.Tables(0).Rows(i)("Chain_No"), String))
                        Else
                            ls_no = ""
                        End If
                        ' A blank chain is shown as this marker text, and ButtonM1 turns it back
                        ' into an empty chain.
                        If Trim(ls_no) = "" Then ls_no = "所有"
                        l_litem.SubItems.Add(ls_no)
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Time1")) Then
                            ldt = CType(mds.Tables(0).Rows(i)("Time1"), DateTime)
                            ls_no = ldt.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' A null Time1 falls back to a date-only string and a null Time2 to
                            ' the end of that day; SelectedIndexChanged parses both back into
                            ' DateTime.
                            ls_no = "1900-01-01"
                        End If
                        l_litem.SubItems(2).Tag = ls_no

                        If Not IsDBNull(mds.Tables(0).Rows(i)("Time2")) Then
                            ldt = CType(mds.Tables(0).Rows(i)("Time2"), DateTime)
                            ls_no = ldt.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ls_no = "1900-01-01 23:59:59"
                        End If
                        l_litem.SubItems(3).Tag = ls_no
                        Me.ListView2.Items.Add(l_litem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        On Error GoTo L0
        If m_blnIsFristRef Then Exit Sub
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT3.Tag = ""
        Me.LabelT2.Tag = ""
        ' Relies on VB's implicit string-to-date conversion; these defaults remain when nothing is
        ' selected.
        m_datTime1 = "1900-01-01"
        m_datTime2 = "1900-01-01 23:59:59"

        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            Me.LabelT1.Text = Trim(Me.ListView2.SelectedItems(0).Text)
            Me.LabelT2.Text = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
            Me.LabelT3.Text = Trim(Me.ListView2.SelectedItems(0).SubItems(2).Text)
            Me.LabelT3.Tag = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Tag)
            ' LabelT2.Tag holds the chain text and LabelT3.Tag holds the remarks; ButtonM1 and
            ' MButton1 read both.
            Me.LabelT2.Tag = Trim(Me.ListView2.SelectedItems(0).SubItems(3).Text)
            ' If a tag fails to parse, control jumps to L0, and any date not yet reached keeps the
            ' default set above.
            m_datTime1 = CType(Trim(Me.ListView2.SelectedItems(0).SubItems(2).Tag), DateTime)
            m_datTime2 = CType(Trim(Me.ListView2.SelectedItems(0).SubItems(3).Tag), DateTime)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM1.Click
        On Error GoTo L0
        Dim l_strChain As String = Trim(CType(Me.LabelT2.Tag, String))
        Dim l_Littem As ListViewItem
        Dim ls_type As String
        Dim ls_no As String
        Dim ls_pre As String
        Dim ls_fmt As String
        Dim l_dou As Double
        Dim l_day As Integer
        Dim l_in As Integer
        Dim l_count As Integer
        Dim baglen As Integer
        Dim bag1 As Long
        Dim bag2 As Long
        Dim bagi As Long

        Me.ListView1.Items.Clear()
        '获取字段:
        ls_type = Trim(Me.LabelT1.Text)
        l_dou = Val(Me.LabelT2.Text)
        l_day = Val(Me.LabelT3.Text)
        ls_no = Trim(Me.TextBox1.Text)
        ' The padding width is the longer of the two typed numbers, so leading zeros count. For
        ' example, start "0001" and end "250" give width 4, producing 0001 to 0250.
        baglen = ls_no.Length
        ls_no = Trim(Me.TextBox2.Text)
        ls_pre = Trim(Me.TextBox4.Text)

        If Trim(l_strChain) = "所有" Then l_strChain = ""

        If baglen < ls_no.Length Then baglen = ls_no.Length
        ' The prefix plus the width must not exceed 10 characters; prefix "AB" with width 9 gives
        ' 11 and is rejected.
        If baglen + ls_pre.Length > 10 Then
            MsgBox("编号最大长度为10位字符和数字的组合！", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        If ls_type.Length = 0 Then
            MsgBox("请选择要添加的抵用券类型！", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If
        ' Val reads only leading digits, so non-numeric input becomes 0.
        bag1 = Val(Me.TextBox1.Text)
        bag2 = Val(Me.TextBox2.Text)
        If bag1 > bag2 Then
            MsgBox("请正确输入开始编号和结束编号！", vbExclamation + vbOKOnly, "提示")
            Exit Sub
        End If

        ' The range is inclusive: start 5 and end 7 give l_count 2, and the loop from 0 to 2
        ' produces three numbers.
        l_count = CInt(bag2 - bag1)
        bagi = bag1
        ' A string of baglen zeros used as a custom numeric format, so ToString left-pads with
        ' zeros; values wider than the format print in full.
        ls_fmt = Space(baglen)
        ls_fmt = ls_fmt.Replace(" ", "0")
        For l_in = 0 To l_count
            ls_no = bagi.ToString(ls_fmt)
            bagi = bagi + 1
            l_Littem = New ListViewItem
            l_Littem.Text = ls_pre & ls_no
            l_Littem.SubItems.Add(ls_type)
            l_Littem.SubItems.Add(Trim(l_dou.ToString))
            l_Littem.SubItems.Add(Trim(l_day.ToString))
            ' ListView1 layout read by MButton1 is Text=number, SubItems(1)=type with chain Tag,
            ' SubItems(2)=value with remarks Tag, SubItems(3)=days with Time1 Tag, and item
            ' Tag=Time2.
            l_Littem.SubItems(1).Tag = Trim(l_strChain)
            l_Littem.SubItems(2).Tag = Trim(CType(Me.LabelT3.Tag, String))
            l_Littem.SubItems(3).Tag = m_datTime1
            l_Littem.Tag = m_datTime2
            Me.ListView1.Items.Add(l_Littem)
        Next

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonM2.Click
        On Error GoTo L0
        Dim li As Integer
        Dim i As Integer
        li = Me.ListView1.Items.Count
        If li > 0 Then
            If MsgBox("确实要从缓冲区中删除选择的编号吗？", vbYesNo + vbQuestion, "提示") = vbYes Then
                ' Walking backwards keeps the indices of rows not yet visited valid as rows are
                ' removed.
                For i = li - 1 To 0 Step -1
                    If Me.ListView1.Items(i).Checked Then Me.ListView1.Items(i).Remove()
                Next
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub MButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton2.Click
        Me.Close()
    End Sub

    Private Sub MButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton1.Click
        On Error GoTo L0

        Dim l_lm As Boolean
        Dim ls_strType As String = Trim(CType(Me.LabelT3.Tag, String))
        Dim ls_strChain As String = Trim(CType(Me.LabelT2.Tag, String))
        Dim l_str As String
        Dim l_dou As Double
        Dim ls_no As String
        Dim i As Integer
        Dim li As Integer
        Dim l_day As Integer

        l_lm = True

        li = Me.ListView1.Items.Count

        If li > 0 Then
            ls_no = ""
            l_day = 0

            ' Builds a string like ",'A','B'" with apostrophes doubled; l_day serves here as a
            ' group counter, and every 11 numbers are checked in one query.
            For i = 0 To li - 1
                l_str = Trim(Me.ListView1.Items(i).Text)
                ls_no &= ",'" & Replace(l_str, "'", "''") & "'"
                l_day += 1
                If l_day > 10 Then
                    ' JudegeItemNoIsUsed returns True only when existing numbers were found and
                    ' the user declined to continue, which stops the save.
                    l_lm = Not JudegeItemNoIsUsed(ls_no)
                    If Not l_lm Then
                        Exit For
                    Else
                        ls_no = ""
                        l_day = 0
                    End If
                End If
            Next
            ' Checks the final partial group left after the loop.
            If l_lm AndAlso l_day > 0 AndAlso JudegeItemNoIsUsed(ls_no) Then
                l_lm = False
            End If

            If Not l_lm Then Exit Sub
        Else
            Exit Sub
        End If

        li = Me.ListView1.Items.Count
        If li > 0 Then
            ' Maximum is li+2 while the loop adds only li steps; the bar is then jumped to
            ' Maximum.
            Me.ProgressBar1.Maximum = li + 2
            Me.ProgressBar1.Minimum = 0
            Me.ProgressBar1.Visible = True

            For i = li - 1 To 0 Step -1
                l_str = Trim(Me.ListView1.Items(i).Text)
                l_dou = Val(Me.ListView1.Items(i).SubItems(2).Text)
                l_day = Val(Me.ListView1.Items(i).SubItems(3).Text)
                ls_strType = Trim(CType(Me.ListView1.Items(i).SubItems(2).Tag, String))
                ls_strChain = Trim(CType(Me.ListView1.Items(i).SubItems(1).Tag, String))

                ' IF NOT EXISTS lets the server skip numbers that already exist one by one, which
                ' is why continuing after the duplicate prompt still leaves those rows unchanged.
                sqlstr = "IF NOT EXISTS(SELECT ListNo From TR_Vouchers_Item WHERE Item_No='" & Replace(l_str, "'", "''") & "')"
                sqlstr &= " INSERT INTO TR_Vouchers_Item(Item_No,Item_Type,Item_Value,Item_Days,Item_State,"
                sqlstr &= " TradeTime,TradeMan,StartTime,SendMan,EndTime,UsedTime,UsedMan,Remarks,Chain_No,Time1,Time2)"
                sqlstr &= " VALUES('" & Replace(l_str, "'", "''") & "','" & Replace(Trim(Me.ListView1.Items(i).SubItems(1).Text), "'", "''") & "'"
                ' New rows get Item_State 0, the server time from GetDate() as TradeTime, and the
                ' current user as TradeMan.
                sqlstr &= "," & Trim(l_dou.ToString) & "," & Trim(l_day.ToString) & ",0,GetDate(),'" & Replace(main_ParamList.m_strUserName, "'", "''") & "'"

                ' StartTime, EndTime and UsedTime are set to 1900-01-01 with SendMan and UsedMan
                ' empty; Remarks, Chain_No and Time1 come from the row tags, with Time1 kept to
                ' the minute.
                sqlstr &= ",'1900-01-01','','1900-01-01','1900-01-01','','" & Replace(ls_strType, "'", "''") & "','" & Replace(Trim(ls_strChain), "'", "''") & "','" & CType(Me.ListView1.Items(i).SubItems(3).Tag, DateTime).ToString("yyyy-MM-dd HH:mm")
                sqlstr &= "','" & CType(Me.ListView1.Items(i).Tag, DateTime).ToString("yyyy-MM-dd HH:mm") & "')"

                Call RunCommSql(sqlstr, True, False, False)
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
            Next
            Me.ProgressBar1.Value = Me.ProgressBar1.Maximum
            Me.ProgressBar1.Visible = False
            ' Set just before closing so the caller sees it once the form is gone.
            Me.m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function JudegeItemNoIsUsed(ByVal p_strBagsNo As String) As Boolean
        On Error GoTo L0
        Dim li As Integer
        Dim i As Integer
        Dim ls_str As String = ""

        JudegeItemNoIsUsed = False
        If p_strBagsNo.Length < 1 Then Return False
        ' Dropping the leading comma and replacing each remaining comma turns "'A','B'" into "'A'
        ' OR Item_No='B'".
        p_strBagsNo = Mid(p_strBagsNo, 2)
        p_strBagsNo = p_strBagsNo.Replace(",", " OR Item_No=")

        sqlstr = "SELECT Item_No FROM TR_Vouchers_Item WHERE Item_No=" & p_strBagsNo & " ORDER BY Item_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                li = mds.Tables(0).Rows.Count
                If li > 0 Then
                    li = li - 1
                    For i = 0 To li
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_No")) Then
                            ' Collects every number that already exists into a comma-separated
                            ' list for the prompt.
                            ls_str &= "," & Trim(CType(mds.Tables(0).Rows(i)("Item_No"), String))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ls_str.Length > 0 Then
            ls_str = Mid(ls_str, 2)
            ' Answering Yes falls through and returns False, so the save continues; any other
            ' answer returns True.
            If MsgBox("以下电子券号已经存在，不能重复创建，是否继续？" & vbCrLf & vbCrLf & ls_str, vbYesNo + vbQuestion, "提示") <> vbYes Then
                Return True
            End If
        End If
        Exit Function
L0:
        ' Any error is reported as "not used", so the caller goes on with the save.
        Err.Clear()
        Return False
    End Function

End Class
