''' <summary>
''' Shows the consumption and payment ledger of one member number, taken from TextBox1 or passed to
''' the constructor, over the date range of the two pickers. Button1 or Enter in the text box runs
''' RefreshReport. RefreshReport first asks VIPIsLocalChainType whether the number belongs to a
''' member type of the current chain. Only then does it load matching consumption rows into
''' ListView1, followed by a red totals row. Both methods build their SQL in sqlstr, read results
''' through mds and clear mds after use. Button2 hands the filled ListView1 and the date range to
''' frmListViewPrintSet, and the resize handler keeps the list filling the form.
''' </summary>
Public Class frmReportConsumeDubtVIP
    ''' <summary>
    ''' Member number given to the constructor, already trimmed; Load copies it into TextBox1 but
    ''' does not run the query.
    ''' </summary>
    Private m_strDefVIPNo As String

    Private Sub frmReportConsumeDubtVIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = Trim(m_strDefVIPNo)
        ' The range starts at midnight two years before today and ends just before the next
        ' midnight: 23.9999 hours is 86399.64 seconds, which reads as 23:59:59 once formatted for
        ' the query.
        DateTimePicker1.Value = Today.AddMonths(-24)
        DateTimePicker2.Value = Today.AddHours(23.9999)
    End Sub

    Private Sub ReSizeForm()
        ' GroupBox2 takes the full width and all the height below its top, and the list sits 4
        ' pixels narrower and 10 shorter inside it; with an 800 by 600 client area and GroupBox2
        ' at top 80, the list becomes 796 by 510.
        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
    End Sub

    Private Sub frmReportConsumeDubtVIP_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Takes the member number to show by default; it is trimmed here and again in Load.
    ''' </summary>
    Public Sub New(ByVal p_strDefVIPNo As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在  InitializeComponent() 调用之后添加任何初始化。
        m_strDefVIPNo = Trim(p_strDefVIPNo)
    End Sub

    ''' <summary>
    ''' Returns True only when the number matches a member whose VIP_Type is among the type names
    ''' TR_GetVIPTypeOfChain returns for the current chain, either as its main VIP_No or as a Sub_No
    ''' in VIP_Item; RefreshReport uses it as a gate, so members of other chains get an empty list.
    ''' </summary>
    Private Function VIPIsLocalChainType(ByVal p_strVIPNo As String) As Boolean
        ' Any runtime error jumps to L0, which clears it and returns whatever blnReturn held at
        ' that moment, normally False.
        On Error GoTo L0
        Dim blnReturn As Boolean = False
        ' Single quotes in the chain number and the member number are doubled so they stay inside
        ' the SQL string literals.
        sqlstr = "Select a.VIP_No From VIP_Main a,VIP_Item b,dbo.TR_GetVIPTypeOfChain('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') c"
        sqlstr = sqlstr & " WHERE a.VIP_No=b.VIP_No AND a.VIP_Type=c.Type_Name And (b.Sub_No='" & Replace(Trim(p_strVIPNo), "'", "''") & "' Or a.VIP_No='" & Replace(Trim(p_strVIPNo), "'", "''") & "')"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        ' Only the first row is checked; a null or all-blank VIP_No counts as no
                        ' match.
                        If Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_No"))).Length > 0 Then
                            blnReturn = True
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        Return blnReturn
L0:
        Err.Clear()
        Return blnReturn
    End Function

    ''' <summary>
    ''' Rebuilds ListView1 from the database for the number in TextBox1 and the picker range, then
    ''' reselects the row index that was selected before, if the new list is long enough.
    ''' </summary>
    Private Sub RefreshReport()
        ' An error at any point is cleared and the sub ends silently, so the list may hold only
        ' the rows added before the error.
        On Error GoTo L0
        Dim datTmp As DateTime
        Dim dblSumScoreVal As Double = 0
        Dim dblSumCash As Double = 0
        Dim dblSumOther As Double = 0
        Dim dblSumInteg As Double = 0
        Dim dblSumPayFor As Double = 0
        Dim dblSumPayFree As Double = 0
        ' Defaults to 0, so the first row is selected after a refresh even when nothing was
        ' selected before.
        Dim intCurrentSelectedIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intCurrentSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' A blank number leaves the list empty; this exit and the chain check below both skip the
        ' selection restore at the end.
        If Trim(TextBox1.Text) = "" Then Exit Sub
        '开始查询
        Dim lstReport As ListViewItem
        Dim lngLen As Long
        Dim lngI As Long
        Dim strTmp As String
        Dim strVIPNo As String = Trim(TextBox1.Text)
        If Not VIPIsLocalChainType(strVIPNo) Then
            Exit Sub
        End If
        ' Joins each consumption row to its member, for the type and the home chain returned as
        ' VIPChainNo, and to the chain where the trade happened, for its name; as inner joins,
        ' rows without a matching member or chain record are left out.
        sqlstr = "Select a.Chain_No,c.Chain_Name,b.VIP_Type,a.VIP_No,a.Sub_No,a.Trade_Date,a.User_Name,a.Take_Place,a.Score_Item,a.Score_Val,a.Score_Cash,"
        sqlstr = sqlstr & "a.Score_Other,a.Integ_Val,a.LiftSum_Val,a.Remarks,a.OrderNo,a.PayMent_Type,a.PayFor_Val,a.PayFree_Val,b.Chain_No As VIPChainNo"
        sqlstr = sqlstr & " From VIP_Consume_List a,VIP_Main b,Chain_Infor c WHERE a.VIP_No=b.VIP_No And a.Chain_No=c.Chain_No"
        ' Both bounds are inclusive and passed as yyyy-MM-dd HH:mm:ss text, so fractions of a
        ' second in the picker values are dropped.
        sqlstr = sqlstr & " And a.Trade_Date>='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.Trade_Date<='" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The number may match either the main VIP_No or a Sub_No, as in VIPIsLocalChainType.
        sqlstr = sqlstr & " And (a.VIP_No='" & Replace(strVIPNo, "'", "''") & "' Or a.Sub_No='" & Replace(strVIPNo, "'", "''") & "')"
        sqlstr = sqlstr & " Order By a.Trade_Date ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngLen = mds.Tables(0).Rows.Count
                If lngLen > 0 Then
                    ' Turns the row count into the last index for the inclusive For loop.
                    lngLen = lngLen - 1
                    For lngI = 0 To lngLen
                        lstReport = New ListViewItem
                        ' The column order built here must match the ListView columns and the
                        ' totals row below: date, VIP_No, Sub_No, type, chain, place, item,
                        ' payment type, six amount columns, LiftSum_Val, user, order number, home
                        ' chain and remarks.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Trade_Date")) Then
                            datTmp = CDate(mds.Tables(0).Rows(lngI).Item("Trade_Date"))
                            lstReport.Text = datTmp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' Null text fields show a single space rather than an empty cell.
                            lstReport.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIP_No")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIP_No").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Sub_No")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Sub_No").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIP_Type")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIP_Type").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Chain_No")) Then
                            ' Chain number and name share one cell as number|name; a missing
                            ' number gives a space before the bar, and a missing name leaves the
                            ' text ending in the bar.
                            strTmp = mds.Tables(0).Rows(lngI).Item("Chain_No").ToString
                        Else
                            strTmp = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Chain_Name")) Then
                            strTmp = strTmp & "|" & mds.Tables(0).Rows(lngI).Item("Chain_Name").ToString
                        Else
                            strTmp = strTmp & "|"
                        End If
                        lstReport.SubItems.Add(strTmp)
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Take_Place")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Take_Place").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Item")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Item").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("PayMent_Type")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("PayMent_Type").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("PayFor_Val")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("PayFor_Val").ToString))
                            ' Only non-null amounts are added to the running totals; a null shows
                            ' as 0 and adds nothing.
                            dblSumPayFor = dblSumPayFor + mds.Tables(0).Rows(lngI).Item("PayFor_Val")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("PayFree_Val")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("PayFree_Val").ToString))
                            dblSumPayFree = dblSumPayFree + mds.Tables(0).Rows(lngI).Item("PayFree_Val")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Val")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Val").ToString))
                            dblSumScoreVal = dblSumScoreVal + mds.Tables(0).Rows(lngI).Item("Score_Val")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Cash")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Cash").ToString))
                            dblSumCash = dblSumCash + mds.Tables(0).Rows(lngI).Item("Score_Cash")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Score_Other")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Score_Other").ToString))
                            dblSumOther = dblSumOther + mds.Tables(0).Rows(lngI).Item("Score_Other")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Integ_Val")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Integ_Val").ToString))
                            dblSumInteg = dblSumInteg + mds.Tables(0).Rows(lngI).Item("Integ_Val")
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("LiftSum_Val")) Then
                            ' LiftSum_Val is shown per row but not totalled, so its cell in the
                            ' totals row stays blank.
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("LiftSum_Val").ToString))
                        Else
                            lstReport.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("User_Name")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("User_Name").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("OrderNo")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("OrderNo").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("VIPChainNo")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("VIPChainNo").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Remarks")) Then
                            lstReport.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Remarks").ToString))
                        Else
                            lstReport.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(lstReport)
                    Next
                    ' The totals row is built only when at least one row was found; the seven
                    ' blank cells after the label put the six sums under PayFor_Val through
                    ' Integ_Val, and five trailing blanks fill the remaining columns.
                    lstReport = New ListViewItem
                    lstReport.Text = "合计:"
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(Trim(dblSumPayFor.ToString))
                    lstReport.SubItems.Add(Trim(dblSumPayFree.ToString))
                    lstReport.SubItems.Add(Trim(dblSumScoreVal.ToString))
                    lstReport.SubItems.Add(Trim(dblSumCash.ToString))
                    lstReport.SubItems.Add(Trim(dblSumOther.ToString))
                    lstReport.SubItems.Add(Trim(dblSumInteg.ToString))
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    lstReport.SubItems.Add(" ")
                    ' Red text sets the totals row apart from the data rows.
                    lstReport.ForeColor = Color.Red
                    ListView1.Items.Add(lstReport)
                End If
            End If
            mds.Clear()
        End If
        ' Restores the earlier selection by position, not by record; with index 5 and only 3 rows
        ' in the new list, nothing is selected.
        If ListView1.Items.Count > intCurrentSelectedIndex Then
            ListView1.Items.Item(intCurrentSelectedIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passes ListView1 itself to the print form, with the report title and a subtitle carrying
        ' the current picker range.
        Dim newPrint As New frmListViewPrintSet
        newPrint.m_objListView = ListView1
        newPrint.m_strReportTitle = "会员往来账目明细表"
        newPrint.m_strReportSubTitle = "营业时间:" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTimePicker2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        newPrint.ShowDialog()
        ' The dialog form is disposed as soon as it closes.
        newPrint.Dispose()
        newPrint = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in the number box runs the same refresh as Button1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub
End Class
