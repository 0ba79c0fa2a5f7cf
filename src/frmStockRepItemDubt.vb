' Shows the checked stock bill lines for the current chain, filtered by a date range, a warehouse
' and an item search, with a final summary row that totals quantity and value in and out. Form
' load reads the server date to set the date pickers, fills the warehouse combo through
' InitBasicItem and then calls RefreshStockReport, which builds the SQL, fills ListView1 and
' appends the summary row. The query button, Enter in TextBox1 and RefrshItemNo all rerun that
' same refresh. The detail button and a double-click open the selected bill in an outgoing or
' incoming editor, chosen by the trade type kept in the row. InitBasicItem and RefreshStockReport
' share the sqlstr and mds variables, which are not declared in this class.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Keyboard

Public Class frmStockRepItemDubt


    Private m_blnIsFristRef As Boolean
    ''' <summary>
    ''' Trimmed item number passed to the constructor; when it is non-empty, load sets the start
    ''' date 30 days back instead of 1 day back.
    ''' </summary>
    Private m_strDefItemNo As String
    ''' <summary>
    ''' Server time read once in load; the print subtitle reuses it as the print time, so it shows
    ''' when the form opened, not when printing happened.
    ''' </summary>
    Private m_datServerTime As Date
    Public Sub New(ByVal p_strItemNo As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_strDefItemNo = Trim(p_strItemNo)

    End Sub
    ''' <summary>
    ''' Only replaces the search text and does not requery or change m_strDefItemNo, unlike
    ''' RefrshItemNo, which does both.
    ''' </summary>
    Public Sub RefreshNewItemNo(ByVal p_strItemNo As String)
        TextBox1.Text = Trim(p_strItemNo)

    End Sub

    Private Sub frmStockRepItemDubt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure in the load steps jumps to L0 and is silently discarded, so later steps such
        ' as the first refresh may be skipped.
        On Error GoTo L0

        m_blnIsFristRef = True
        TextBox1.Text = m_strDefItemNo
        m_datServerTime = GetServerDate()
        ' 23.9999 hours is about 23 h 59 min 59.64 s, so the end picker shows the last moment of
        ' the server's current day.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        ' With an item number the start is midnight 30 days before the server date, otherwise
        ' midnight of the previous day; setting DateTime1 also runs the clamp in
        ' DateTime1_ValueChanged.
        If m_strDefItemNo.Length > 0 Then
            DateTime1.Value = m_datServerTime.Date.AddDays(-30)
        Else
            DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        End If


        ' When ReadReportConfigSub returns True the header becomes clickable, which is the only
        ' way ListView1_ColumnClick can sort.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The combo must be filled first so that ComboBox1.Text is already "<所有>" when
        ' RefreshStockReport reads it as the warehouse filter.
        InitBasicItem()
        RefreshStockReport()
        Exit Sub
L0:
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Stores the trimmed number as the new default, puts it in the search box and requeries at
    ''' once.
    ''' </summary>
    Public Sub RefrshItemNo(ByVal p_strItemNo As String)

        m_strDefItemNo = Trim(p_strItemNo)

        TextBox1.Text = Trim(m_strDefItemNo)

        RefreshStockReport()


    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo L0
        ' Sorts by the clicked column through ListViewSetOrder; any error is swallowed.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo L0
        ' Stretches both group boxes to the right edge and the lower box to the bottom, then
        ' insets the list by 4 px in width and 10 px in height inside it.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmStockRepItemDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo L0
        ' "<所有>" is the first entry. RefreshStockReport treats it, like an empty text, as meaning
        ' no warehouse filter.
        ComboBox1.Items.Add("<所有>")

        ' Takes warehouse names that belong to the current chain plus those with an empty
        ' Chain_No. Single quotes in the chain number are doubled to keep the literal intact.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        ' The shared dataset is cleared before reuse and again after reading, so its rows never
        ' carry into the next query.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                Dim m_intRowCount As Integer
                Dim m_intIndex As Integer
                m_intRowCount = mds.Tables(0).Rows.Count
                If m_intRowCount > 0 Then
                    For m_intIndex = 0 To m_intRowCount - 1

                        ' Null names are skipped, so the combo holds only the sentinel and the
                        ' non-null names, in query order.
                        If IsDBNull(mds.Tables(0).Rows(m_intIndex).Item("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(m_intIndex).Item("Item_Name"))))
                        End If

                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from scratch on every call, shows a wait panel during the query and
    ''' always closes it, whether the call succeeds or fails.
    ''' </summary>
    Private Sub RefreshStockReport()


        Dim m_datTradeTime As Date
        Dim m_strBillNo As String
        Dim m_dblCountIn As Double
        Dim m_dblValueIn As Double
        Dim m_dblCountInTotal As Double
        Dim m_dblValueInTotal As Double
        Dim m_dblCountOut As Double
        Dim m_dblCountOutTotal As Double
        Dim m_dblValueOut As Double
        Dim m_dblValueOutTotal As Double
        Dim m_dblPrice As Double
        Dim m_strStockName As String
        Dim mlst As ListViewItem
        Dim m_lngIndex As Long
        Dim m_lngListCount As Long

        On Error GoTo L0

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Remembers the selected row so the same index can be reselected after the rebuild; with
        ' no selection it defaults to 0, so the first row ends up selected.
        Dim m_intSelectedIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            m_intSelectedIndex = ListView1.SelectedItems(0).Index
        End If

        m_dblCountInTotal = 0
        m_dblCountOutTotal = 0
        m_dblValueInTotal = 0
        m_dblValueOutTotal = 0

        m_dblValueIn = 0
        m_dblCountIn = 0
        m_dblCountOut = 0
        m_dblValueOut = 0

        ListView1.Items.Clear()

        m_strStockName = Trim(ComboBox1.Text)

        sqlstr = "Select a.Bill_No,a.TradeType,a.TradeTime,b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Type,b.Item_Price,b.Item_CountIn,b.Item_ValueIn,"
        sqlstr = sqlstr & "b.Item_CountOut,b.Item_ValueOut,a.OrderNo From TR_Stock_Bill a,TR_Stock_Bill_Item b "
        ' Only bills with CheckFlag = 1 for the current chain are included.
        sqlstr = sqlstr & " WHERE(a.Bill_No = b.Bill_No And a.CheckFlag =1) And a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Only the date parts of the pickers are used. A start of 10:30 still includes that whole
        ' day, and the end bound covers the end day up to 23:59:59.
        sqlstr = sqlstr & " And a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If Not m_strStockName = "" And Not m_strStockName = "<所有>" Then
            sqlstr = sqlstr & " And a.StockName='" & Replace(Trim(m_strStockName), "'", "''") & "'"
        End If
        ' A non-blank search matches item number or item type exactly, or item name or Item_Spell
        ' as a substring.
        If Not Trim(TextBox1.Text) = "" Then
            sqlstr = sqlstr & " And (b.Item_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or b.Item_Type='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
            sqlstr = sqlstr & " Or b.Item_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or b.Item_Spell Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If

        ' Rows come in trade time order, then by OrderNo and item number, so the list reads
        ' chronologically.
        sqlstr = sqlstr & " Order By a.TradeTime,a.OrderNo,b.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m_lngListCount = mds.Tables(0).Rows.Count
                If m_lngListCount > 0 Then

                    ' Turned into the last row index for the loop. The summary adds 1 back, e.g. 5
                    ' rows loop from 0 to 4 and the summary shows "5 条".
                    m_lngListCount = m_lngListCount - 1
                    For m_lngIndex = 0 To m_lngListCount

                        mlst = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Bill_No")) = False Then
                            mlst.Text = CStr(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Bill_No"))
                        Else
                            mlst.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("OrderNo")) = False Then
                            ' OrderNo is kept only in the row's Tag and is not shown as a column.
                            mlst.Tag = mds.Tables(0).Rows(CInt(m_lngIndex)).Item("OrderNo")
                        Else
                            mlst.Tag = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("TradeTime")) = False Then
                            m_datTradeTime = CDate(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("TradeTime"))
                            mlst.SubItems.Add(m_datTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_No")) = False Then
                            mlst.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_No"))))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("TradeType")) = False Then
                            ' The trade type is stored on the Tag of the trade time cell (sub-item
                            ' 1). A null becomes "0", which Button4_Click treats as an incoming
                            ' bill.
                            mlst.SubItems(1).Tag = Trim(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("TradeType").ToString)
                        Else
                            mlst.SubItems(1).Tag = "0"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Name")) = False Then
                            mlst.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Name"))))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Type")) = False Then
                            ' Despite its name, m_strBillNo holds Item_Type here; it fills the
                            ' fifth column.
                            m_strBillNo = Trim(CStr(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Type")))
                        Else
                            m_strBillNo = " "
                        End If
                        mlst.SubItems.Add(m_strBillNo)


                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Unite")) = False Then
                            mlst.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Unite"))))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Price")) = False Then
                            m_dblPrice = CDbl(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_Price"))
                            mlst.SubItems.Add(Trim(m_dblPrice.ToString("F2")))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        ' A null quantity or value leaves its cell blank and adds nothing to its
                        ' total, so the totals cover only non-null cells.
                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_CountIn")) = False Then
                            m_dblCountIn = CDbl(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_CountIn"))
                            m_dblCountInTotal = m_dblCountInTotal + m_dblCountIn
                            mlst.SubItems.Add(Trim(m_dblCountIn.ToString))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_ValueIn")) = False Then
                            m_dblValueIn = CDbl(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_ValueIn"))
                            m_dblValueInTotal = m_dblValueInTotal + m_dblValueIn
                            mlst.SubItems.Add(Trim(m_dblValueIn.ToString))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_CountOut")) = False Then
                            m_dblCountOut = CDbl(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_CountOut"))
                            m_dblCountOutTotal = m_dblCountOutTotal + m_dblCountOut
                            mlst.SubItems.Add(Trim(m_dblCountOut.ToString))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_ValueOut")) = False Then
                            m_dblValueOut = CDbl(mds.Tables(0).Rows(CInt(m_lngIndex)).Item("Item_ValueOut"))
                            m_dblValueOutTotal = m_dblValueOutTotal + m_dblValueOut
                            mlst.SubItems.Add(Trim(m_dblValueOut.ToString))
                        Else
                            mlst.SubItems.Add(" ")
                        End If

                        ' Sub-items 7 to 10 are count in, value in, count out and value out.
                        ' UseItemStyleForSubItems must be False, or these per-cell colours would
                        ' be ignored.
                        mlst.SubItems(7).BackColor = Color.Linen
                        mlst.SubItems(8).BackColor = Color.Linen
                        mlst.SubItems(9).BackColor = Color.Cyan
                        mlst.SubItems(10).BackColor = Color.Cyan
                        mlst.UseItemStyleForSubItems = False

                        ListView1.Items.Add(mlst)

                    Next

                    ' The summary row text "合计:" is what Button4_Click checks to refuse opening it
                    ' as a bill. The count and five blanks line the totals up under sub-items 7 to
                    ' 10.
                    mlst = New ListViewItem

                    mlst.Text = "合计:"
                    mlst.Tag = ""

                    mlst.SubItems.Add(Trim((m_lngListCount + 1).ToString) & " 条")
                    mlst.SubItems.Add(" ")
                    mlst.SubItems.Add(" ")
                    mlst.SubItems.Add(" ")
                    mlst.SubItems.Add(" ")
                    mlst.SubItems.Add(" ")

                    mlst.SubItems.Add(m_dblCountInTotal.ToString("F2"))
                    mlst.SubItems.Add(m_dblValueInTotal.ToString("F2"))
                    mlst.SubItems.Add(m_dblCountOutTotal.ToString("F2"))
                    mlst.SubItems.Add(m_dblValueOutTotal.ToString("F2"))
                    mlst.BackColor = Color.NavajoWhite
                    ' Here the item style is applied to every cell, so the whole summary row is
                    ' NavajoWhite.
                    mlst.UseItemStyleForSubItems = True

                    ListView1.Items.Add(mlst)

                End If
            End If


            mds.Clear()
        End If

        ' If the new list has no more rows than the saved index, for example after an empty
        ' result, nothing is reselected.
        If ListView1.Items.Count > m_intSelectedIndex Then
            ListView1.Items.Item(m_intSelectedIndex).Selected = True
        End If


        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        ' On any failure the wait panel is closed and the error text is shown; rows already added
        ' stay in the list.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshStockReport()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim frmPrintSet As New frmListViewPrintSet
        With frmPrintSet
            .m_objListView = ListView1
            .m_strReportTitle = Me.Text
            ' The subtitle records the date range, warehouse, search text, the form's opening
            ' server time and the current user name.
            .m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
            ", 仓库:" & Trim(ComboBox1.Text) & _
            ", 查找:" & Trim(TextBox1.Text) & _
            ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
            .ShowDialog()
            ' If the print dialog reports saved settings, the header state is re-read the same way
            ' as in load.
            If .m_blnSaveConfitFlag Then
                '是否有保存报表列宽设置
                If ReadReportConfigSub(ListView1) Then
                    ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            .Dispose()
        End With
        frmPrintSet = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same query as the query button.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim p_blnReadOnly As Boolean = False
        Dim p_strBillNo As String
        Dim p_strTradeType As String
        ' Does nothing on an empty list, asks for a selection when none exists, and ignores the
        ' summary row.
        If ListView1.Items.Count < 1 Then Exit Sub
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要查看的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub

        p_blnReadOnly = True
        p_strBillNo = Trim(ListView1.SelectedItems.Item(0).Text)
        p_strTradeType = Trim(CStr(ListView1.SelectedItems.Item(0).SubItems(1).Tag))
        ' Trade type "1" opens the outgoing bill editor. Any other value, including the "0" used
        ' for a null, opens the incoming editor. Both are read-only and disposed after they close.
        If p_strTradeType = "1" Then
            Dim mForm As New frmStockBillEditOut
            mForm.m_strBillNo = p_strBillNo
            mForm.m_blnNewFlag = False
            mForm.m_blnReadOnly = p_blnReadOnly
            mForm.m_intNewBillType = 0
            mForm.ShowDialog()
            mForm.Dispose()
            mForm = Nothing
        Else
            Dim mForm As New frmStockBillEditIn
            mForm.m_strBillNo = p_strBillNo
            mForm.m_blnNewFlag = False
            mForm.m_blnReadOnly = p_blnReadOnly
            mForm.m_strCGSBillNo = ""
            mForm.ShowDialog()
            mForm.Dispose()
            mForm = Nothing
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo L0
        ' Choosing a warehouse only moves focus to the search box; the list is refreshed only
        ' through a query action.
        TextBox1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        ' Unless long-range searching is allowed, a start earlier than m_datReportServerDay is
        ' moved to that day while keeping the picker's time of day. Errors are swallowed.
        If main_ParamList.m_blnReportFindLongDay = False AndAlso DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the bill only while the detail button is enabled, so disabling that
        ' button also blocks this path.
        If Button4.Enabled Then
            Button4_Click(sender, e)
        End If
    End Sub
End Class
