''' <summary>
''' Picks rooms of one room type for a booking. Lists the current chain's rooms of
''' m_strRoomType that no other stay or booking (Room_BillState 0 to 2) holds between
''' m_datStartDay and m_datEndDay; at most m_intBookCount - m_intHaveSelCount may be ticked.
''' On OK, m_strSelRoomNos holds the ticked rooms as "101,102," and m_blnUpdateFlag is True.
''' </summary>
Public Class frmBookSelRoomList
    ''' <summary>
    ''' Set to False on Load and to True only when OK closes the form with at least one room ticked,
    ''' so the caller should read m_strSelRoomNos only when this is True.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strRoomType As String
    Public m_datStartDay As Date
    Public m_datEndDay As Date
    ''' <summary>
    ''' The booked count minus m_intHaveSelCount is the tick limit: with 3 booked and 1 already
    ''' placed, at most 2 rooms may be ticked here.
    ''' </summary>
    Public m_intBookCount As Integer
    Public m_intHaveSelCount As Integer
    Public m_blnIsBookOK As Boolean
    Public m_intBookDays As Integer
    Public m_strSelRoomNos As String = ""

    ''' <summary>
    ''' True while InitRoomList fills the list, so the check handlers neither limit ticks nor redraw
    ''' the count label during loading.
    ''' </summary>
    Private m_blnLoading As Boolean

    ''' <summary>
    ''' Escape works like Cancel and F1 like OK.
    ''' </summary>
    Private Sub frmBookSelRoomList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmBookSelRoomList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_blnUpdateFlag = False
        m_strSelRoomNos = ""
        ' The title depends on m_blnIsBookOK; the rest of the form behaves the same either way.
        If m_blnIsBookOK Then Me.Text = "预订正式排房" Else Me.Text = "预订排房"
        Me.LabelX1.Text = "房型:" & Trim(m_strRoomType) & "  " & m_datStartDay.ToString("yyyy-MM-dd") & " 至 " & m_datEndDay.ToString("yyyy-MM-dd") & _
                          " 共" & Trim(m_intBookDays.ToString) & "天  预订" & Trim(m_intBookCount.ToString) & "间,已排" & Trim(m_intHaveSelCount.ToString) & "间"
        Call InitRoomList()
    End Sub

    Private Sub InitRoomList()
        On Error GoTo err_
        Dim ix As Integer
        Dim strStart As String = m_datStartDay.ToString("yyyy-MM-dd")
        Dim strEnd As String = m_datEndDay.ToString("yyyy-MM-dd")
        ' A stay whose dates overlap the booked days holds the room. A booking with no end
        ' before its start still covers its first day.
        If m_datEndDay.Date <= m_datStartDay.Date Then strEnd = m_datStartDay.AddDays(1).ToString("yyyy-MM-dd")
        ' Set before the list is cleared so that removing items does not trigger the check
        ' handlers.
        m_blnLoading = True
        Me.ListView1.Items.Clear()
        ' A room is left out when a line of this chain in state 0, 1 or 2 has Into_Date before
        ' strEnd and is not cancelled by strStart. For example, a stay arriving on day 12 does not
        ' block a booking from day 10 to day 12, because Into_Date 12 < 12 is false.
        sqlstr = "SELECT a.Room_No,a.Room_Floor,a.Room_State,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag FROM TR_Room_Inform a,TR_Room_Type b" & _
                 " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" & _
                 " AND b.Room_Type='" & Replace(Trim(m_strRoomType), "'", "''") & "'" & _
                 " AND a.Room_No NOT IN (SELECT c.Room_No FROM TR_Order_Room_List c,TR_Order_Inform d WHERE c.Order_No=d.Order_No" & _
                 " AND d.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" & _
                 " AND (c.Room_BillState=0 OR c.Room_BillState=1 OR c.Room_BillState=2)" & _
                 " AND c.Into_Date<'" & strEnd & "' AND (c.Cancel_Date IS NULL OR c.Cancel_Date>'" & strStart & "'))" & _
                 " ORDER BY a.Room_No"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For ix = 0 To mds.Tables(0).Rows.Count - 1
                    With mds.Tables(0).Rows(ix)
                        ' Rows with a null Room_No are skipped. Locked, faulty and dirty rooms are
                        ' still listed, only marked, and they can be ticked.
                        If Not IsDBNull(.Item("Room_No")) Then
                            Dim itm As New ListViewItem(Trim(.Item("Room_No")))
                            If IsDBNull(.Item("Room_Floor")) Then itm.SubItems.Add("") Else itm.SubItems.Add(Trim(.Item("Room_Floor")))
                            Dim strMark As String = ""
                            If Not IsDBNull(.Item("Keep_Flag")) Then If .Item("Keep_Flag") > 0 Then strMark = strMark & "锁房 "
                            If Not IsDBNull(.Item("Fault_Flag")) Then If .Item("Fault_Flag") > 0 Then strMark = strMark & "维修 "
                            If Not IsDBNull(.Item("Dirty_Flag")) Then If .Item("Dirty_Flag") > 0 Then strMark = strMark & "脏房 "
                            itm.SubItems.Add(Trim(strMark))
                            Me.ListView1.Items.Add(itm)
                        End If
                    End With
                Next
            End If
            mds.Clear()
        End If
        ' Cleared before ShowSelCount so that later ticks are limited again.
        m_blnLoading = False
        Call ShowSelCount()
        Exit Sub
err_:
        ' On an error the flag is still reset, and the list keeps whatever rows were added before
        ' the failure.
        m_blnLoading = False
        Err.Clear()
    End Sub

    Private Function GetCanSelCount() As Integer
        ' This can be zero or negative when enough rooms are already placed; ShowSelCount shows it
        ' as 0 and ItemCheck then refuses every new tick.
        Return m_intBookCount - m_intHaveSelCount
    End Function

    Private Sub ShowSelCount()
        Me.LabelX2.Text = "可选" & Trim(Me.ListView1.Items.Count.ToString) & "间,还可排" & Trim(Math.Max(0, GetCanSelCount()).ToString) & "间,已选" & Trim(Me.ListView1.CheckedItems.Count.ToString) & "间"
    End Sub

    ' No more rooms may be ticked than the booking still lacks.
    Private Sub ListView1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView1.ItemCheck
        ' ItemCheck runs before the state changes, so CheckedItems does not yet include this item:
        ' with a limit of 2 and two rooms ticked, 2 >= 2 and the third tick is undone.
        If m_blnLoading Then Exit Sub
        If e.NewValue = CheckState.Checked And e.CurrentValue <> CheckState.Checked Then
            If Me.ListView1.CheckedItems.Count >= GetCanSelCount() Then
                ' Putting back the current value cancels the tick. Unticking is never blocked.
                e.NewValue = e.CurrentValue
                ShowTostMessage(Me, "选择的房间数量已经达到预订数量！", 1500, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ItemChecked runs after the change, so the count shown here already includes the new state.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If m_blnLoading Then Exit Sub
        Call ShowSelCount()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strRooms As String = ""
        For Each itm As ListViewItem In Me.ListView1.CheckedItems
            ' Rooms are added in CheckedItems order, and each one ends with a comma.
            strRooms = strRooms & Trim(itm.Text) & ","
        Next
        ' With nothing ticked the form stays open and m_blnUpdateFlag stays False.
        If strRooms.Length = 0 Then
            ShowTostMessage(Me, "请选择要排房的房间！", 1500, True)
            Exit Sub
        End If
        m_strSelRoomNos = strRooms
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves m_blnUpdateFlag False and m_strSelRoomNos empty, as Load set them.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
