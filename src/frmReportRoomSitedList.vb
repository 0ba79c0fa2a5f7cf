' Shows a filtered report of room stays with bill state 2 or 3 whose times overlap a chosen
' window, together with each room's consumption sum and item count and a final totals row. Load
' sets the window from the server date and the night-check time, fills the two filter combos, then
' calls RefreshRoomChangeList. The search button, the Enter key and a successful edit call it
' again later. RefreshRoomChangeList runs two queries with the same filters: the first puts
' per-room consumption aggregates into m_sub_mds, and the second lists the rooms into the shared
' mds. Each listed room then pulls its aggregate out of m_sub_mds through GetRoomValue. Companion
' guests get extra rows that carry the same tags as their room, so the edit action opens the
' parent record. The print dialog receives the ListView itself.
Imports VB = Microsoft.VisualBasic
Public Class frmReportRoomSitedList
    ''' <summary>
    ''' Filled once in Load from GetServerDate and used only to build the default window start.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Holds the grouped consumption rows of the last refresh between the first query and the
    ''' GetRoomValue lookups. Matched rows are removed from it as they are consumed.
    ''' </summary>
    Private m_sub_mds As New DataSet

    ''' <summary>
    ''' The order matters: the date window, the combos and the blank keyword must all be set before
    ''' RefreshRoomChangeList, because that method reads all of them to build its SQL. Any error is
    ''' cleared silently, leaving the form partly initialised.
    ''' </summary>
    Private Sub frmReportRoomSitedList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo lProcError

        ' A blank keyword means the first refresh adds no keyword clause.
        Me.TextBox1.Text = ""
        m_datServerTime = GetServerDate()
        ' Joins the server's date with only the clock part of the night-check time. For example, a
        ' night-check time of 12:00:00 gives today at 12:00:00 as the window start.
        Dim datTime As Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & _
                                 main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' Assigning the value raises DateTime1_ValueChanged, which may pull the start forward to
        ' the allowed earliest day.
        Me.DateTime1.Value = datTime
        ' 23.9999 hours is 86399.64 seconds, so the window ends just under one day later. From
        ' 12:00:00 the end is 11:59:59.64 next day, which the "HH:mm:ss" formatting in the SQL
        ' sends as 11:59:59.
        Me.DateTime2.Value = datTime.AddHours(23.9999)

        ' Column headers respond to clicks, and so allow sorting through ListView1_ColumnClick,
        ' only when ReadReportConfigSub returns True.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Must run before the refresh: with an empty ComboBox1 text, the refresh would add
        ' Custom_Type='' and return no rows.
        InitBasicItem()
        RefreshRoomChangeList()

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo lProcError

        ' The clicked column index is handed to ListViewSetOrder unchanged.
        ListViewSetOrder(ListView1, e.Column)

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 to the right edge and GroupBox2 to the right and bottom edges. The list
    ''' sits 4 px narrower and 10 px shorter than its group box so its borders stay visible.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo lProcError

        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Called on every resize, including the one during form creation, so the layout follows the
    ''' window size.
    ''' </summary>
    Private Sub frmReportRoomSitedList_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Runs once from Load. Calling it again would append duplicate combo entries, since nothing
    ''' clears the items first.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo lProcError

        ' "<所有>" is the sentinel that the refresh compares against to skip the customer-type
        ' filter.
        Me.ComboBox1.Items.Add("<所有>")
        ' These four labels must match the Case strings in RefreshRoomChangeList exactly. Any
        ' other text adds no rental-type condition.
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("日租房")
        Me.ComboBox2.Items.Add("钟点房")
        Me.ComboBox2.Items.Add("免费房")
        Me.ComboBox2.Items.Add("长包房")

        ' Takes names for the current chain plus names with an empty Chain_No, which are offered
        ' to every chain.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND " & _
                 "(Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        ' mds is a shared DataSet, so it is emptied before being replaced by the new query result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngRow As Integer = mds.Tables(0).Rows.Count
                If lngRow > 0 Then
                    For i As Integer = 0 To lngRow - 1
                        ' Null names are skipped rather than added as blank entries.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            Me.ComboBox1.Items.Add( _
                                 Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                        End If
                    Next i
                End If
            End If
            ' Emptied after use so its rows are not left behind for the next user of mds.
            mds.Clear()
        End If

        ' Setting the text to the sentinel makes both filters start as "all".
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Linear search of m_sub_mds for the row whose Order_No, ListNo and Room_No all equal the
    ''' arguments. On a match it copies SumValue and ItemCount into the ByRef outputs, returns True
    ''' and deletes that row. Any error is cleared and returns whatever has been set so far.
    ''' </summary>
    Private Function GetRoomValue(ByVal p_strOrderNo As String, ByVal p_lngListNo As Long, _
                                  ByVal p_strRoomNo As String, ByRef p_fltItemValue As Double, _
                                  ByRef p_lngItemCount As Long) As Boolean
        On Error GoTo lProcError

        ' Outputs are zeroed first, so a False result always comes with a value of 0 and a count
        ' of 0.
        GetRoomValue = False
        p_fltItemValue = 0
        p_lngItemCount = 0

        ' No data set, no table or no rows all mean "no consumption for this room" and return
        ' False.
        If m_sub_mds Is Nothing Then Exit Function
        If m_sub_mds.Tables.Count <= 0 Then Exit Function
        Dim lngRow As Long = m_sub_mds.Tables(0).Rows.Count
        If lngRow <= 0 Then Exit Function

        Dim strOrderNo As String
        Dim lngListNo As Long
        Dim strRoomNo As String

        lngRow = lngRow - 1
        For i As Long = 0 To lngRow
            If Not IsDBNull(m_sub_mds.Tables(0).Rows(i).Item("Order_No")) Then
                strOrderNo = Trim(CStr(m_sub_mds.Tables(0).Rows(i).Item("Order_No")))
            Else
                strOrderNo = ""
            End If

            If Not IsDBNull(m_sub_mds.Tables(0).Rows(i).Item("ListNo")) Then
                ' ListNo goes through its string form before CLng, and a null becomes 0. This is
                ' the same substitution the refresh loop uses for its own key.
                lngListNo = CLng(Trim(CStr(m_sub_mds.Tables(0).Rows(i).Item("ListNo"))))
            Else
                lngListNo = 0
            End If

            If Not IsDBNull(m_sub_mds.Tables(0).Rows(i).Item("Room_No")) Then
                strRoomNo = Trim(CStr(m_sub_mds.Tables(0).Rows(i).Item("Room_No")))
            Else
                strRoomNo = ""
            End If

            ' Null keys on both sides become "" or 0. A row with null keys can therefore still
            ' pair with a listed room whose keys are also null.
            If strOrderNo = p_strOrderNo And lngListNo = p_lngListNo And _
                    strRoomNo = p_strRoomNo Then
                If Not IsDBNull(m_sub_mds.Tables(0).Rows(i).Item("SumValue")) Then
                    p_fltItemValue = CDbl(m_sub_mds.Tables(0).Rows(i).Item("SumValue"))
                End If
                If Not IsDBNull(m_sub_mds.Tables(0).Rows(i).Item("ItemCount")) Then
                    p_lngItemCount = CLng(m_sub_mds.Tables(0).Rows(i).Item("ItemCount"))
                End If
                GetRoomValue = True
                ' The matched row is removed after its values are read, so it is not handed out
                ' again on a later lookup.
                m_sub_mds.Tables(0).Rows.RemoveAt(i)
            End If
        Next i

        Exit Function
lProcError:
        Err.Clear()
        Exit Function

    End Function

    ''' <summary>
    ''' Rebuilds the whole list. It builds the shared filter (date overlap, bill state 2 or 3,
    ''' current chain, customer type, rental type, keyword) twice: once for consumption aggregates
    ''' and once for room rows. It then emits one main row per room record, up to two
    ''' companion-guest rows, and a totals row. Unlike the other handlers, an error here is reported
    ''' in a message box.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo lProcError

        Dim m_listViewItem As ListViewItem
        Dim lngRow As Integer
        Dim i As Integer
        Dim strItem As String
        Dim datItem As Date
        ' Per-type room counters for the totals row.
        Dim lngFreeFlag, lngLongFlag, lngTimeFlag As Long
        Dim lngListNo As Long
        ' Two-slot buffers for the companion guests: index 0 holds the "A" fields and index 1 the
        ' "B" fields of the current row.
        Dim strData(1) As String
        Dim strDataA(1) As String
        Dim strDataB(1), strDataC(1), strDataD(1) As String
        Dim strDataE(1) As String
        Dim fltPrice As Double
        Dim fltSumRoomPrice As Double
        Dim lngSumItemCount As Long
        ' Despite its name this total is a Double, matching the Double consumption sums it
        ' accumulates.
        Dim lngSumItemValue As Double
        Dim lngSumMancount As Long
        Dim lngSumCount As Long
        Dim lngItemValue As Double
        Dim lngItemCount As Long
        Dim strOrderNo As String
        Dim strRoomNo As String

        lngTimeFlag = 0 : lngFreeFlag = 0
        lngLongFlag = 0 : lngSumCount = 0
        fltSumRoomPrice = 0 : lngSumMancount = 0
        lngSumItemCount = 0 : lngSumItemValue = 0

        ' Remembers the selection by position so it can be re-selected after the list is rebuilt.
        Dim lngOldSelRow As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngOldSelRow = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' The wait overlay is hidden again on both the normal exit and the error exit.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        Dim strKey As String

        ' The aggregate query groups only consumption lines whose Item_Value is nonzero and whose
        ' BListNo links to the room record's ListNo. For example, lines of 10, 0 and 25 for one
        ' room give SumValue 35 and ItemCount 2.
        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,sum(c.Item_Value)AS SumValue,Count(c.ListNo)AS ItemCount"
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b,TR_Consume_List c WHERE a.Order_No=b.Order_No AND " & _
                    "(a.Room_BillState =2 OR a.Room_BillState=3) And c.Order_No=b.Order_No And c.BListNo=a.ListNo " & _
                    "And c.Item_Value<>0"
        ' A stay is included if it started before the range and its Cancel_Date is at or after the
        ' range end. It is also included if it started at or after the range start and no later than the
        ' range end.
        sqlstr = sqlstr & " AND ((a.SelectRoomTime<'" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' And a.Cancel_Date>='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ' The second overlap case covers stays that began inside the window, with both bounds
        ' inclusive.
        sqlstr = sqlstr & "') OR (a.SelectRoomTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' And a.SelectRoomTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "'))"
        ' Limits the report to orders of the current chain.
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' Single quotes in the combo text are doubled before being embedded in the SQL literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        ' The daily case requires both the hourly flag and the free flag to be 0 and does not test
        ' the long-stay flag. A long-stay room with neither other flag set therefore also appears
        ' under that filter.
        Select Case Trim(Me.ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select

        ' Order number, room number, room type, ID type and ID number must match the keyword
        ' exactly. Names, addresses and phone numbers match as substrings, and all of these are
        ' checked for the main guest and both companions.
        If Trim(TextBox1.Text).Length > 0 Then
            strKey = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strKey & "' OR a.Room_No='" & _
                     strKey & "' OR Room_Type='" & strKey & "'"
            sqlstr = sqlstr & " OR a.Man_Name LIKE '%" & strKey & "%' OR a.Man_IDType='" & _
                         strKey & "' OR a.Man_IDNo='" & strKey & "' " & _
                         " OR Man_Address LIKE '%" & strKey & "%' OR a.Man_TelNo LIKE '%" & strKey & "%'"

            sqlstr = sqlstr & " OR a.Man_NameA LIKE '%" & strKey & "%' OR a.Man_IDTypeA='" & _
                       strKey & "' OR a.Man_IDNoA='" & strKey & "' " & _
                       " OR Man_AddressA LIKE '%" & strKey & "%' OR a.Man_TelNoA LIKE '%" & strKey & "%'"


            sqlstr = sqlstr & " OR a.Man_NameB LIKE '%" & strKey & "%' OR a.Man_IDTypeB='" & _
                         strKey & "' OR a.Man_IDNoB='" & strKey & "' " & _
                         " OR Man_AddressB LIKE '%" & strKey & "%' OR a.Man_TelNoB LIKE '%" & strKey & "%')"

        End If
        ' Grouping on the same three keys that GetRoomValue compares yields at most one aggregate
        ' row per room record.
        sqlstr = sqlstr & " GROUP BY a.Order_No,a.ListNo,a.Room_No"
        sqlstr = sqlstr & " Order By a.Order_No,a.ListNo,a.Room_No ASC"


        If m_sub_mds IsNot Nothing Then
            m_sub_mds.Clear()
        End If

        ' m_sub_mds is replaced before the room query runs, so every lookup below sees only this
        ' refresh's aggregates.
        m_sub_mds = GetDateSet(sqlstr, True, False)

        ' The room query repeats the aggregate query's filters clause for clause. If the two drift
        ' apart, rooms may find no aggregate and show blank consumption cells.
        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_Type,a.Room_Price,a.RoomPrice,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,"
        sqlstr = sqlstr & "a.Sited_FreeFlag,a.Man_Address,a.Sited_LongFlag,a.Room_BillState,a.Man_Sex,a.Man_IDType,a.Man_IDNo,b.Custom_Type,a.Man_Count,"
        sqlstr = sqlstr & "a.Man_NameA,a.Man_SexA,a.Man_IDTypeA,a.Man_IDNoA,a.Man_AddressA,a.Man_NameB,a.Man_SexB,a.Man_IDTypeB,a.Man_IDNoB,a.Man_AddressB,a.Remarks,a.Man_TelNo,a.Man_TelNoA,a.Man_TelNoB"
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND " & _
                         "(a.Room_BillState =2 OR a.Room_BillState=3)"
        sqlstr = sqlstr & " AND ((a.SelectRoomTime<'" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                 "' And a.Cancel_Date>='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr = sqlstr & "') OR (a.SelectRoomTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                 "' And a.SelectRoomTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'))"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        Select Case Trim(Me.ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select

        If Trim(TextBox1.Text).Length > 0 Then
            strKey = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strKey & "' OR a.Room_No='" & _
                     strKey & "' OR Room_Type='" & strKey & "'"
            sqlstr = sqlstr & " OR a.Man_Name LIKE '%" & strKey & "%' OR a.Man_IDType='" & _
                         strKey & "' OR a.Man_IDNo='" & strKey & "' " & _
                         " OR Man_Address LIKE '%" & strKey & "%' OR a.Man_TelNo LIKE '%" & strKey & "%'"

            sqlstr = sqlstr & " OR a.Man_NameA LIKE '%" & strKey & "%' OR a.Man_IDTypeA='" & _
                       strKey & "' OR a.Man_IDNoA='" & strKey & "' " & _
                       " OR Man_AddressA LIKE '%" & strKey & "%' OR a.Man_TelNoA LIKE '%" & strKey & "%'"


            sqlstr = sqlstr & " OR a.Man_NameB LIKE '%" & strKey & "%' OR a.Man_IDTypeB='" & _
                         strKey & "' OR a.Man_IDNoB='" & strKey & "' " & _
                         " OR Man_AddressB LIKE '%" & strKey & "%' OR a.Man_TelNoB LIKE '%" & strKey & "%')"

        End If

        ' Sorting on the same keys as the aggregate query keeps both result sets in the same
        ' order.
        sqlstr = sqlstr & " Order By a.Order_No,a.ListNo,a.Room_No ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If

        ' The result is held in the shared mds and cleared once the rows have been built.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngRow = mds.Tables(0).Rows.Count
                If lngRow > 0 Then

                    lngRow = lngRow - 1

                    For i = 0 To lngRow

                        ' Each main row gets the order number as its text, followed by 20
                        ' subitems. The companion rows and the totals row reproduce that column
                        ' count.
                        m_listViewItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            strOrderNo = Trim(CStr(mds.Tables(0).Rows(i).Item("Order_No")))
                            m_listViewItem.Text = strOrderNo
                        Else
                            strOrderNo = ""
                            m_listViewItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            strRoomNo = Trim(CStr(mds.Tables(0).Rows(i).Item("Room_No")))
                            m_listViewItem.SubItems.Add(strRoomNo)
                        Else
                            strRoomNo = ""
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        ' State 3 is labelled as checked out. Any other value, including null, is
                        ' labelled as checked in.
                        strItem = "入住"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then
                            If mds.Tables(0).Rows(i).Item("Room_BillState") = 3 Then
                                strItem = "退房"
                            End If
                        End If
                        m_listViewItem.SubItems.Add(strItem)

                        ' Room_Price is only displayed. RoomPrice, in the next column, is the
                        ' value summed into the totals row.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Price")) Then
                            fltPrice = CDbl(mds.Tables(0).Rows(i).Item("Room_Price"))
                            m_listViewItem.SubItems.Add(Trim(fltPrice.ToString))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) Then
                            fltPrice = CDbl(mds.Tables(0).Rows(i).Item("RoomPrice"))
                            fltSumRoomPrice = fltSumRoomPrice + fltPrice
                            m_listViewItem.SubItems.Add(Trim(fltPrice.ToString))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                            datItem = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                            ' Times are shown to the minute, while the SQL filter compares to the
                            ' second.
                            m_listViewItem.SubItems.Add(datItem.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                            datItem = CDate(mds.Tables(0).Rows(i).Item("Cancel_Date"))
                            m_listViewItem.SubItems.Add(datItem.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) Then
                            m_listViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        ' The later flag checks overwrite the label, giving free priority over
                        ' hourly, hourly over long-stay, and long-stay over daily. The counters
                        ' are raised independently, so a room with both the hourly and free flags
                        ' is labelled free but counted in both totals.
                        strItem = "日租"
                        ' Counts main rows only, one per room record. Companion rows are not
                        ' counted.
                        lngSumCount = lngSumCount + 1

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(i).Item("Sited_LongFlag") > 0 Then
                                strItem = "长包"
                                lngLongFlag = lngLongFlag + 1
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then
                                strItem = "钟点"
                                lngTimeFlag = lngTimeFlag + 1
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then
                                strItem = "免费"
                                lngFreeFlag = lngFreeFlag + 1
                            End If
                        End If

                        m_listViewItem.SubItems.Add(strItem)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            m_listViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Custom_Type"))))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            m_listViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Room_Type"))))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Count")) Then
                            m_listViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Count").ToString))
                            ' The Man_Count value is added late-bound to the Long total, so a
                            ' non-numeric value would raise an error and end the refresh.
                            lngSumMancount = lngSumMancount + mds.Tables(0).Rows(i).Item("Man_Count")
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                            strItem = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_Name")))
                            ' Guest details pass through CreateGuestInformPSW with a field
                            ' selector: 0 for names, 2 for phones, 1 for ID numbers and 3 for
                            ' addresses. The companion rows reuse the same selectors.
                            strItem = main_ParamList.CreateGuestInformPSW(0, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Sex")) Then
                            m_listViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Man_Sex"))))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDType")) Then
                            m_listViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDType"))))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_TelNo")) Then
                            strItem = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_TelNo")))
                            strItem = main_ParamList.CreateGuestInformPSW(2, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNo")) Then
                            strItem = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDNo")))
                            strItem = main_ParamList.CreateGuestInformPSW(1, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Address")) Then
                            strItem = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_Address")))
                            strItem = main_ParamList.CreateGuestInformPSW(3, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            m_listViewItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        ' Companion fields are collected even when they are not shown. A null
                        ' becomes "", and an empty companion name later suppresses that
                        ' companion's row.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_NameA")) Then
                            strData(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_NameA")))
                        Else
                            strData(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_SexA")) Then
                            strDataA(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_SexA")))
                        Else
                            strDataA(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDTypeA")) Then
                            strDataB(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDTypeA")))
                        Else
                            strDataB(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNoA")) Then
                            strDataC(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDNoA")))
                        Else
                            strDataC(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_TelNoA")) Then
                            strDataE(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_TelNoA")))
                        Else
                            strDataE(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_AddressA")) Then
                            strDataD(0) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_AddressA")))
                        Else
                            strDataD(0) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_NameB")) Then
                            strData(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_NameB")))
                        Else
                            strData(1) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_SexB")) Then
                            strDataA(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_SexB")))
                        Else
                            strDataA(1) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDTypeB")) Then
                            strDataB(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDTypeB")))
                        Else
                            strDataB(1) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_IDNoB")) Then
                            strDataC(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_IDNoB")))
                        Else
                            strDataC(1) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_TelNoB")) Then
                            strDataE(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_TelNoB")))
                        Else
                            strDataE(1) = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_AddressB")) Then
                            strDataD(1) = Trim(CStr(mds.Tables(0).Rows(i).Item("Man_AddressB")))
                        Else
                            strDataD(1) = ""
                        End If

                        ' This ListNo, together with the order and room numbers read above, is the
                        ' key passed to GetRoomValue.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            lngListNo = CLng(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            lngListNo = 0
                        End If

                        ' The consumption sum is kept as a Double, so fractional amounts are
                        ' shown and totalled as they are.
                        ' Example: a sum of 12.5 is shown as 12.5.
                        If GetRoomValue(strOrderNo, lngListNo, strRoomNo, lngItemValue, lngItemCount) Then
                            ' A zero sum or zero count is shown as a blank cell. It is still added
                            ' to the totals, where it changes nothing.
                            If lngItemValue = 0 Then
                                m_listViewItem.SubItems.Add(" ")
                            Else
                                m_listViewItem.SubItems.Add(Trim(lngItemValue.ToString))
                            End If
                            If lngItemCount = 0 Then
                                m_listViewItem.SubItems.Add(" ")
                            Else
                                m_listViewItem.SubItems.Add(Trim(lngItemCount.ToString))
                            End If
                            lngSumItemCount = lngSumItemCount + lngItemCount
                            lngSumItemValue = lngSumItemValue + lngItemValue

                        Else
                            ' Two blank cells keep the column count when the room has no nonzero
                            ' consumption.
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                        End If

                        ' Tag carries the list number and SubItems(1).Tag the order number.
                        ' Button4_Click reads both to open the record.
                        m_listViewItem.Tag = Trim(lngListNo.ToString)
                        m_listViewItem.SubItems(1).Tag = strOrderNo
                        Me.ListView1.Items.Add(m_listViewItem)

                        ' A companion row is added only when the A name is non-empty. Its text
                        ' plus eleven blank subitems push the guest details under the main guest's
                        ' name column. The three trailing blanks sit under remarks, sum and count.
                        If strData(0).Length > 0 Then
                            m_listViewItem = New ListViewItem
                            m_listViewItem.Text = " "
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")

                            strItem = Trim(strData(0))
                            strItem = main_ParamList.CreateGuestInformPSW(0, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                            m_listViewItem.SubItems.Add(strDataA(0))
                            m_listViewItem.SubItems.Add(strDataB(0))

                            strItem = Trim(strDataE(0))
                            strItem = main_ParamList.CreateGuestInformPSW(2, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            strItem = Trim(strDataC(0))
                            strItem = main_ParamList.CreateGuestInformPSW(1, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            strItem = Trim(strDataD(0))
                            strItem = main_ParamList.CreateGuestInformPSW(3, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")

                            ' Companion rows repeat the parent's tags, so editing one opens the
                            ' parent room record.
                            m_listViewItem.Tag = Trim(lngListNo.ToString)
                            m_listViewItem.SubItems(1).Tag = strOrderNo
                            Me.ListView1.Items.Add(m_listViewItem)
                        End If

                        ' Same layout as the A row, filled from slot 1 of the buffers.
                        If strData(1).Length > 0 Then
                            m_listViewItem = New ListViewItem
                            m_listViewItem.Text = " "
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")

                            strItem = Trim(strData(1))
                            strItem = main_ParamList.CreateGuestInformPSW(0, strItem)
                            m_listViewItem.SubItems.Add(strItem)
                            m_listViewItem.SubItems.Add(strDataA(1))
                            m_listViewItem.SubItems.Add(strDataB(1))

                            strItem = Trim(strDataE(1))
                            strItem = main_ParamList.CreateGuestInformPSW(2, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            strItem = Trim(strDataC(1))
                            strItem = main_ParamList.CreateGuestInformPSW(1, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            strItem = Trim(strDataD(1))
                            strItem = main_ParamList.CreateGuestInformPSW(3, strItem)
                            m_listViewItem.SubItems.Add(strItem)

                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")
                            m_listViewItem.SubItems.Add(" ")

                            m_listViewItem.Tag = Trim(lngListNo.ToString)
                            m_listViewItem.SubItems(1).Tag = strOrderNo
                            Me.ListView1.Items.Add(m_listViewItem)
                        End If

                    Next i

                    ' The totals row places the RoomPrice sum under the RoomPrice column and the
                    ' hourly, free and long-stay counts under the check-in time, check-out time
                    ' and customer-type columns. It puts the guest count under Man_Count, the room
                    ' count under phone, and the consumption sum and item count under their own
                    ' columns.
                    m_listViewItem = New ListViewItem
                    m_listViewItem.Text = "合计:"
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(Trim(fltSumRoomPrice.ToString))
                    m_listViewItem.SubItems.Add("钟点房:" & Trim(lngTimeFlag.ToString))
                    m_listViewItem.SubItems.Add("免费房:" & Trim(lngFreeFlag.ToString))
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add("长包房:" & Trim(lngLongFlag.ToString))
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(Trim(lngSumMancount.ToString))
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add("总房数:" & Trim(lngSumCount.ToString))
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(" ")
                    m_listViewItem.SubItems.Add(Trim(lngSumItemValue.ToString))
                    m_listViewItem.SubItems.Add(Trim(lngSumItemCount.ToString))
                    ' The whole row takes the item's back colour so the totals stand out.
                    m_listViewItem.UseItemStyleForSubItems = True
                    m_listViewItem.BackColor = Color.MistyRose
                    ' Empty tags, together with the "合计:" text, let Button4_Click reject this row.
                    m_listViewItem.Tag = ""
                    m_listViewItem.SubItems(1).Tag = ""
                    Me.ListView1.Items.Add(m_listViewItem)
                End If
            End If
            mds.Clear()
        End If

        ' Selection is restored by index only. If the list got shorter nothing is selected, and if
        ' rows shifted a different record may be selected.
        If Me.ListView1.Items.Count > lngOldSelRow Then
            Me.ListView1.Items(lngOldSelRow).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False
        Exit Sub
lProcError:
        ' Hides the overlay before the message box so it does not stay over the list.
        Me.UcWaiterFor1.Visible = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Exit Sub

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Opens the print setup form on the live ListView, with a subtitle describing the current
    ''' window, filters, keyword, print time and user.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo lProcError

        Dim m_fmPrintSet As New frmListViewPrintSet

        m_fmPrintSet.m_objListView = Me.ListView1
        m_fmPrintSet.m_strReportTitle = Me.Text
        ' The subtitle is built from the controls' current values, which may differ from the
        ' filters the list was last refreshed with.
        m_fmPrintSet.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & _
                        Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & _
                        Trim(Me.ComboBox1.Text) & ", 方式:" & Trim(Me.ComboBox2.Text) & _
                        ", 查找:" & Trim(Me.TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & _
                        ", 打印人:" & Trim(main_ParamList.m_strUserName)

        m_fmPrintSet.ShowDialog()

        ' Only when the dialog saved a column configuration is it re-read, which may change
        ' whether headers are clickable.
        If m_fmPrintSet.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is disposed explicitly because it was shown modally with ShowDialog.
        m_fmPrintSet.Dispose()
        m_fmPrintSet = Nothing

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Pressing Enter in the keyword box runs the same refresh as the search button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the check-in editor for the selected row's room record and refreshes the list when the
    ''' editor returns True. Rows without a usable order number are ignored.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo lProcError

        If Me.ListView1.Items.Count <= 0 Then
            Exit Sub
        End If
        If Me.ListView1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        ' The totals row has no record behind it.
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then
            Exit Sub
        End If
        ' Order numbers shorter than 10 characters are rejected, which also excludes the totals
        ' row's empty tag.
        If Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag)).Length < 10 Then
            Exit Sub
        End If

        ' The order number comes from SubItems(1).Tag and the list number from the item's Tag,
        ' both set when the rows were built.
        If ShowCheckInEdit(Trim(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag)), _
                           Trim(CStr(Me.ListView1.SelectedItems(0).Tag)), "", False, "", False, False, Nothing, False) Then
            RefreshRoomChangeList()
        End If

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Choosing a customer type only moves focus to the keyword box. The list is not refreshed
    ''' until the search button or Enter.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo lProcError

        Me.TextBox1.Focus()

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Double-clicking a row behaves like the edit button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When long-range searching is not allowed, a start earlier than m_datReportServerDay is moved
    ''' to that day while keeping the chosen clock time. For example, an earlier day at 08:30
    ''' becomes that allowed day at 08:30. DateTime2 is not limited here.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(sender As Object, e As EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo lProcError

        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Assigning the value from inside its own change handler raises the handler again,
                ' this time with the adjusted value.
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
lProcError:
        Err.Clear()
        Exit Sub

    End Sub

End Class
