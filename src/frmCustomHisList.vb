' Lists room records for the current chain whose order state and room bill state are both 3 and
' whose check-in time falls within a chosen window. Optional filters cover customer source type,
' rental kind, a search field and a birth-year range, and each room row also shows its consumption
' total. RefreshRoomChangeList builds two SQL queries from the same filter controls. One query
' loads the room rows into the shared mds, and the other sums nonzero consumption items per room
' into m_mds. GetRoomScoreVal looks up and removes each room's sum from m_mds while list items are
' built, so m_mds must be filled before that loop and cleared after it. Load fills the pickers and
' combo boxes and then runs the first refresh; the buttons and double-click open edit,
' consumption, history and print dialogs for the selected row, and refresh the list when those
' dialogs report a change.
Imports DevComponents.DotNetBar
Imports HotelRoomT6.mdlDataBase
Imports System.Math
Imports System.Collections.Concurrent

Public Class frmCustomHisList
    ''' <summary>
    ''' Server time read once at load. It anchors the default date range and is printed as the print
    ''' time in the report subtitle, so it does not advance while the form stays open.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Per-room consumption sums from the second query of RefreshRoomChangeList. GetRoomScoreVal
    ''' removes rows as it matches them, the set is cleared after each refresh, and it is disposed
    ''' when the form closes.
    ''' </summary>
    Private m_mds As DataSet = New DataSet
    ''' <summary>
    ''' Trimmed text passed to the constructor. Load copies it into the search box and, when it is
    ''' non-empty, switches the search field to room number.
    ''' </summary>
    Private m_strDefText As String

    ''' <summary>
    ''' Stores the default search text before the designer builds the controls. The text box is
    ''' filled later in Load, because TextBox1 does not exist until InitializeComponent has run.
    ''' </summary>
    Public Sub New(ByVal p_strDefText As String)

        m_strDefText = Trim(p_strDefText)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces the search text only; the list is not requeried until the user clicks the query
    ''' button or presses Enter.
    ''' </summary>
    Public Sub RefreshNewItemNo(ByVal p_strDefText As String)
        TextBox1.Text = Trim(p_strDefText)
    End Sub

    Private Sub frmCustomHisList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrHandler

        ' Releases the consumption set on close; any error raised while clearing or disposing is
        ' swallowed by ErrHandler.
        If m_mds IsNot Nothing Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub frmCustomHisList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        ' Reapplies the constructor text now that the controls exist.
        TextBox1.Text = Trim(m_strDefText)

        ' Server time, not the local clock, drives the date defaults below.
        m_datServerTime = GetServerDate()

        ' Joins the server's date with the time of day of the night check setting. For example, a
        ' night check time of 06:00 on server day D gives D at 06:00:00.
        Dim l_datTemp As Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))

        ' Start is seven days back at the night check time. Setting it raises
        ' DateTime1_ValueChanged, which may move it forward to the report day limit.
        DateTime1.Value = l_datTemp.AddDays(-7)
        ' The end ignores the night check time: Date drops it and 23.9999 hours adds 23:59:59.64,
        ' so the range ends just before the next midnight of the server day.
        DateTime2.Value = l_datTemp.Date.AddHours(23.9999)

        ' The birth range defaults from a fixed early year to the current year; it only filters
        ' when CheckBoxX1 is checked.
        DateTime3.Value = CDate("1970-01-01")
        DateTime4.Value = m_datServerTime.Date

        ' Column layout comes from the saved report configuration; headers are clickable for
        ' sorting only when that configuration loads successfully.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' InitBasicItem must run before the next step, because it sets ComboBoxF to <所有> and the
        ' default text case then overrides that choice.
        Call InitBasicItem()

        ' Default text from the constructor is treated as a room number rather than searched
        ' across all fields.
        If Trim(m_strDefText).Length > 0 Then
            ComboBoxF.Text = "房号"
        End If
        Call RefreshRoomChangeList()
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    '主单
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHandler
        ' ListViewSetOrder sorts by the clicked column; this handler is reachable only when the
        ' headers were made clickable at load or after printing setup.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the right edge and the lower box to the bottom. The list is
    ''' then inset 4 pixels in width and 10 in height inside its box.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrHandler
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub frmCustomHisList_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the three filter combo boxes and defaults each to &lt;所有&gt;. Items are added without
    ''' clearing the boxes first, so this runs once, from Load.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrHandler

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' These search field captions must match the ElseIf chains in RefreshRoomChangeList
        ' exactly, because the query branches on the chosen text; an unmatched caption adds no
        ' search condition.
        ComboBoxF.Items.Add("<所有>")
        ComboBoxF.Items.Add("单号")
        ComboBoxF.Items.Add("房号")
        ComboBoxF.Items.Add("名称")
        ComboBoxF.Items.Add("会员号")
        ComboBoxF.Items.Add("协议号")
        ComboBoxF.Items.Add("证件号")
        ComboBoxF.Items.Add("联系电话")
        ComboBoxF.Items.Add("公司名称")
        ComboBoxF.Items.Add("详细地址")
        ComboBoxF.Items.Add("省市地区")
        ComboBoxF.Items.Add("备注说明")

        ' Customer source types come from TR_Basic_Item rows of type 客源类型 that belong to the
        ' current chain or have an empty chain number, sorted by name.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr &= " ORDER BY Item_Name ASC"

        ' mds and sqlstr are not fields of this form, so they are shared state. mds is cleared
        ' before being replaced and again after its rows have been copied into the combo box.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l_intCount As Integer = mds.Tables(0).Rows.Count
                If l_intCount > 0 Then
                    For l_int As Integer = 0 To l_intCount - 1
                        ' Null names are skipped, so ComboBox1 may hold fewer source types than
                        ' the query returned.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(l_int).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBoxF.Text = "<所有>"

        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the current filter controls and keeps the selected row position. It
    ''' also writes a summary of the consumption total and room counts to LabelT.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo ErrHandler

        Dim l_datTemp As Date, l_dblScore As Double = 0.0, l_dblTemp As Double
        Dim l_intIndex As Integer, l_objItem As ListViewItem
        Dim l_strTemp As String, l_strOrderNo As String, l_lngListNo As Long
        Dim l_intCount As Integer, l_int As Integer
        Dim l_lngCurrentListNo As Long, l_lngLongRoom As Long, l_lngFreeRoom As Long
        Dim l_lngTimeRoom As Long = 0
        Dim l_strSql As String

        l_lngLongRoom = 0
        l_lngFreeRoom = 0
        l_lngCurrentListNo = 0

        LabelT.Text = ""
        l_intIndex = 0
        ' Only the position of the selected row is remembered, not its key. After the refresh, the
        ' row at that same index is selected even if the data moved; with no prior selection, the
        ' first row is selected.
        If ListView1.SelectedItems.Count > 0 Then l_intIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        ' The waiter is hidden both at the normal end and in ErrHandler, so an error partway
        ' through the refresh does not leave it showing over a partly filled list.
        Call UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Consumption query: the inner part applies the same filters, TOP limit and ordering as
        ' the room query below. It then joins TR_Consume_List on BListNo and sums the nonzero
        ' Item_Value per order and list number. Rooms with no nonzero consumption items produce no
        ' row here.
        l_strSql = "SELECT x.Order_No,x.ListNo,SUM(t.Item_Value)AS SumScore FROM ("
        l_strSql &= "SELECT TOP " & Trim(IntInput1.Value.ToString) & " a.Order_No,a.ListNo From TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
        l_strSql &= " AND b.Order_State=3 AND a.Room_BillState=3 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        l_strSql &= " AND (a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        l_strSql &= "' AND a.SelectRoomTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "')"
        ' Single quotes in the type are doubled so the value stays inside the SQL string literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then l_strSql &= " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        l_strTemp = Trim(ComboBox2.Text)
        ' 日租房 excludes hourly and free rooms but does not test Sited_LongFlag. Any other text,
        ' including <所有>, adds no rental-kind condition.
        If l_strTemp = "日租房" Then
            l_strSql &= " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
        ElseIf l_strTemp = "钟点房" Then
            l_strSql &= " AND a.Sited_TimeFlag=1"
        ElseIf l_strTemp = "免费房" Then
            l_strSql &= " AND a.Sited_FreeFlag=1"
        ElseIf l_strTemp = "长包房" Then
            l_strSql &= " AND a.Sited_LongFlag=1"
        End If

        ' The search text has its quotes doubled; an empty box adds no search condition at all.
        l_strOrderNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strOrderNo) > 0 Then
            l_strTemp = Trim(ComboBoxF.Text)
            ' <所有> matches the text against many columns at once. Order, room, ID type, ID and
            ' phone numbers must match exactly, while names, area, address, company and remarks
            ' match by substring.
            If l_strTemp = "<所有>" Then
                l_strOrderNo = Replace(Trim(TextBox1.Text), "'", "''")
                l_strSql &= " AND (a.Order_No='" & l_strOrderNo & "' OR a.Room_No='" & l_strOrderNo & "' OR a.Man_Name LIKE '%" & l_strOrderNo & "%' OR a.Man_IDType='" & l_strOrderNo & "' OR a.Man_IDNo='" & l_strOrderNo & "' OR Man_TelNo='" & l_strOrderNo & "'"
                l_strSql &= " OR a.Man_Area LIKE '%" & l_strOrderNo & "%' OR a.Man_Address LIKE '%" & l_strOrderNo & "%' OR a.Man_Company LIKE '%" & l_strOrderNo & "%' OR a.Remarks LIKE '%" & l_strOrderNo & "%'"
                l_strSql &= " OR a.Man_NameA LIKE '%" & l_strOrderNo & "%' OR a.Man_IDNoA='" & l_strOrderNo & "' OR a.Man_TelNoA='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "单号" Then
                l_strSql &= " AND(b.Order_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "房号" Then
                l_strSql &= " AND(a.Room_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "名称" Then
                l_strSql &= " AND(a.Man_Name LIKE '%" & l_strOrderNo & "%' OR a.Man_NameA LIKE '%" & l_strOrderNo & "%' OR a.Man_NameB LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "会员号" Then
                l_strSql &= " AND(b.Vip_SubNo='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "协议号" Then
                l_strSql &= " AND(b.Custom_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "证件号" Then
                l_strSql &= " AND(a.Man_IDNo='" & l_strOrderNo & "' OR a.Man_IDNoA='" & l_strOrderNo & "' OR a.Man_IDNoB='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "联系电话" Then
                l_strSql &= " AND(a.Man_TelNo='" & l_strOrderNo & "' OR a.Man_TelNoA='" & l_strOrderNo & "' OR a.Man_TelNoB='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "公司名称" Then
                l_strSql &= " AND(b.Custom_Company LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "详细地址" Then
                l_strSql &= " AND(a.Man_Address LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "省市地区" Then
                l_strSql &= " AND(a.Man_Area LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "备注说明" Then
                l_strSql &= " AND(a.Remarks LIKE '%" & l_strOrderNo & "%')"
            End If
        End If
        If CheckBoxX1.Checked Then
            ' The birth filter covers whole years. With years Y1 and Y2 it keeps birth dates from
            ' Y1-01-01 up to but not including (Y2+1)-01-01, so both end years are included.
            l_strSql &= " AND a.Man_Borth>='" & DateTime3.Value.Year.ToString("0000") & "-01-01' AND a.Man_Borth<'" & (DateTime4.Value.Year + 1).ToString("0000") & "-01-01'"
        End If
        l_strSql &= " order by a.Order_No,a.Room_No,a.ListNo asc ) x,TR_Consume_List t WHERE t.BListNo=x.ListNo And t.Item_Value<>0 group by x.Order_No,x.ListNo Order By x.Order_No,x.ListNo ASC"

        ' Room query: it returns the list and history numbers, the rental flags and the guest
        ' fields that the loop below turns into list columns.
        sqlstr = "SELECT TOP " & Trim(IntInput1.Value.ToString) & " a.ListNo,a.HisListNo,a.Order_No,b.Custom_Type,b.Order_State,a.Room_No,a.RoomPrice,a.Sited_LongFlag,a.Sited_TimeFlag,a.Sited_FreeFlag,0 AS ScoreVal,a.SelectRoomTime,"
        sqlstr &= "a.Cancel_Date,a.Sited_Days,a.Man_Name,a.Man_Count,a.Man_IDType,a.Man_IDNo,a.Man_Borth,a.Man_TelNo,a.Man_Area,a.Man_Address,a.Man_Company,a.Remarks,a.Man_NameA,a.Man_IDNoA,a.Man_TelNoA,a.Man_NameB,a.Man_IDNoB,a.Man_TelNoB"
        sqlstr &= " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.Room_BillState=3 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr &= " AND (a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr &= "' AND a.SelectRoomTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "')"
        ' This block repeats the filters already built into l_strSql. A change to one filter must
        ' be made in both places so that the consumption sums line up with the listed rooms.
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr &= " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        l_strTemp = Trim(ComboBox2.Text)
        If l_strTemp = "日租房" Then
            sqlstr &= " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
        ElseIf l_strTemp = "钟点房" Then
            sqlstr &= " AND a.Sited_TimeFlag=1"
        ElseIf l_strTemp = "免费房" Then
            sqlstr &= " AND a.Sited_FreeFlag=1"
        ElseIf l_strTemp = "长包房" Then
            sqlstr &= " AND a.Sited_LongFlag=1"
        End If

        l_strOrderNo = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(l_strOrderNo) > 0 Then
            l_strTemp = Trim(ComboBoxF.Text)
            If l_strTemp = "<所有>" Then
                l_strOrderNo = Replace(Trim(TextBox1.Text), "'", "''")
                sqlstr &= " AND (a.Order_No='" & l_strOrderNo & "' OR a.Room_No='" & l_strOrderNo & "' OR a.Man_Name LIKE '%" & l_strOrderNo & "%' OR a.Man_IDType='" & l_strOrderNo & "' OR a.Man_IDNo='" & l_strOrderNo & "' OR Man_TelNo='" & l_strOrderNo & "'"
                sqlstr &= " OR a.Man_Area LIKE '%" & l_strOrderNo & "%' OR a.Man_Address LIKE '%" & l_strOrderNo & "%' OR a.Man_Company LIKE '%" & l_strOrderNo & "%' OR a.Remarks LIKE '%" & l_strOrderNo & "%'"
                sqlstr &= " OR a.Man_NameA LIKE '%" & l_strOrderNo & "%' OR a.Man_IDNoA='" & l_strOrderNo & "' OR a.Man_TelNoA='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "单号" Then
                sqlstr &= " AND(b.Order_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "房号" Then
                sqlstr &= " AND(a.Room_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "名称" Then
                sqlstr &= " AND(a.Man_Name LIKE '%" & l_strOrderNo & "%' OR a.Man_NameA LIKE '%" & l_strOrderNo & "%' OR a.Man_NameB LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "会员号" Then
                sqlstr &= " AND(b.Vip_SubNo='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "协议号" Then
                sqlstr &= " AND(b.Custom_No='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "证件号" Then
                sqlstr &= " AND(a.Man_IDNo='" & l_strOrderNo & "' OR a.Man_IDNoA='" & l_strOrderNo & "' OR a.Man_IDNoB='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "联系电话" Then
                sqlstr &= " AND(a.Man_TelNo='" & l_strOrderNo & "' OR a.Man_TelNoA='" & l_strOrderNo & "' OR a.Man_TelNoB='" & l_strOrderNo & "')"
            ElseIf l_strTemp = "公司名称" Then
                sqlstr &= " AND(b.Custom_Company LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "详细地址" Then
                sqlstr &= " AND(a.Man_Address LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "省市地区" Then
                sqlstr &= " AND(a.Man_Area LIKE '%" & l_strOrderNo & "%')"
            ElseIf l_strTemp = "备注说明" Then
                sqlstr &= " AND(a.Remarks LIKE '%" & l_strOrderNo & "%')"
            End If
        End If
        If CheckBoxX1.Checked Then
            sqlstr &= " AND a.Man_Borth>='" & DateTime3.Value.Year.ToString("0000") & "-01-01' AND a.Man_Borth<'" & (DateTime4.Value.Year + 1).ToString("0000") & "-01-01'"
        End If
        sqlstr &= " ORDER BY a.Order_No,a.Room_No,a.ListNo ASC"

        If mds IsNot Nothing Then mds.Clear()

        If m_mds IsNot Nothing Then m_mds.Clear()

        ' Both result sets are loaded before the loop, because GetRoomScoreVal reads m_mds while
        ' each row is built.
        mds = GetDateSet(sqlstr, True, False)
        m_mds = GetDateSet(l_strSql, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                l_intCount = mds.Tables(0).Rows.Count
                If l_intCount > 0 Then
                    ' l_intCount becomes the last row index for the inclusive For loop.
                    l_intCount -= 1
                    For l_int = 0 To l_intCount
                        l_objItem = New ListViewItem

                        ' The order number becomes the item text, which Button4 and Button5 pass
                        ' on; a null value gives a single space.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Order_No")) Then
                            l_strOrderNo = Trim(mds.Tables(0).Rows(l_int).Item("Order_No"))
                            l_objItem.Text = l_strOrderNo
                        Else
                            l_strOrderNo = ""
                            l_objItem.Text = " "
                        End If

                        ' A null ListNo becomes 0, which then matches only consumption rows whose
                        ' ListNo is also null.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("ListNo")) Then
                            l_lngListNo = CLng(mds.Tables(0).Rows(l_int).Item("ListNo"))
                        Else
                            l_lngListNo = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Custom_Type")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Custom_Type")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Room_No")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Room_No")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        ' The price is shown through Double.ToString with no fixed decimals, so
                        ' 168 shows as 168 and 99.5 as 99.5.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("RoomPrice")) Then
                            l_dblTemp = CDbl(mds.Tables(0).Rows(l_int).Item("RoomPrice"))
                            l_objItem.SubItems.Add(Trim(l_dblTemp.ToString))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        ' Rental kind defaults to 日租, and each set flag overrides the previous one
                        ' in the order long, hourly, free, so free wins. For example, long=1 and
                        ' hourly=1 shows 钟点 but increments both the long and hourly counters.
                        ' l_lngCurrentListNo counts every row.
                        l_strTemp = "日租"
                        l_lngCurrentListNo += 1
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Sited_LongFlag")) AndAlso mds.Tables(0).Rows(l_int).Item("Sited_LongFlag") > 0 Then
                            l_strTemp = "长包"
                            l_lngLongRoom += 1
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Sited_TimeFlag")) AndAlso mds.Tables(0).Rows(l_int).Item("Sited_TimeFlag") > 0 Then
                            l_strTemp = "钟点"
                            l_lngTimeRoom += 1
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Sited_FreeFlag")) AndAlso mds.Tables(0).Rows(l_int).Item("Sited_FreeFlag") > 0 Then
                            l_strTemp = "免费"
                            l_lngFreeRoom += 1
                        End If

                        l_objItem.SubItems.Add(l_strTemp)

                        ' A zero sum leaves the cell blank and adds nothing to the total. This
                        ' happens when no consumption row matched or when the matched items summed
                        ' to zero.
                        l_dblTemp = GetRoomScoreVal(l_lngListNo)
                        If l_dblTemp = 0.0 Then
                            l_objItem.SubItems.Add(" ")
                        Else
                            l_dblScore += l_dblTemp
                            l_objItem.SubItems.Add(Trim(l_dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("SelectRoomTime")) Then
                            l_datTemp = CDate(mds.Tables(0).Rows(l_int).Item("SelectRoomTime"))
                            l_objItem.SubItems.Add(l_datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Cancel_Date")) Then
                            l_datTemp = CDate(mds.Tables(0).Rows(l_int).Item("Cancel_Date"))
                            l_objItem.SubItems.Add(l_datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Sited_Days")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Sited_Days").ToString))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        ' Guest fields pass through main_ParamList.CreateGuestInformPSW with a
                        ' category code before display: 0 for names, 1 for ID numbers, 2 for phone
                        ' numbers and 3 for the address. Area, company and remarks are shown as
                        ' stored.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Name")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_Name"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(0, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Count")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Man_Count").ToString))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_IDType")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Man_IDType")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_IDNo")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_IDNo"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(1, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Borth")) Then
                            l_datTemp = CDate(mds.Tables(0).Rows(l_int).Item("Man_Borth"))
                            l_objItem.SubItems.Add(l_datTemp.ToString("yyyy-MM-dd"))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_TelNo")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_TelNo"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(2, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Area")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Man_Area")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Address")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_Address"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(3, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_Company")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Man_Company")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Remarks")) Then
                            l_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_int).Item("Remarks")))
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_NameA")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_NameA"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(0, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_IDNoA")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_IDNoA"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(1, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_TelNoA")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_TelNoA"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(2, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_NameB")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_NameB"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(0, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_IDNoB")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_IDNoB"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(1, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("Man_TelNoB")) Then
                            l_strTemp = Trim(mds.Tables(0).Rows(l_int).Item("Man_TelNoB"))
                            l_strTemp = main_ParamList.CreateGuestInformPSW(2, l_strTemp)
                            l_objItem.SubItems.Add(l_strTemp)
                        Else
                            l_objItem.SubItems.Add(" ")
                        End If

                        ' SubItems(1) carries the history list number in its Tag for Button7, with
                        ' "0" when null; the item Tag holds ListNo for Button4 and Button5.
                        If Not IsDBNull(mds.Tables(0).Rows(l_int).Item("HisListNo")) Then
                            l_objItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(l_int).Item("HisListNo").ToString)
                        Else
                            l_objItem.SubItems(1).Tag = "0"
                        End If

                        l_objItem.Tag = Trim(l_lngListNo.ToString)

                        ListView1.Items.Add(l_objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Any unmatched consumption rows are dropped so that no stale sums carry into the next
        ' refresh.
        If m_mds IsNot Nothing Then m_mds.Clear()

        ' Summary line: the total of all nonzero room sums, the count of listed rooms, and the
        ' hourly, free and long-stay counts from the flag checks above.
        LabelT.Text = "消费合计:" & Trim(l_dblScore.ToString) & "    出租房数:" & Trim(l_lngCurrentListNo.ToString) & "    钟点房:" & Trim(l_lngTimeRoom.ToString) & "    免费房:" & Trim(l_lngFreeRoom.ToString) & "    长包房:" & Trim(l_lngLongRoom.ToString)

        If ListView1.Items.Count > l_intIndex Then ListView1.Items.Item(l_intIndex).Selected = True

        UcWaiterFor1.Visible = False
        Exit Sub
ErrHandler:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Searches m_mds linearly for the row whose ListNo equals the argument. The matched row is
    ''' removed, so each sum is returned once and a ListNo repeated in the room list gets 0 the
    ''' second time. Returns 0 when m_mds is empty, when nothing matches, when the sum is null, or
    ''' when an error occurs.
    ''' </summary>
    Private Function GetRoomScoreVal(ByVal p_lngListNo As Long) As Double
        On Error GoTo ErrHandler

        Dim l_int As Integer, l_intCount As Integer, l_lngListNo As Long
        GetRoomScoreVal = 0.0

        If m_mds IsNot Nothing AndAlso m_mds.Tables.Count > 0 Then
            l_intCount = m_mds.Tables(0).Rows.Count
            If l_intCount > 0 Then
                For l_int = 0 To l_intCount - 1
                    If Not IsDBNull(m_mds.Tables(0).Rows(l_int).Item("ListNo")) Then
                        l_lngListNo = CLng(m_mds.Tables(0).Rows(l_int).Item("ListNo"))
                    Else
                        l_lngListNo = 0
                    End If
                    If l_lngListNo = p_lngListNo Then
                        If Not IsDBNull(m_mds.Tables(0).Rows(l_int).Item("SumScore")) Then
                            GetRoomScoreVal = CDbl(m_mds.Tables(0).Rows(l_int).Item("SumScore"))
                        End If
                        ' Removing the row shortens later searches. Exit For is required because
                        ' the loop bound was fixed before the removal and the remaining indexes
                        ' have shifted down by one.
                        m_mds.Tables(0).Rows.RemoveAt(l_int)
                        Exit For
                    End If
                Next
            End If
        End If
        Exit Function
ErrHandler:
        Err.Clear()
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Opens the print settings dialog over this list. The subtitle records the date range, source
    ''' type, rental kind, search text, the load-time server time and the user name. If the dialog
    ''' reports a saved configuration, the columns are reloaded and header clickability is
    ''' recomputed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrHandler

        Dim m_ObjFormPrintSet As New frmListViewPrintSet
        m_ObjFormPrintSet.m_objListView = ListView1
        m_ObjFormPrintSet.m_strReportTitle = Me.Text
        m_ObjFormPrintSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim(ComboBox1.Text) & ", 方式:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        m_ObjFormPrintSet.ShowDialog()
        If m_ObjFormPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        m_ObjFormPrintSet.Dispose()
        m_ObjFormPrintSet = Nothing
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the same refresh as the query button.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the check-in editor for the selected row's order number (item text) and list number
    ''' (item Tag), and requeries only when the editor returns True. Rows whose text is 合计: are
    ''' ignored.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrHandler
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), "", False, "", False, False, Nothing, False) Then
                Call RefreshRoomChangeList()
            End If
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Choosing a filter moves focus to the search box so that Enter can start the query; the list
    ''' itself is not refreshed here.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrHandler
        TextBox1.Focus()
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrHandler
        TextBox1.Focus()
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBoxF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxF.SelectedIndexChanged
        On Error GoTo ErrHandler
        TextBox1.Focus()
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row acts like Button4 and opens the check-in editor.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which releases m_mds.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless long-range report searches are allowed, a start earlier than m_datReportServerDay is
    ''' moved to that day while keeping the chosen time of day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrHandler
        If main_ParamList.m_blnReportFindLongDay = True Then Exit Sub
        If DateTime1.Value < main_ParamList.m_datReportServerDay Then DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the consumption view for the selected row's order and list numbers, skipping 合计: rows,
    ''' and requeries only when it returns True.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ErrHandler
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            If ShowOrderConsume(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), False, False, Nothing, False) Then
                Call RefreshRoomChangeList()
            End If
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the history list for the selected row, passing HisListNo from SubItems(1).Tag and the
    ''' displayed guest name from column 9, which is the value after CreateGuestInformPSW. These
    ''' indexes depend on the order in which RefreshRoomChangeList adds subitems.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo ErrHandler
        Dim m_ObjFormListSite As frmHisCustomSitedList

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            m_ObjFormListSite = New frmHisCustomSitedList
            m_ObjFormListSite.m_strHListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
            m_ObjFormListSite.m_strCustomName = Trim(ListView1.SelectedItems(0).SubItems(9).Text)
            m_ObjFormListSite.ShowDialog()
            m_ObjFormListSite.Dispose()
            m_ObjFormListSite = Nothing
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The birth pickers are enabled only while the box is checked, matching the queries, which
    ''' apply the birth range only in that case.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        On Error GoTo ErrHandler
        If CheckBoxX1.Checked Then
            DateTime3.Enabled = True
            DateTime4.Enabled = True
        Else
            DateTime3.Enabled = False
            DateTime4.Enabled = False
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

End Class
