' Builds and drives the room-state screen. The constructor picks the room map's top offset, and
' Load then runs a fixed setup sequence: background colour, map configuration (which counts the
' chain's rooms and reads the state colours), room types, floors, labels, a first data refresh,
' control layout and permission flags, and only then starts both timers. Each Timer1 tick advances
' Progress1, and a full cycle triggers RefreshRoomViewThread. Activation starts Timer1 again,
' deactivation pauses both timers, and closing stops all background activity. Most handlers trap
' any runtime error, clear it and return silently.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.AdvTree
Imports HotelRoomT6.TRoomBaseCode
Imports System.ServiceModel

Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Owned by this form and released in FormClosed, where it is cleared, disposed and set to
    ''' Nothing.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' True only while Load runs: it is set before the first refresh and cleared after the timers
    ''' start.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    Private m_blnHaveRefreshFlag As Boolean = False
    Private m_intNightNotCheckScan As Integer = 0
    ''' <summary>
    ''' When True, each completed Timer1 cycle toggles PanelN between red with white text and
    ''' green-yellow with blue text, making it blink.
    ''' </summary>
    Private m_blnNightNotCheckState As Boolean = False
	''' <summary>
	''' Recomputed at the end of every RefreUserLimit call and True only when lock making is allowed
	''' and the user also holds men_bar356.
	''' </summary>
	Private m_blnCanInputRoomNoLock As Boolean = False
	''' <summary>
	''' Overwritten on each RefreUserLimit call from the men_bar398 permission.
	''' </summary>
	Private m_blnCanViewRoomBillRemarks As Boolean = True
	''' <summary>
	''' VB declares the upper bound, so this array has 14 slots, indices 0 to 13.
	''' </summary>
	Private m_intCustomTypeRoomNum(13) As Integer

    Private Sub frmRoomStateView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Any runtime error jumps to err_, which clears it, so a failure here never reaches the
        ' user.
        On Error GoTo err_

        ' Only Timer1 is restarted here; Timer2 is restarted by Load and Resize.
        If Timer1.Enabled = False Then
            Timer1.Enabled = True
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmRoomStateView_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        On Error GoTo err_

        ' Both timers stop while the form is inactive, so no countdown or refresh runs in the
        ' background.
        Timer1.Enabled = False
        Timer2.Enabled = False

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' With the room-count title shown, the map starts 27 pixels lower (58 instead of 31) to
        ' leave room for the strip.
        If main_ParamList.m_blnRoomViewShowRoomCount = True Then
            ItemTitle1.Visible = True
            RoomView1.Top = 58
        Else
            ItemTitle1.Visible = False
            RoomView1.Top = 31
        End If
    End Sub

    Private Sub frmRoomStateView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo err_

        ' The map fills from its top edge to the bottom of the client area, for example 600 - 58 =
        ' 542 pixels with the title shown.
        RoomView1.Height = Me.ClientSize.Height - RoomView1.Top
        '设置客房图的宽度
        ReSizeSetRoomViewWidth()

        ' Visible tool texts stay pinned 2 pixels above the bottom edge.
        If ToolText1.Visible = True Then
            ToolText1.Top = Me.ClientSize.Height - ToolText1.Height - 2
        End If

        If ToolText2.Visible = True Then
            ToolText2.Top = Me.ClientSize.Height - ToolText2.Height - 2
        End If

        ' Turning the timer off and on restarts its interval, so during a drag Timer2 fires only
        ' once resizing pauses.
        Timer2.Enabled = False
        Timer2.Enabled = True

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ReSizeSetRoomViewWidth()
        On Error GoTo err_

        ' The width runs from the map's left edge to the right of the client area, and the title
        ' is kept one pixel wider.
        RoomView1.Width = Me.ClientSize.Width - RoomView1.Left
        ItemTitle1.Width = RoomView1.Width + 1

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmRoomStateView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_

        ' Focus moves to TextBox1 first. For + and -, the sign is written there with the caret
        ' after it, at index 1, so the next typed digits follow the sign.
        TextBox1.Focus()
        ' F5, F4 and F1 reuse the ButtonT2, ButtonT3 and ButtonT5 click handlers directly.
        If e.KeyCode = Keys.F5 Then
            ButtonT2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 Then
            ButtonT3_Click(sender, e)
        ElseIf e.KeyCode = Keys.Add Then
            TextBox1.Text = "+"
            TextBox1.SelectionStart = 1
        ElseIf e.KeyCode = Keys.Subtract Then
            TextBox1.Text = "-"
            TextBox1.SelectionStart = 1
        ElseIf e.KeyCode = Keys.F1 Then
            ButtonT5_Click(sender, e)
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmRoomStateView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo err_

        Timer2.Enabled = False
        ' CancelAsync only requests cancellation; the worker has to notice the request itself.
        BackgroundWorker1.CancelAsync()
        Timer1.Enabled = False

        ' Shared flags stop auto scanning and mark that the application is exiting.
        m_blnAutoScanFlag = False
        m_blnExitAppSystemFlag = True

        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If
        ' The field is set to Nothing after disposal, so any later access sees Nothing.
        m_mds.Dispose()
        m_mds = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each permission code maps to one flag and is read again on every call. When p_blnAutoFlag is
    ''' True, the lock-button block is skipped, and ButtonT3 and m_blnCanMadeLockFlag keep their
    ''' previous values.
    ''' </summary>
    Private Sub RefreUserLimit(Optional ByVal p_blnAutoFlag As Boolean = False)
        If GetUserLimits("men_bar332") = True Then
            m_blnCanBookNewFlag = True
        Else
            m_blnCanBookNewFlag = False
        End If
        If GetUserLimits("men_bar337") = True Then
            m_blnCanCheckInFlag = True
        Else
            m_blnCanCheckInFlag = False
        End If

        If GetUserLimits("men_bar384") = True Then
            m_blnCanConsumeFlag = True
        Else
            m_blnCanConsumeFlag = False
        End If

        If GetUserLimits("men_bar338") = True Then
            m_blnCanModifySited = True
        Else
            m_blnCanModifySited = False
        End If

        If GetUserLimits("men_bar407") = True Then
            m_blnCanWeiXiuFlag = True
        Else
            m_blnCanWeiXiuFlag = False
        End If

        If GetUserLimits("men_bar410") = True Then
            m_blnCanSetRoomOk = True
        Else
            m_blnCanSetRoomOk = False
        End If

        If GetUserLimits("men_bar411") = True Then
            m_blnCanSetRoomOkGroup = True
        Else
            m_blnCanSetRoomOkGroup = False
        End If

        If GetUserLimits("men_bar413") = True Then
            m_blnCanAddRoomBarFlag = True
        Else
            m_blnCanAddRoomBarFlag = False
        End If

        If GetUserLimits("men_bar330") = True Then
            m_blnCanUserRecordList = True
        Else
            m_blnCanUserRecordList = False
        End If


        If GetUserLimits("men_bar412") = True Then
            m_blnCanSetLockRoom = True
        Else
            m_blnCanSetLockRoom = False
        End If

        If GetUserLimits("men_bar409") = True Then
            m_blnCanSetDirtyRoom = True
        Else
            m_blnCanSetDirtyRoom = False
        End If

        If GetUserLimits("men_bar405") = True Then
            m_blnCanLendOutFlag = True
        Else
            m_blnCanLendOutFlag = False
        End If

        If GetUserLimits("men_bar558") = True Then
            m_blnCanSetSitedDirty = True
        Else
            m_blnCanSetSitedDirty = False
        End If

        If GetUserLimits("men_bar398") = True Then
            m_blnCanViewRoomBillRemarks = True
        Else
            m_blnCanViewRoomBillRemarks = False
        End If

        If p_blnAutoFlag = False Then
            ' The lock button is enabled only when the lock feature is in use and the user holds
            ' men_bar355; otherwise both the button and the flag are turned off.
            If main_ParamList.m_blnLockHaveUsed = True Then
                If GetUserLimits("men_bar355") = True Then
                    ButtonT3.Enabled = True
                    m_blnCanMadeLockFlag = True
                Else
                    ButtonT3.Enabled = False
                    m_blnCanMadeLockFlag = False
                End If
            Else
                ButtonT3.Enabled = False
                m_blnCanMadeLockFlag = False
            End If
        End If

        ' This is reset first so it can never stay True after lock making is withdrawn; it depends
        ' on the lock flag settled just above.
        m_blnCanInputRoomNoLock = False
        If m_blnCanMadeLockFlag = True Then
            If GetUserLimits("men_bar356") = True Then
                m_blnCanInputRoomNoLock = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the map is configured, including its room capacity, before the first data
    ''' load, and InitControl sets Progress1.Maximum before Timer1 starts ticking.
    ''' </summary>
    Private Sub frmRoomStateView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnAutoScanFlag = False
        m_blnExitAppSystemFlag = False

        m_blnIsFristRefresh = True
        '设置客房图背景色
        InitRoomViewBackColor()
        '初始化客房图
        InitRoomViewConfig()
        '初始化客房类型
        InitRoomType()
        '初始化楼层
        InitRoomFloor()
        '初始化标签
        InituctLableA()
        '刷新客房信息
        RefreshRoomViewData(False)
        InitControl()

        RefreUserLimit(False)
        Timer2.Enabled = True
        Timer1.Enabled = True
        m_blnIsFristRefresh = False

        PanelTypeResize()
    End Sub

    '设置客房图的背景色
    Private Sub InitRoomViewBackColor()
        On Error GoTo err_

        ' A blank setting leaves the designer's background colour in place.
        If Trim(main_ParamList.m_strRoomViewBackColor).Length > 0 Then
            RoomView1.BackColor = main_ParamList.StringToColor(main_ParamList.m_strRoomViewBackColor)
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub InitControl()
        On Error GoTo err_

        ' The map sits 8 pixels to the right of the left panel's right edge.
        RoomView1.Left = PanelLeft.Left + PanelLeft.Width + 8

        PanelRP.Width = 163
        PanelRP.Height = 301

        ' Each Timer1 tick adds 1 to the bar, so this setting is the number of ticks per refresh
        ' cycle.
        Progress1.Maximum = main_ParamList.m_intRoomViewAutoScanMinutes

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub InitRoomViewConfig()
        On Error GoTo err_

        ' These start from the global cell size and spacing and are replaced by the local set when
        ' m_blnRoomViewSizeLocal is True.
        Dim intRoomSuitWidth As Integer
        Dim intRoomSuitHeight As Integer
        Dim intRoomSuitColSpace As Integer
        Dim intRoomSuitRowSpace As Integer
        Dim strShowContentFlag As String

        '设置具体客房的数量
        m_intFixRoomMaxCount = GetRoomSumCount()
        ' Builds an eight-digit string, one digit per option in fixed positions: together, price,
        ' book/leave days, room inform, order leave value, font size ID 1, free text colour, man
        ' count. For example, with only price and man count on, the result is "01000001".
        If main_ParamList.m_blnRoomVieShowTogetherFlag = True Then
            strShowContentFlag = "1"
        Else
            strShowContentFlag = "0"
        End If

        If main_ParamList.m_blnRoomViewShowRoomPrice = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_blnRoomViewShowBookLeaveDays = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_blnRoomViewShowRoomInform = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_blnRoomViewShowOrderLeaveVal = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_intRoomViewFontSizeID = 1 Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_blnRoomViewFreeTextColor = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        If main_ParamList.m_blnRoomViewShowManCount = True Then
            strShowContentFlag = strShowContentFlag & "1"
        Else
            strShowContentFlag = strShowContentFlag & "0"
        End If

        intRoomSuitWidth = main_ParamList.m_intRoomSuitWidth
        intRoomSuitHeight = main_ParamList.m_intRoomSuitHeight
        intRoomSuitColSpace = main_ParamList.m_intRoomSuitColSpace
        intRoomSuitRowSpace = main_ParamList.m_intRoomSuitRowSpace

        If main_ParamList.m_blnRoomViewSizeLocal = True Then
            intRoomSuitWidth = main_ParamList.m_intRoomSuitWidth2
            intRoomSuitHeight = main_ParamList.m_intRoomSuitHeight2
            intRoomSuitColSpace = main_ParamList.m_intRoomSuitColSpace2
            intRoomSuitRowSpace = main_ParamList.m_intRoomSuitRowSpace2
        End If
        ' The room count from GetRoomSumCount and the flag string are passed together with the
        ' cell geometry and display switches in one call.
        RoomView1.SetRoomViewConfig(m_intFixRoomMaxCount, main_ParamList.m_blnRoomViewShowRoomType, _
                                    main_ParamList.m_blnRoomViewShowRoomName, main_ParamList.m_blnRoomViewShowRoomState, _
                                    main_ParamList.m_blnRoomViewShowCustomName, main_ParamList.m_blnRoomViewShowCustomType, _
                                    intRoomSuitWidth, intRoomSuitHeight, intRoomSuitColSpace, intRoomSuitRowSpace, _
                                    main_ParamList.m_fltOrderLowPayForLine, main_ParamList.m_blnRoomVieShowTogether, main_ParamList.m_blnPayForHaveCredit, _
                                    main_ParamList.m_blnRoomViewAutoLocal, strShowContentFlag)

        '设置客房图的颜色
        SetRoomViewColor()
        RoomView1.ShowRoomStateViewTemp(main_ParamList.m_blnRoomViewShowStateTemp)

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        On Error GoTo err_

        ' The timer is disabled while the handler runs so a slow refresh cannot re-enter. It is
        ' re-enabled both at the end and in err_, so an error does not halt the cycle.
        Timer1.Enabled = False
        ' Starting from 1 with Maximum 5, ticks move the bar to 2, 3, 4 and 5, and the fifth tick
        ' resets it to 1 and refreshes.
        If Progress1.Value < Progress1.Maximum Then
            Progress1.Value = Progress1.Value + 1
        Else
            Progress1.Value = 1
            '刷新客房图
            RefreshRoomViewThread()
            If m_blnNightNotCheckState = True Then
                If PanelN.BackColor = Color.Red Then
                    PanelN.BackColor = Color.GreenYellow
                    LabelN.ForeColor = Color.Blue
                Else
                    PanelN.BackColor = Color.Red
                    LabelN.ForeColor = Color.White
                End If
            End If
        End If
        Timer1.Enabled = True
        Exit Sub
err_:
        Timer1.Enabled = True
        Err.Clear()
    End Sub

    Private Function GetRoomSumCount() As Integer
        On Error GoTo err_

        Dim intSumCount As Integer = 0

        ' The local clock is the fallback; it is replaced by the server's GetDate() value when the
        ' query returns one.
        main_ParamList.m_datServerDate = Now()
        ' Counts the rooms whose type belongs to the current chain; single quotes in the chain
        ' number are doubled to escape them in the SQL literal.
        sqlstr = "SELECT Count(a.Room_No)As SumCount,GetDate()AS ServerTime" & _
                 " FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' mds and sqlstr are shared fields that SetRoomViewColor also uses, so each user clears
        ' mds before and after its query.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumCount")) Then
                        intSumCount = CInt(mds.Tables(0).Rows(0)("SumCount"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ServerTime")) Then
                        main_ParamList.m_datServerDate = CDate(mds.Tables(0).Rows(0)("ServerTime"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' The result is 0 when the query returns no row, a null count, or raises an error.
        Return intSumCount
err_:
        Err.Clear()
        Return intSumCount
    End Function

    Private Sub SetRoomViewColor()
        On Error GoTo err_

        ' State rows are sorted by name and the same set feeds both the map's colours and
        ' SetRoomViewStateColor.
        sqlstr = "SELECT State_Name,State_Color,TextColor FROM TR_Room_State Order By State_Name ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                RoomView1.SetRoomStateColor(mds)
                SetRoomViewStateColor(mds)
            End If
            mds.Clear()
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub


End Class
