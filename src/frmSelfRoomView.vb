' Shows the rooms of the current chain in RoomView1, filtered by a floor picked in ItemPanel1 and
' a room type picked in ItemPanel2, and shows details and a picture for the room clicked. Load
' sets up the layout and view settings, fills both pickers, runs one data refresh, and then starts
' Timer1. Timer1 steps ProgressBar1 as a countdown and reloads the data when the bar is full. The
' pickers page through their lists six entries at a time using the cached m_Rtype and m_Rfloor
' datasets and the page counters. The buttons open a password dialog, a larger room view and a
' temporary room-lock dialog, and the grid is reloaded after a successful lock.
Imports DevComponents.DotNetBar
Imports System.IO

Public Class frmSelfRoomView
    ''' <summary>
    ''' Starts True so that picker SelectedIndexChanged events raised while Load fills the panels do
    ''' not trigger a refresh; Load clears it after the first RefreshRoomViewData.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Filled by InitRoomType and kept for paging, so the type list is read once per load, not once
    ''' per page turn.
    ''' </summary>
    Private m_Rtype As New DataSet  '房型数据集
    ''' <summary>
    ''' Filled by InitRoomType with the distinct floor numbers in ascending order and kept for
    ''' paging.
    ''' </summary>
    Private m_Rfloor As New DataSet '楼层数据集
    ''' <summary>
    ''' Total room count for the chain from GetRoomSumCount; RoomView1 receives it as its first
    ''' configuration value.
    ''' </summary>
    Private m_intFixRoomMaxCount As Integer
    ''' <summary>
    ''' Zero-based page shown in ItemPanel2; page n shows rows n*6 to n*6+5 of m_Rtype.
    ''' </summary>
    Private m_intSelRoomTypePage As Integer '房型翻页信号
    Private m_intSelRoomFloorPage As Integer '楼层翻页信号
    ''' <summary>
    ''' Stays 0 when there are six types or fewer, and the next-page check then never passes.
    ''' </summary>
    Private m_intRoomTypePages As Integer '房型总页数
    Private m_intRoomFloorPages As Integer '楼层总页数

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, for example a'b
    ''' becomes a''b. Every quoted value in the queries here goes through it.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        SqlText = Replace(p_strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Opens the password dialog modally and closes this form if the dialog reports an update. Any
    ''' error is cleared and ignored.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_handle
        Dim mycfgfrm As New frmSelfPswd
        mycfgfrm.ShowDialog(Me)
        If mycfgfrm.m_blnUpdateFlag Then
            Me.Close()
        End If
        mycfgfrm.Dispose()
        mycfgfrm = Nothing
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lays the group boxes out relative to the client area: GroupBox0 across the top, GroupBoxb
    ''' along the bottom, GroupBox2 at a fixed width on the right, and GroupBox1 filling the rest
    ''' with RoomView1 inside it. Any layout error is swallowed so resizing never raises.
    ''' </summary>
    Private Sub frmSelfRoomView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo err_handle
        GroupBox0.Width = Me.ClientSize.Width - GroupBox0.Left - 2
        GroupBoxb.Width = GroupBox0.Width
        GroupBoxb.Top = Me.ClientSize.Height - GroupBoxb.Height - 2
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left - GroupBox2.Width - 5
        GroupBox1.Height = Me.ClientSize.Height - GroupBox1.Top - GroupBoxb.Height + 7
        GroupBox2.Height = GroupBox1.Height
        GroupBox2.Left = Me.ClientSize.Width - GroupBox2.Width - 2
        RoomView1.Width = GroupBox1.Width - RoomView1.Left - 3
        RoomView1.Height = GroupBox1.Height - RoomView1.Top - 3
        Panel1.Width = GroupBox2.Width - Panel1.Left - 2
        Panel1.Height = GroupBox2.Height - Panel1.Top - 2
        PictureBox1.Height = GroupBox2.Height - PictureBox1.Top - 4
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Order matters: the view must be configured and colored before it gets data, and the pickers
    ''' must be filled before RefreshRoomViewData reads their selection. The timer starts only after
    ''' the first refresh, so its ticks cannot overlap the load.
    ''' </summary>
    Private Sub frmSelfRoomView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        InitControl()
        InitRoomViewBackColor()
        InitRoomViewConfig()
        InitRoomType()
        RefreshRoomViewData()
        m_blnIsFristRefresh = False
        Timer1.Enabled = True
    End Sub

    Private Sub InitRoomViewBackColor()
        On Error GoTo err_handle
        ' A blank setting keeps the designer background color; otherwise the stored text is
        ' converted through main_ParamList.StringToColor.
        If Trim(main_ParamList.m_strRoomViewBackColor).Length > 0 Then
            RoomView1.BackColor = main_ParamList.StringToColor(main_ParamList.m_strRoomViewBackColor)
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub InitControl()
        On Error GoTo err_handle
        ' Places GroupBox1 and GroupBox2 just under GroupBox0, overlapping it by 3 pixels. The
        ' Resize handler keeps their widths and heights in line later.
        GroupBox1.Top = GroupBox0.Top + GroupBox0.Height - 3
        GroupBox2.Top = GroupBox1.Top
        GroupBoxb.Left = GroupBox0.Left
        Panel1.Left = 1 : Panel1.Top = 8
        LabelR1.Text = ""
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the room count and the display settings from main_ParamList to RoomView1, then loads
    ''' the state colors. The final empty string argument is passed as it stands.
    ''' </summary>
    Private Sub InitRoomViewConfig()
        On Error GoTo err_handle
        m_intFixRoomMaxCount = GetRoomSumCount()
        RoomView1.SetRoomViewConfig(m_intFixRoomMaxCount, main_ParamList.m_blnRoomViewShowRoomType, main_ParamList.m_blnRoomViewShowRoomName, _
                                    main_ParamList.m_blnRoomViewShowRoomState, main_ParamList.m_blnRoomViewShowCustomName, _
                                    main_ParamList.m_blnRoomViewShowCustomType, _
                                    main_ParamList.m_intRoomSuitWidth, main_ParamList.m_intRoomSuitHeight, main_ParamList.m_intRoomSuitColSpace, _
                                    main_ParamList.m_intRoomSuitRowSpace, main_ParamList.m_fltOrderLowPayForLine, main_ParamList.m_blnRoomVieShowTogether, _
                                    main_ParamList.m_blnPayForHaveCredit, main_ParamList.m_blnRoomViewAutoLocal, "")

        SetRoomViewColor()
        RoomView1.ShowRoomStateViewTemp(main_ParamList.m_blnRoomViewShowStateTemp)
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Counts the rooms whose type belongs to the current chain. It returns 0 when there is no row,
    ''' when the value is DBNull, or on any error, because the handler only clears the error.
    ''' </summary>
    Private Function GetRoomSumCount() As Integer
        On Error GoTo err_handle
        GetRoomSumCount = 0
        sqlstr = "SELECT Count(a.Room_No)As SumCount FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo" & _
                 " And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        ' mds is a dataset shared with other methods here, so it is cleared before reuse and again
        ' after the value is read.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumCount")) Then
                        GetRoomSumCount = mds.Tables(0).Rows(0).Item("SumCount")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
err_handle:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Loads each room state name with its color, sorted by name, and passes the whole dataset to
    ''' RoomView1. Nothing changes if the query returns no tables.
    ''' </summary>
    Private Sub SetRoomViewColor()
        On Error GoTo err_handle
        sqlstr = "SELECT State_Name,State_Color FROM TR_Room_State Order By State_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                RoomView1.SetRoomStateColor(mds)
            End If
            mds.Clear()
        End If
        Exit Sub
err_handle:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The timer is disabled during the tick so a slow refresh cannot be re-entered by the next
    ''' tick. It is re-enabled on both the normal path and the error path. Each tick moves the bar
    ''' one step; when Value reaches Maximum the reload runs, and RefreshRoomViewData resets Value
    ''' to 1, which starts the countdown again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_handle
        Timer1.Enabled = False
        If (ProgressBar1.Value < (ProgressBar1.Maximum)) Then
            ProgressBar1.Value = (ProgressBar1.Value + 1)
        Else
            RefreshRoomViewData()
        End If
        Timer1.Enabled = True
        Exit Sub
err_handle:
        Timer1.Enabled = True
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the queries for the grid from the current picker selections, loads them into the
    ''' shared datasets rdsA to rdsE, and hands them to RoomView1. With p_blnAutoFlag True the data
    ''' is loaded but the view is not redrawn; every call shown here uses the default False.
    ''' </summary>
    Private Sub RefreshRoomViewData(Optional ByVal p_blnAutoFlag As Boolean = False)
        On Error GoTo err_handle
        ' Resetting the bar restarts the Timer1 countdown whenever a refresh runs, including
        ' refreshes from picker changes and from a lock.
        ProgressBar1.Value = 1
        Dim sqlstr1 As String = ""
        Dim sqlstr2 As String = ""
        Dim sqlstr3 As String = ""
        Dim sqlstr4 As String = ""
        Dim sqlstr5 As String = ""
        Dim strRoomText As String = "空房"
        Dim strRoomType As String = "所有类型"
        Dim strRoomFloor As String = "*"
        Dim strRoomName As String = ""
        ' With nothing selected, the type stays 所有类型 and the floor stays *, and the checks below
        ' treat both as no filter.
        If ItemPanel2.SelectedItems.Count > 0 Then
            strRoomType = Trim(ItemPanel2.SelectedItems(0).Text)
        End If
        If ItemPanel1.SelectedItems.Count > 0 Then
            ' The floor comes from Tag, which holds the bare floor number, not from the display
            ' text with its 楼层 prefix.
            strRoomFloor = Trim(ItemPanel1.SelectedItems(0).Tag)
        End If
        'sqlstr1
        sqlstr1 = "SELECT a.Room_No,a.Room_Name,b.Room_Type,a.Room_State,a.Room_Floor,a.RowIndex,a.Dirty_Flag,a.Fault_Flag,"
        sqlstr1 &= "a.Keep_Flag,a.Keep_Mark,a.Msg_ListNo,b.Room_PriceS,a.SetDirtyTime,a.CheckOk FROM TR_Room_Inform a,TR_Room_Type b"
        sqlstr1 &= " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        ' Maps the state name to a Room_State condition. Some states also match on a flag column,
        ' such as dirty, fault or keep. strRoomText is set to 空房 above and not changed, so the
        ' Room_State=0 branch is the one taken here.
        Select Case strRoomText
            Case "空房"
                sqlstr1 &= " AND a.Room_State=0"
            Case "预订房"
                sqlstr1 &= " AND a.Room_State=1"
            Case "在住房"
                sqlstr1 &= " AND a.Room_State=2"
            Case "钟点房"
                sqlstr1 &= " AND a.Room_State=3"
            Case "退客房"
                sqlstr1 &= " AND (a.Room_State=5 OR a.Dirty_Flag=1)"
            Case "维修房"
                sqlstr1 &= " AND (a.Room_State=6 OR a.Fault_Flag=1)"
            Case "自用房"
                sqlstr1 &= " AND a.Room_State=4"
            Case "临时锁房"
                sqlstr1 &= " AND (a.Room_State=7 OR a.Keep_Flag=1)"
        End Select
        ' The type text was trimmed when it was read, which removes the leading space that the
        ' picker adds to each entry, so it matches Room_Type exactly.
        If strRoomType <> "所有类型" Then
            sqlstr1 &= " AND b.Room_Type='" & SqlText(strRoomType) & "'"
        End If
        If strRoomFloor <> "*" Then
            ' The floor goes into the SQL without quotes because the tag is always the text of an
            ' integer, 0 when the floor was DBNull.
            sqlstr1 &= " AND a.Room_Floor=" & strRoomFloor
        End If
        If strRoomName.Length > 0 Then
            sqlstr1 &= " AND a.RoomText='" & SqlText(strRoomName) & "'"
        End If
        sqlstr1 &= " ORDER BY a.RowIndex,a.Room_No ASC"
        'sqlstr4
        sqlstr4 = "SELECT 1 AS TID,a.Room_No,a.Keep_Mark AS Remarks FROM TR_Room_Inform a,TR_Room_Type b"
        sqlstr4 &= " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo)
        sqlstr4 &= "' AND a.Keep_Flag=1"
        sqlstr4 &= " UNION SELECT 2 AS TID,a.Room_No,c.MsgText AS Remarks FROM TR_Room_Inform a,TR_Room_Type b,TR_Message_List c"
        sqlstr4 &= " WHERE a.TypeListNo=b.ListNo AND a.Msg_ListNo=c.ListNo AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo)
        sqlstr4 &= "' AND a.Msg_ListNo>0 AND c.MsgState=0 AND c.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr4 &= " UNION SELECT 3 AS TID,Room_No,Remarks FROM TR_Room_Fault_List WHERE BillState=0 AND Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"
        ' The union tags keep-lock remarks as TID 1, open message texts as TID 2 and open fault
        ' remarks as TID 3; sorting by TID returns them grouped in that order.
        sqlstr4 &= " ORDER BY TID ASC"
        sqlstr5 = ""

        If Not rdsA Is Nothing Then rdsA.Clear()
        rdsA = GetDateSet(sqlstr1, False, False)
        If Not rdsB Is Nothing Then rdsB.Clear()
        ' sqlstr2, sqlstr3 and sqlstr5 are empty here, so rdsB, rdsC and rdsE are only cleared and
        ' are passed on without being reloaded.
        If sqlstr2.Length > 0 Then rdsB = GetDateSet(sqlstr2, False, False)
        If Not rdsC Is Nothing Then rdsC.Clear()
        If sqlstr3.Length > 0 Then rdsC = GetDateSet(sqlstr3, False, False)
        If Not rdsD Is Nothing Then rdsD.Clear()
        If sqlstr4.Length > 0 Then rdsD = GetDateSet(sqlstr4, False, False)
        If Not rdsE Is Nothing Then rdsE.Clear()
        If sqlstr5.Length > 0 Then rdsE = GetDateSet(sqlstr5, False, False)
        ' After RoomView1 has drawn the data, the datasets are cleared to release their rows; rdsD
        ' is not cleared in this step.
        If p_blnAutoFlag = False Then
            RoomView1.RefreshRoomView(rdsA, rdsB, rdsC, rdsD, rdsE)
            If Not rdsA Is Nothing Then rdsA.Clear()
            If Not rdsB Is Nothing Then rdsB.Clear()
            If Not rdsC Is Nothing Then rdsC.Clear()
            If Not rdsE Is Nothing Then rdsE.Clear()
        End If
        Exit Sub
err_handle:
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Reads the chain's room types and distinct floors into m_Rtype and m_Rfloor, resets all
    ''' paging state, works out the page counts, and fills the first page of each picker.
    ''' </summary>
    Private Sub InitRoomType()
        On Error GoTo err_handle
        Dim myint As Integer = 0
        sqlstr = "SELECT Room_Type FROM TR_Room_Type WHERE Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr &= " ORDER BY Room_Type ASC"
        If Not m_Rtype Is Nothing Then m_Rtype.Clear()
        m_Rtype = GetDateSet(sqlstr, False, False)
        sqlstr = "SELECT DISTINCT a.Room_Floor FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr &= " Order By a.Room_Floor ASC"
        If Not m_Rfloor Is Nothing Then m_Rfloor.Clear()
        m_Rfloor = GetDateSet(sqlstr, False, False)
        m_intSelRoomTypePage = 0
        m_intSelRoomFloorPage = 0
        m_intRoomTypePages = 0
        m_intRoomFloorPages = 0
        ' All four paging buttons start disabled and are enabled only for a list with more than
        ' six entries.
        ButtonF1.Enabled = False
        ButtonF2.Enabled = False
        ButtonT1.Enabled = False
        ButtonT2.Enabled = False
        If Not m_Rfloor Is Nothing Then
            If m_Rfloor.Tables.Count > 0 Then
                If m_Rfloor.Tables(0).Rows.Count > 6 Then
                    ButtonF1.Enabled = True
                    ButtonF2.Enabled = True
                    ' Gives ceiling(rows / 6). The Double quotient is rounded when it is stored in
                    ' the Integer, and the following check adds a page only when that rounding
                    ' fell short. For 8 floors, 8/6 = 1.33 rounds to 1, and 6 < 8 gives 2 pages.
                    ' For 9 floors, 1.5 rounds to 2, and 12 is not below 9, so there are 2 pages.
                    myint = m_Rfloor.Tables(0).Rows.Count / 6
                    m_intRoomFloorPages = Int(myint)
                    If (myint * 6) < m_Rfloor.Tables(0).Rows.Count Then
                        m_intRoomFloorPages += 1
                    End If
                End If
            End If
        End If
        If Not m_Rtype Is Nothing Then
            If m_Rtype.Tables.Count > 0 Then
                If m_Rtype.Tables(0).Rows.Count > 6 Then
                    ButtonT1.Enabled = True
                    ButtonT2.Enabled = True
                    myint = m_Rtype.Tables(0).Rows.Count / 6
                    m_intRoomTypePages = Int(myint)
                    If (myint * 6) < m_Rtype.Tables(0).Rows.Count Then
                        m_intRoomTypePages += 1
                    End If
                End If
            End If
        End If
        If Not m_Rfloor Is Nothing Then
            If m_Rfloor.Tables.Count > 0 Then
                If m_Rfloor.Tables(0).Rows.Count > 0 Then
                    Dim mycut As Integer = m_Rfloor.Tables(0).Rows.Count
                    Dim myint1 As Integer
                    ' Fills up to the first six floor items and stops early when there are fewer
                    ' rows. A DBNull floor is shown and tagged as 0.
                    For myint = 0 To 5
                        If mycut <= myint Then Exit For
                        If Not IsDBNull(m_Rfloor.Tables(0).Rows(myint).Item("Room_Floor")) Then
                            myint1 = m_Rfloor.Tables(0).Rows(myint).Item("Room_Floor")
                        Else
                            myint1 = 0
                        End If
                        ' Text is for display only; the Tag holds the bare number that
                        ' RefreshRoomViewData puts into the SQL.
                        ItemPanel1.Items(myint).Text = " 楼层 " & Trim(myint1.ToString)
                        ItemPanel1.Items(myint).Tag = Trim(myint1.ToString)
                        ItemPanel1.Items(myint).Visible = True
                    Next
                End If
            End If
        End If
        If Not m_Rtype Is Nothing Then
            If m_Rtype.Tables.Count > 0 Then
                If m_Rtype.Tables(0).Rows.Count > 0 Then
                    Dim mycut As Integer = m_Rtype.Tables(0).Rows.Count
                    Dim mystr As String
                    ' Each type name gets a leading space for display; readers trim it off before
                    ' using it.
                    For myint = 0 To 5
                        If mycut <= myint Then Exit For
                        If Not IsDBNull(m_Rtype.Tables(0).Rows(myint).Item("Room_Type")) Then
                            mystr = Trim(m_Rtype.Tables(0).Rows(myint).Item("Room_Type"))
                        Else
                            mystr = ""
                        End If
                        ItemPanel2.Items(myint).Text = " " & mystr
                        ItemPanel2.Items(myint).Visible = True
                    Next
                End If
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' True clears and hides all six items of the type picker ItemPanel2; False does the same to
    ''' the floor picker ItemPanel1. The paging routines call it before refilling a page, so items
    ''' from the previous page do not remain.
    ''' </summary>
    Private Sub HidAllItem(ByVal p_blnRoomType As Boolean)
        On Error GoTo err_handle
        If p_blnRoomType = False Then
            ItemPanel1.Items(0).Visible = False : ItemPanel1.Items(1).Visible = False
            ItemPanel1.Items(2).Visible = False : ItemPanel1.Items(3).Visible = False
            ItemPanel1.Items(4).Visible = False : ItemPanel1.Items(5).Visible = False
            ItemPanel1.Items(0).Text = "" : ItemPanel1.Items(1).Text = ""
            ItemPanel1.Items(2).Text = "" : ItemPanel1.Items(3).Text = ""
            ItemPanel1.Items(4).Text = "" : ItemPanel1.Items(5).Text = ""
            ItemPanel1.Refresh()
        Else
            ItemPanel2.Items(0).Visible = False : ItemPanel2.Items(1).Visible = False
            ItemPanel2.Items(2).Visible = False : ItemPanel2.Items(3).Visible = False
            ItemPanel2.Items(4).Visible = False : ItemPanel2.Items(5).Visible = False
            ItemPanel2.Items(0).Text = "" : ItemPanel2.Items(1).Text = ""
            ItemPanel2.Items(2).Text = "" : ItemPanel2.Items(3).Text = ""
            ItemPanel2.Items(4).Text = "" : ItemPanel2.Items(5).Text = ""
            ItemPanel2.Refresh()
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Moves the type picker one page forward when p_blnNextFlag is True, or one page back when it
    ''' is False. At the first or last page it does nothing, so the panel is not touched.
    ''' </summary>
    Private Sub RefreshRoomTypeView(Optional ByVal p_blnNextFlag As Boolean = False)
        On Error GoTo err_handle
        If Not m_Rtype Is Nothing Then
            Dim myint As Integer
            Dim myint1 As Integer
            Dim myint2 As Integer
            Dim mystr As String
            If p_blnNextFlag Then
                ' The last valid page index is m_intRoomTypePages - 1; with 0 pages (six types or
                ' fewer) the test fails, so the page never advances.
                If m_intSelRoomTypePage < (m_intRoomTypePages - 1) Then
                    m_intSelRoomTypePage += 1
                    HidAllItem(True)
                    If Not m_Rtype Is Nothing Then
                        If m_Rtype.Tables.Count > 0 Then
                            If m_Rtype.Tables(0).Rows.Count > 0 Then
                                myint = m_Rtype.Tables(0).Rows.Count
                                For myint1 = 0 To 5
                                    ' Row index for slot myint1 on the new page. With 8 types,
                                    ' page 1 has slot 0 at row 6 and slot 1 at row 7; at slot 2,
                                    ' row 8 is not below the count, so the loop stops and slots 2
                                    ' to 5 stay hidden.
                                    myint2 = (m_intSelRoomTypePage * 6) + myint1
                                    If myint <= myint2 Then Exit For
                                    If Not IsDBNull(m_Rtype.Tables(0).Rows(myint2).Item("Room_Type")) Then
                                        mystr = Trim(m_Rtype.Tables(0).Rows(myint2).Item("Room_Type"))
                                    Else
                                        mystr = ""
                                    End If
                                    ItemPanel2.Items(myint1).Text = " " & mystr
                                    ItemPanel2.Items(myint1).Visible = True
                                Next
                            End If
                        End If
                    End If
                    ItemPanel2.Refresh()
                End If
            Else
                ' Going back always finds a full page of six, because every page before the last
                ' is full.
                If m_intSelRoomTypePage > 0 Then
                    m_intSelRoomTypePage -= 1
                    HidAllItem(True)
                    If Not m_Rtype Is Nothing Then
                        If m_Rtype.Tables.Count > 0 Then
                            If m_Rtype.Tables(0).Rows.Count > 0 Then
                                myint = m_Rtype.Tables(0).Rows.Count
                                For myint1 = 0 To 5
                                    myint2 = (m_intSelRoomTypePage * 6) + myint1
                                    If myint <= myint2 Then Exit For
                                    If Not IsDBNull(m_Rtype.Tables(0).Rows(myint2).Item("Room_Type")) Then
                                        mystr = Trim(m_Rtype.Tables(0).Rows(myint2).Item("Room_Type"))
                                    Else
                                        mystr = ""
                                    End If
                                    ItemPanel2.Items(myint1).Text = " " & mystr
                                    ItemPanel2.Items(myint1).Visible = True
                                Next
                            End If
                        End If
                    End If
                    ItemPanel2.Refresh()
                End If
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' T1 pages the room types back and T2 pages them forward.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        RefreshRoomTypeView(False)
    End Sub

    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        RefreshRoomTypeView(True)
    End Sub
    ''' <summary>
    ''' Does the same for floors as RefreshRoomTypeView, and also rewrites each Tag so the floor
    ''' filter matches the new page. A DBNull floor is shown as 0.
    ''' </summary>
    Private Sub RefreshRoomFloorView(Optional ByVal p_blnNextFlag As Boolean = False)
        On Error GoTo err_handle
        If Not m_Rfloor Is Nothing Then
            Dim myint As Integer
            Dim myint1 As Integer
            Dim myint2 As Integer
            Dim myint3 As Integer
            If p_blnNextFlag Then
                ' With 0 floor pages, as with six floors or fewer, this test fails, so the page
                ' never advances.
                If m_intSelRoomFloorPage < (m_intRoomFloorPages - 1) Then
                    m_intSelRoomFloorPage += 1
                    HidAllItem(False)
                    If Not m_Rfloor Is Nothing Then
                        If m_Rfloor.Tables.Count > 0 Then
                            If m_Rfloor.Tables(0).Rows.Count > 0 Then
                                myint = m_Rfloor.Tables(0).Rows.Count
                                For myint1 = 0 To 5
                                    myint2 = (m_intSelRoomFloorPage * 6) + myint1
                                    If myint <= myint2 Then Exit For
                                    If Not IsDBNull(m_Rfloor.Tables(0).Rows(myint2).Item("Room_Floor")) Then
                                        myint3 = m_Rfloor.Tables(0).Rows(myint2).Item("Room_Floor")
                                    Else
                                        myint3 = 0
                                    End If
                                    ItemPanel1.Items(myint1).Text = " 楼层 " & Trim(myint3.ToString)
                                    ItemPanel1.Items(myint1).Tag = Trim(myint3.ToString)
                                    ItemPanel1.Items(myint1).Visible = True
                                Next
                            End If
                        End If
                    End If
                    ItemPanel1.Refresh()
                End If
            Else
                If m_intSelRoomFloorPage > 0 Then
                    m_intSelRoomFloorPage -= 1
                    HidAllItem(False)
                    If Not m_Rfloor Is Nothing Then
                        If m_Rfloor.Tables.Count > 0 Then
                            If m_Rfloor.Tables(0).Rows.Count > 0 Then
                                myint = m_Rfloor.Tables(0).Rows.Count
                                For myint1 = 0 To 5
                                    myint2 = (m_intSelRoomFloorPage * 6) + myint1
                                    If myint <= myint2 Then Exit For
                                    If Not IsDBNull(m_Rfloor.Tables(0).Rows(myint2).Item("Room_Floor")) Then
                                        myint3 = m_Rfloor.Tables(0).Rows(myint2).Item("Room_Floor")
                                    Else
                                        myint3 = 0
                                    End If
                                    ItemPanel1.Items(myint1).Text = " 楼层 " & Trim(myint3.ToString)
                                    ItemPanel1.Items(myint1).Tag = Trim(myint3.ToString)
                                    ItemPanel1.Items(myint1).Visible = True
                                Next
                            End If
                        End If
                    End If
                    ItemPanel1.Refresh()
                End If
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' F1 pages the floors back and F2 pages them forward.
    ''' </summary>
    Private Sub ButtonF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF1.Click
        RefreshRoomFloorView(False)
    End Sub

    Private Sub ButtonF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF2.Click
        RefreshRoomFloorView(True)
    End Sub

    ''' <summary>
    ''' One handler serves both pickers. Any selection change reloads the grid and then the details
    ''' of the selected room, except during Load, while m_blnIsFristRefresh is still True.
    ''' </summary>
    Private Sub ItemPanel2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel1.SelectedIndexChanged, ItemPanel2.SelectedIndexChanged
        On Error GoTo err_handle
        If m_blnIsFristRefresh Then Exit Sub
        RefreshRoomViewData()
        RefreshSelRoomInform()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A click on a room in the view refreshes only the details panel and picture, not the grid
    ''' data.
    ''' </summary>
    Private Sub RoomView1_MyMouseDown(ByVal sender As RoomSuit, ByVal p_X As Integer, ByVal p_Y As Integer) Handles RoomView1.MyMouseDown
        On Error GoTo err_handle
        RefreshSelRoomInform()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs only when the view holds at least one room. It shows the selected room's details and
    ''' then its picture.
    ''' </summary>
    Private Sub RefreshSelRoomInform()
        On Error GoTo err_handle
        If RoomView1.GetCurrentRoomCount > 0 Then
            Dim strRoomType As String = ""
            If ItemPanel2.SelectedItems.Count > 0 Then
                strRoomType = Trim(ItemPanel2.SelectedItems(0).Text)
            End If
            Dim mystr As String = ""
            Dim mystr1 As String = ""
            Dim mystr2 As String = ""
            ' GetSelectRoomNo is called with three empty strings; only the room number it returns
            ' is used here.
            Dim strRoomNo As String = RoomView1.GetSelectRoomNo(mystr, mystr1, mystr2)
            ShowRoomInform(strRoomNo)
            ' With no type selected, the type is taken from LabelR2 after its three-character
            ' prefix 房型：. This works only because ShowRoomInform has just set that label for the
            ' same room.
            If strRoomType.Length = 0 Then strRoomType = Trim(Mid(Trim(LabelR2.Text), 4))
            ReLoadPicture(strRoomNo, strRoomType)
        End If
        Exit Sub
err_handle:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Resets all labels to their bare prefixes first, so a room with no matching row, or with
    ''' DBNull columns, does not keep the previous room's values. It then fills each label from the
    ''' single room row of the current chain.
    ''' </summary>
    Private Sub ShowRoomInform(ByVal p_strRoomNo As String)
        On Error GoTo err_handle
        LabelR1.Text = p_strRoomNo
        LabelR2.Text = "房型："
        LabelR3.Text = "当日房价："
        LabelR4.Text = "楼层："
        LabelR5.Text = "属性："
        If Not mds Is Nothing Then mds.Clear()
        sqlstr = "SELECT b.Room_Type,a.Room_Floor,b.Room_PriceS,a.RoomText FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo"
        sqlstr &= " AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND a.Room_No='" & SqlText(p_strRoomNo) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                        LabelR2.Text = "房型：" & Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceS")) Then
                        ' The price is converted to Double before it is turned into text, so it
                        ' appears in the number format of Double.ToString.
                        Dim m_dblPriceS As Double = mds.Tables(0).Rows(0).Item("Room_PriceS")
                        LabelR3.Text = "当日房价：" & Trim(m_dblPriceS.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Floor")) Then
                        LabelR4.Text = "楼层：" & Trim(mds.Tables(0).Rows(0).Item("Room_Floor").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomText")) Then
                        LabelR5.Text = "属性：" & Trim(mds.Tables(0).Rows(0).Item("RoomText"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Looks for RoomImages\&lt;type&gt;\&lt;roomNo&gt;.jpg under the application path. If that
    ''' file is missing it falls back to 01.jpg in the same type folder.
    ''' </summary>
    Private Sub ReLoadPicture(ByVal p_strRoomNo As String, ByVal p_strRoomType As String)
        On Error GoTo err_handle
        Dim mystr As String
        Dim mystrA As String = main_ParamList.m_strAppPath & "\RoomImages\" & p_strRoomType & "\" & p_strRoomNo & ".jpg"
        If HaveRoomImage(mystrA) Then
            mystr = mystrA
        Else
            mystr = main_ParamList.m_strAppPath & "\RoomImages\" & p_strRoomType & "\" & "01.jpg"
        End If

        ' The old image is detached and disposed before the new one is loaded, so its file handle
        ' and memory are released on each selection. If the new file is missing, FromFile throws,
        ' the error is cleared, and the box stays empty.
        Dim oldImage As Image = PictureBox1.BackgroundImage
        PictureBox1.BackgroundImage = Nothing
        If Not oldImage Is Nothing Then oldImage.Dispose()
        PictureBox1.BackgroundImage = Image.FromFile(mystr)
        Exit Sub
err_handle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Returns True only when the file exists. It returns False on any error, because the result is
    ''' set to False before the check.
    ''' </summary>
    Private Function HaveRoomImage(ByVal p_strFileName As String) As Boolean
        On Error GoTo err_handle
        HaveRoomImage = False
        If File.Exists(p_strFileName) = True Then HaveRoomImage = True
        Exit Function
err_handle:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Opens the larger room view for the room number in LabelR1 and the type text in LabelR2. Both
    ''' labels are taken as ShowRoomInform last left them.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_handle
        Dim mystr As String = Trim(LabelR2.Text)
        ' Strips the three-character prefix 房型：, leaving only the type name.
        mystr = Mid(mystr, 4)
        Dim mycfgfrm As New frmSelfRoomViewBig
        mycfgfrm.m_strRoomNo = Trim(LabelR1.Text)
        mycfgfrm.m_strRoomType = mystr
        mycfgfrm.ShowDialog(Me)
        mycfgfrm.Dispose()
        mycfgfrm = Nothing
        Exit Sub
err_handle:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Starts a temporary lock of the selected room. It leaves without doing anything when no room
    ''' number or state text is available, then checks the state before opening the lock dialog.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_handle
        Dim mystr As String = ""
        Dim mystr1 As String = ""
        Dim mystr2 As String = ""
        Dim strRoomNo As String = RoomView1.GetSelectRoomNo(mystr, mystr1, mystr2)
        If strRoomNo.Length = 0 Then Exit Sub
        If mystr.Length = 0 Then Exit Sub

        Dim blnAllow As Boolean = True
        's空房,预订房,在住房,钟点房,退客房,维修房,锁房,自用房
        Select Case mystr
            Case "空房"
            Case "预订房"
                MsgBox("客房 " + strRoomNo + " 已有客人预订,不能进行临时锁房！", MsgBoxStyle.Exclamation, "提示")
                blnAllow = False
            Case "在住房", "钟点房"
                MsgBox("客房 " + strRoomNo + " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                blnAllow = False
            Case "退客房"
                If MsgBox("客房 " + strRoomNo + " 是脏房状态,是否继续临时锁房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    blnAllow = False
                End If
            Case "维修房"
                If MsgBox("客房 " + strRoomNo + " 是维修状态,是否继续临时锁房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                    blnAllow = False
                End If
            ' Exit Select leaves blnAllow True, so a 锁房 room also goes on to the lock dialog.
            Case "锁房"  '完全锁房,跳出设置
                Exit Select
            Case "自用房"
                MsgBox("客房 " + strRoomNo + " 是自用房,不能进行临时锁房！", MsgBoxStyle.Exclamation, "提示")
                blnAllow = False
        End Select
        '********************************************************************************
        '临时锁房
        '********************************************************************************
        If blnAllow = False Then Exit Sub
        ' Only an allowed room reaches this point, and blnAllow is reset here without being read
        ' again below.
        blnAllow = False
        Dim mystrV As String = ""
        Dim mycfgfrm As New frmRoomSetLock
        mycfgfrm.m_strRoomNo = strRoomNo
        mycfgfrm.m_strRoomState = mystr
        ' m_blnSelfLockFlg is set to True before the lock dialog is shown.
        mycfgfrm.m_blnSelfLockFlg = True
        mycfgfrm.ShowDialog(Me)
        ' The grid is reloaded only when the dialog reports an update; a cancelled dialog leaves
        ' the view unchanged.
        If mycfgfrm.m_blnUpdateFlag Then
            RefreshRoomViewData()
        End If
        mycfgfrm.Dispose()
        mycfgfrm = Nothing
        Exit Sub
err_handle:
        Err.Clear()

    End Sub
End Class
