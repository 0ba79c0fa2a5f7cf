' Runs the room-picker view: on load it sizes a pool of RoomSuit tiles to the current chain's room
' count, fills the type, attribute and building filters, then queries the matching rooms and lays
' them out. InitControl drives this path: SetRoomViewColor, GetRoomSumCount, InitRoomType and
' InitRoomFloor are followed by RefreshRoomData, which calls RefreshRoomView, which then calls
' RefreshRoomLocal or RefreshRoomLocalAuto. Tiles are reused by position: row i of the query
' result always fills RoomView.Controls(i), and only the first m_intNowRoomCount tiles are shown.
' The counters m_intSumRoomCount, m_intFixRoomCount and m_intNowRoomCount, and the shared dataset
' mds, carry state between these steps. Each database step clears its own errors, so a failed
' query leaves tiles hidden or empty rather than stopping the form.
Partial Public Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmSelRoomView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo FuncErr

        ' Storing the checkbox here lets InitControl restore the same layout mode the next time
        ' the form opens.
        main_ParamList.m_blnRoomVieSelectAutoSited = Me.CheckBox1.Checked

        ' Drops the form's dataset reference so a later form starts from a fresh query.
        mdlDataBase.mds = Nothing

        Exit Sub

FuncErr:
        Err.Clear()
    End Sub

    Private Sub frmSelRoomView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitControl()

        ' These flags are reset only after InitControl has already run the first refresh.
        Me.m_blnUpdateFlag = False
        m_blnIsFristRefresh = False

    End Sub


    Private Sub InitControl()

        Dim RowNo As Integer
        Dim ColNo As Integer
        Dim RoomSuit1 As RoomSuit

        ' Selection state starts empty on every load, matching the zeroed count label.
        m_strSelectRoomNos = ""
        m_intSelectedRoomCount = 0
        LabelT.Text = "已选房数: 0"
        LabelT1.Text = ""

        If main_ParamList.m_blnRoomVieSelectAutoSited Then
            Me.CheckBox1.Checked = True
        Else
            Me.CheckBox1.Checked = False
        End If

        ' Room state colors are read from the database only while the shared flag says they are
        ' not yet loaded.
        If main_ParamList.m_RoomColor.m_blnHaveLoadColor = False Then
            SetRoomViewColor()
        End If

        ' Tiles already in RoomView form the starting pool, and more are added only when the chain
        ' has more rooms than that.
        m_intFixRoomCount = Me.RoomView.Controls.Count
        m_intSumRoomCount = GetRoomSumCount()

        If m_intSumRoomCount > m_intFixRoomCount Then
            ' The loop bound is inclusive, so it adds Sum - Fix + 1 tiles. With 10 tiles and 25
            ' rooms it adds 16, leaving 26 tiles, and m_intSumRoomCount is then raised to 26
            ' below.
            For RowNo = m_intFixRoomCount To m_intSumRoomCount
                RoomSuit1 = New RoomSuit()
                Me.RoomView.Controls.Add(RoomSuit1)
                ' Clicking any added tile hands focus to RoomView so the mouse wheel scrolls the
                ' view.
                AddHandler RoomSuit1.Click, AddressOf OnMoveMouseWheel
            Next RowNo
            m_intFixRoomCount = Me.RoomView.Controls.Count
        End If

        ' Surplus tiles are hidden while the room count stays small. With 12 tiles and 8 rooms,
        ' indexes 8 to 11 are hidden and m_intSumRoomCount stays 8; otherwise it becomes the full
        ' tile count.
        If m_intSumRoomCount < m_intFixRoomCount Then
            For RowNo = m_intSumRoomCount To m_intFixRoomCount - 1
                Me.RoomView.Controls(RowNo).Visible = False
            Next RowNo
        Else
            m_intSumRoomCount = m_intFixRoomCount
        End If

        ' TabIndex follows control order, the same order RefreshRoomView uses to map result rows
        ' onto tiles.
        For ColNo = 0 To m_intSumRoomCount - 1
            Me.RoomView.Controls(ColNo).TabIndex = ColNo
        Next ColNo

        InitRoomType()
        InitRoomFloor()

        ' The first query runs with every filter at its default "all" value.
        Me.RefreshRoomData()

    End Sub

    ''' <summary>
    ''' Reads each room state's background and text color, ordered by state name, and hands the
    ''' whole dataset to the shared color settings. Any error is swallowed and the colors are left
    ''' as they were.
    ''' </summary>
    Private Sub SetRoomViewColor()

        On Error GoTo FuncErr
        Dim mds_Temp As DataSet = Nothing

        Dim sqlTemp As String

        ' Sorting by name gives SetRoomViewStateColor a stable row order.
        sqlTemp = "SELECT State_Name,State_Color,TextColor FROM TR_Room_State Order By State_Name ASC"

        mds_Temp = GetDateSet(sqlTemp, True, False)
        If Not mds_Temp Is Nothing Then
            If mds_Temp.Tables.Count > 0 Then
                main_ParamList.m_RoomColor.SetRoomViewStateColor(mds_Temp)
            End If
            mds_Temp.Clear()
        End If

        Exit Sub

FuncErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Counts the rooms whose type belongs to the current chain. The result is 0 for a null
    ''' dataset, no rows, a DBNull count or any error, so callers get zero and do not see a failure.
    ''' </summary>
    Private Function GetRoomSumCount() As Integer
        On Error GoTo FuncErr
        Dim mds_Temp As DataSet = Nothing

        Dim intSumCount As Integer = 0

        Dim sqlTemp As String

        ' The chain number is trimmed and single quotes are doubled so it stays inside the SQL
        ' string literal.
        sqlTemp = "SELECT Count(a.Room_No)As SumCount" _
                    & " FROM TR_Room_Inform a,TR_Room_Type b" _
                    & " WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"


        mds_Temp = GetDateSet(sqlTemp, True, False)
        If Not mds_Temp Is Nothing Then
            If mds_Temp.Tables.Count > 0 Then
                If mds_Temp.Tables(0).Rows.Count > 0 AndAlso IsDBNull(mds_Temp.Tables(0).Rows(0)("SumCount")) = False Then
                    intSumCount = CInt(mds_Temp.Tables(0).Rows(0)("SumCount"))
                End If
            End If
            mds_Temp.Clear()
        End If

        Return intSumCount

FuncErr:
        Err.Clear()
        Return intSumCount
    End Function

    ''' <summary>
    ''' Builds the room query from the state, type and floor panels and the attribute and building
    ''' combos, replaces mds with the result and passes it to RefreshRoomView. A panel with no
    ''' selection, or a combo left at its "all" entry, adds no condition.
    ''' </summary>
    Private Sub RefreshRoomData()
        On Error GoTo FuncErr

        Dim sqlTemp As String
        Dim FieldBuildListNo As String = ""

        Dim roomState As String
        Dim roomTyp As String
        Dim roomFloor As String
        Dim roomText As String

        If ItemPanel2.SelectedItems.Count > 0 Then
            roomState = Trim(ItemPanel2.SelectedItems(0).Text)
        Else : roomState = "所有状态"
        End If

        If ItemPanel3.SelectedItems.Count > 0 Then
            roomTyp = Trim(ItemPanel3.SelectedItems(0).Text)
        Else
            roomTyp = "所有类型"
        End If

        If ItemPanel4.SelectedItems.Count > 0 Then
            ' The floor filter uses the button's Tag, not its text, so the Tag must hold the floor
            ' number itself.
            roomFloor = Trim(ItemPanel4.SelectedItems(0).Tag)
        Else
            roomFloor = "*"
        End If

        If Trim(ComboBox1.Text) = "<所有属性>" Then
            roomText = ""
        Else
            roomText = Trim(ComboBox1.Text)
        End If

        If Trim(ComboBox2.Text) <> "所有楼栋" Then
            ' A chosen building is turned into a list number by GetTypeTopNo, and an empty result
            ' adds no building condition.
            FieldBuildListNo = GetTypeTopNo(Trim(ComboBox2.Text))
        End If

        sqlTemp = "SELECT a.Room_No,a.Room_Name,b.Room_Type,b.Room_Code,a.Room_State,a.Room_Floor,a.RowIndex,a.Dirty_Flag,a.Fault_Flag,a.RoomText"
        sqlTemp = sqlTemp & " FROM TR_Room_Inform a,TR_Room_Type b"
        sqlTemp = sqlTemp & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' Several state filters also match on a flag, so a room with Dirty_Flag = 1 shows under
        ' the checkout filter whatever its Room_State is. A label not listed here adds no state
        ' condition.
        Select Case roomState
            Case "空房"
                sqlTemp = sqlTemp & " AND a.Room_State=0"
            Case "预订房"
                sqlTemp = sqlTemp & " AND a.Room_State=1"
            Case "在住房"
                sqlTemp = sqlTemp & " AND a.Room_State=2"
            Case "钟点房"
                sqlTemp = sqlTemp & " AND a.Room_State=3"
            Case "退客房"
                sqlTemp = sqlTemp & " AND (a.Room_State=5 OR a.Dirty_Flag=1)"
            Case "维修房"
                sqlTemp = sqlTemp & " AND (a.Room_State=6 OR a.Fault_Flag=1)"
            Case "自用房"
                sqlTemp = sqlTemp & " AND a.Room_State=4"
            Case "临时锁房"
                sqlTemp = sqlTemp & " AND (a.Room_State=7 OR a.Keep_Flag=1)"
        End Select

        If roomTyp <> "所有类型" Then
            sqlTemp = sqlTemp & " AND b.Room_Type='" & Replace(roomTyp, "'", "''") & "'"
        End If

        If roomFloor <> "*" Then
            ' The floor and building values are appended without quotes, so they must be numeric
            ' text for the query to run.
            sqlTemp = sqlTemp & " AND a.Room_Floor=" & roomFloor
        End If

        If roomText.Length > 0 Then
            sqlTemp = sqlTemp & " AND a.RoomText='" & Replace(roomText, "'", "''") & "'"
        End If

        If FieldBuildListNo.Length > 0 Then
            sqlTemp = sqlTemp & " AND a.BuildListNo=" & FieldBuildListNo
        End If

        ' Ordering by RowIndex keeps each row's rooms together, and RefreshRoomLocal starts a new
        ' line whenever RowIndex changes between consecutive tiles.
        sqlTemp = sqlTemp & " ORDER BY a.RowIndex,a.Room_No ASC"

        ' The previous result is cleared before mds is replaced, since InitRoomType also uses the
        ' same dataset.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlTemp, True, False)
        RefreshRoomView(mds)

        ' The selection count display is reset because every tile's selection is cleared during
        ' the refresh.
        LabelT.Text = "已选房数: 0"
        LabelT1.Text = ""

        Exit Sub

FuncErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies result rows onto tiles by position and then lays them out. A null dataset skips the
    ''' copy and reuses the previous m_intNowRoomCount. The function returns False on every path
    ''' shown.
    ''' </summary>
    Public Function RefreshRoomView(ByVal p_mds As DataSet) As Boolean
        On Error GoTo FuncErr
        Dim ColNo As Integer

        Dim RoomIndex As Integer

        Dim SumRowCount As Integer
        Dim bRet As Boolean = False
        Dim RoomSuit1 As RoomSuit

        Dim strRoomNo As String
        Dim strRoomState As String

        Dim intRoomState As Integer

        If p_mds Is Nothing Then
            RefreshRoomLocal()
            Return bRet
        End If

        ' Zeroing the shown count first means an empty or tableless result lays out nothing and
        ' hides every tile.
        m_intNowRoomCount = 0

        If p_mds.Tables.Count > 0 Then

            SumRowCount = p_mds.Tables(0).Rows.Count

            If SumRowCount > 0 Then

                ' Rows beyond the tile pool are dropped. With 30 rows and 26 tiles, only the first
                ' 26 rooms are shown.
                If SumRowCount > m_intSumRoomCount Then
                    m_intNowRoomCount = m_intSumRoomCount
                Else
                    m_intNowRoomCount = SumRowCount
                End If

                SumRowCount = m_intNowRoomCount - 1

                For RoomIndex = 0 To SumRowCount

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_No")) = False Then
                        strRoomNo = p_mds.Tables(0).Rows(RoomIndex)("Room_No")
                    Else
                        strRoomNo = ""
                    End If

                    ColNo = RoomIndex

                    ' The cast assumes every control in RoomView is a RoomSuit, which InitControl
                    ' ensures by only adding RoomSuit tiles.
                    RoomSuit1 = CType(Me.RoomView.Controls.Item(ColNo), HotelRoomT6.RoomSuit)

                    ' Each reused tile is cleared before being filled, so nothing from the
                    ' previous query carries over.
                    RoomSuit1.ClearAll(True)

                    RoomSuit1.m_strRoomNo = strRoomNo
                    RoomSuit1.m_intSuitID = RoomIndex
                    RoomSuit1.m_blnIsSelected = False

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_Name")) = False Then
                        RoomSuit1.m_strRoomName = Trim(p_mds.Tables(0).Rows(RoomIndex)("Room_Name"))
                    Else
                        RoomSuit1.m_strRoomName = ""
                    End If

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_Type")) = False Then
                        RoomSuit1.m_strRoomType = Trim(p_mds.Tables(0).Rows(RoomIndex)("Room_Type"))
                    Else
                        RoomSuit1.m_strRoomType = ""
                    End If

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_Code")) = False Then
                        RoomSuit1.m_strRoomCode = Trim(p_mds.Tables(0).Rows(RoomIndex)("Room_Code"))
                    Else
                        RoomSuit1.m_strRoomCode = ""
                    End If

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("RoomText")) = False Then
                        RoomSuit1.m_strRoomText = Trim(p_mds.Tables(0).Rows(RoomIndex)("RoomText"))
                    Else
                        RoomSuit1.m_strRoomText = ""
                    End If


                    ' A null state is read as 0, which the mapping below shows as an empty room.
                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_State")) = False Then
                        intRoomState = CInt(p_mds.Tables(0).Rows(RoomIndex)("Room_State"))
                    Else
                        intRoomState = 0
                    End If

                    ' Codes 1 to 7 get their own label, and 0 or any unknown code falls through to
                    ' the empty-room label.
                    Select Case intRoomState
                        Case 1
                            strRoomState = "预订房"
                        Case 2
                            strRoomState = "在住房"

                        Case 3
                            strRoomState = "钟点房"
                        Case 4
                            strRoomState = "自用房"
                        Case 5
                            strRoomState = "退客房"
                        Case 6
                            strRoomState = "维修房"
                        Case 7
                            strRoomState = "锁房"
                        Case Else
                            strRoomState = "空房"
                    End Select

                    RoomSuit1.m_strRoomState = strRoomState


                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Room_Floor")) = False Then
                        RoomSuit1.m_intFloor = CInt(p_mds.Tables(0).Rows(RoomIndex)("Room_Floor"))
                    Else
                        RoomSuit1.m_intFloor = 0
                    End If

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("RowIndex")) = False Then
                        RoomSuit1.m_intRowIndex = CInt(p_mds.Tables(0).Rows(RoomIndex)("RowIndex"))
                    Else
                        RoomSuit1.m_intRowIndex = 0
                    End If

                    ' Both flags are reset before the check because tiles are reused across
                    ' refreshes. A flag is set only when the column is non-null and greater than
                    ' 0.
                    RoomSuit1.m_blnIsDirtyFlag = False

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Dirty_Flag")) = False AndAlso p_mds.Tables(0).Rows(RoomIndex)("Dirty_Flag") > 0 Then
                        RoomSuit1.m_blnIsDirtyFlag = True
                    End If

                    RoomSuit1.m_blnIsWeiXiuFlag = False

                    If IsDBNull(p_mds.Tables(0).Rows(RoomIndex)("Fault_Flag")) = False AndAlso p_mds.Tables(0).Rows(RoomIndex)("Fault_Flag") > 0 Then
                        RoomSuit1.m_blnIsWeiXiuFlag = True
                    End If

                    ' Every tile gets the same size, and both layout routines take their spacing
                    ' from these values.
                    RoomSuit1.Width = m_intSuitWidth
                    RoomSuit1.Height = m_intSuitHeight

                Next RoomIndex

            End If

        End If

        ' The checkbox picks between a flowing layout that fits the panel width and the
        ' row-grouped layout.
        If Me.CheckBox1.Checked Then
            RefreshRoomLocalAuto()
            Exit Function
        End If

        RefreshRoomLocal()

        Exit Function

FuncErr:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Places tiles in lines grouped by RowIndex, with a 1 px gap, and sizes RoomView to the outer
    ''' extent so its container can scroll. With an 80 px suit the pitch is 81, so a line's tiles
    ''' sit at left 1, 82, 163, and a new RowIndex restarts at left 1, 81 px lower.
    ''' </summary>
    Private Function RefreshRoomLocal() As Boolean
        On Error GoTo FuncErr

        Dim rowID As Integer
        Dim RoomSuit1 As RoomSuit
        Dim RowIndex As Integer
        Dim LastRowIndex As Integer
        Dim ColNo As Integer
        Dim intMaxIndex As Integer
        Dim lngSuitWidth As Integer
        Dim lngSuitHeight As Integer
        Dim lngLeft, lngMaxLeft As Long
        Dim lngTop, lngMaxTop As Long

        Dim blnRet As Boolean = False

        intMaxIndex = m_intNowRoomCount - 1

        ' With no rooms to show, every pooled tile is cleared and hidden and the view shrinks to
        ' 100 by 100.
        If intMaxIndex < 0 Then
            If m_intNowRoomCount < m_intSumRoomCount Then
                intMaxIndex = m_intSumRoomCount - 1
                For ColNo = m_intNowRoomCount To m_intSumRoomCount - 1
                    RoomSuit1 = CType(Me.RoomView.Controls.Item(ColNo), HotelRoomT6.RoomSuit)
                    RoomSuit1.ClearAll(False)
                    RoomSuit1.Visible = False
                Next ColNo
            End If
            Me.RoomView.Width = 100
            Me.RoomView.Height = 100
            Return blnRet
        End If

        RoomSuit1 = CType(Me.RoomView.Controls.Item(0), HotelRoomT6.RoomSuit)
        ' Seeding from tile 0 keeps the first tile on the first line instead of starting a new
        ' one.
        LastRowIndex = RoomSuit1.m_intRowIndex

        lngSuitWidth = Me.m_intSuitWidth + 1
        lngSuitHeight = Me.m_intSuitHeight + 1

        lngMaxLeft = lngSuitWidth
        lngMaxTop = lngSuitHeight

        ' Starting one pitch left of 1 makes the first increment land the first tile at left 1.
        lngLeft = 1 - lngSuitWidth
        lngTop = 1
        For rowID = 0 To intMaxIndex
            RoomSuit1 = CType(Me.RoomView.Controls.Item(rowID), HotelRoomT6.RoomSuit)

            RowIndex = RoomSuit1.m_intRowIndex
            If RowIndex = LastRowIndex Then
                lngLeft = lngLeft + lngSuitWidth
            Else
                lngLeft = 1
                lngTop = lngTop + lngSuitHeight

                ' The maxima track the far edge plus one pitch and become the final RoomView size.
                If lngMaxTop < lngTop + lngSuitHeight Then
                    lngMaxTop = lngTop + lngSuitHeight
                End If
            End If
            If lngMaxLeft < lngLeft + lngSuitWidth Then
                lngMaxLeft = lngLeft + lngSuitWidth
            End If
            LastRowIndex = RowIndex
            RoomSuit1.Left = lngLeft
            RoomSuit1.Top = lngTop
            ' Only tiles that were already visible are redrawn explicitly, since hidden ones are
            ' drawn once they are made visible.
            If RoomSuit1.Visible Then
                RoomSuit1.Refresh()
            End If
            RoomSuit1.Visible = True
        Next rowID

        ' Tiles past the shown count are cleared and hidden, so leftovers from a larger earlier
        ' result disappear.
        If m_intNowRoomCount < m_intSumRoomCount Then
            intMaxIndex = m_intSumRoomCount - 1
            For ColNo = m_intNowRoomCount To m_intSumRoomCount - 1
                RoomSuit1 = CType(Me.RoomView.Controls.Item(ColNo), HotelRoomT6.RoomSuit)
                RoomSuit1.ClearAll(False)
                RoomSuit1.Visible = False
            Next ColNo
        End If

        Me.RoomView.Width = lngMaxLeft
        Me.RoomView.Height = lngMaxTop

        Return blnRet

FuncErr:
        Err.Clear()
        Return blnRet
    End Function


    ''' <summary>
    ''' Flows tiles left to right with a 2 px gap and a 3 px margin, wrapping after as many columns
    ''' as fit in Panel1 and ignoring RowIndex. It returns True after a full layout and False when
    ''' there is nothing to show or an error occurs.
    ''' </summary>
    Private Function RefreshRoomLocalAuto() As Boolean
        On Error GoTo FuncErr
        Dim rowID As Integer
        Dim RoomSuit1 As RoomSuit
        Dim RowIndex As Integer
        Dim LastRowIndex As Integer
        Dim ColNo As Integer
        Dim intMaxIndex As Integer
        Dim lngSuitWidth As Integer
        Dim lngSuitHeight As Integer
        Dim lngLeft, lngMaxLeft As Long
        Dim lngTop, lngMaxTop As Long
        Dim intColCount As Integer
        Dim intColIndex As Integer
        Dim blnRet As Boolean = False

        intMaxIndex = m_intNowRoomCount - 1

        If intMaxIndex < 0 Then
            If m_intNowRoomCount < m_intSumRoomCount Then
                intMaxIndex = m_intSumRoomCount - 1
                For ColNo = m_intNowRoomCount To m_intSumRoomCount - 1
                    RoomSuit1 = CType(Me.RoomView.Controls.Item(ColNo), HotelRoomT6.RoomSuit)
                    RoomSuit1.ClearAll(False)
                    RoomSuit1.Visible = False
                Next ColNo
            End If
            Me.RoomView.Width = 100
            Me.RoomView.Height = 100
            Return blnRet
        End If

        RoomSuit1 = CType(Me.RoomView.Controls.Item(0), HotelRoomT6.RoomSuit)
        LastRowIndex = RoomSuit1.m_intRowIndex


        lngSuitWidth = Me.m_intSuitWidth + 2
        lngSuitHeight = Me.m_intSuitHeight + 2


        lngMaxLeft = lngSuitWidth
        lngMaxTop = lngSuitHeight

        ' Integer division truncates, so the column count never exceeds what fits. For example, a
        ' 710 px Panel1 with an 80 px suit (82 px pitch) gives 690/82 = 8.41, so 8. An 800 px
        ' panel gives 780/82 = 9.51, so 9. The check below compares against the usable width of
        ' Panel1.
        intColCount = (Me.Panel1.Width - 20) \ (lngSuitWidth)
        If intColCount > 0 Then
            If (intColCount) * lngSuitWidth > Me.Panel1.Width - 20 Then
                intColCount = intColCount - 1
            End If
        End If


        ' Starting one pitch left of 3 places the first tile at left 3.
        lngLeft = 3 - lngSuitWidth
        lngTop = 3

        intColIndex = 0
        For rowID = 0 To intMaxIndex

            RoomSuit1 = CType(Me.RoomView.Controls.Item(rowID), HotelRoomT6.RoomSuit)

            ' On wrap, intColIndex becomes 1 because the wrapped tile already fills the first
            ' column. With 8 columns and an 82 px pitch, tile 8 goes to left 3, top 85. If
            ' intColCount is 0, every tile wraps, so each sits alone on its own line and the first
            ' line is left empty.
            If intColIndex < intColCount Then

                lngLeft = lngLeft + lngSuitWidth
                intColIndex = intColIndex + 1
            Else
                intColIndex = 1
                lngLeft = 3

                lngTop = lngTop + lngSuitHeight
                If lngMaxTop < lngTop + lngSuitHeight Then
                    lngMaxTop = lngTop + lngSuitHeight
                End If
            End If
            If lngMaxLeft < lngLeft + lngSuitWidth Then
                lngMaxLeft = lngLeft + lngSuitWidth
            End If
            LastRowIndex = RowIndex
            RoomSuit1.Left = lngLeft
            RoomSuit1.Top = lngTop
            RoomSuit1.Visible = True
            If RoomSuit1.Visible Then
                RoomSuit1.RefreshSuit()
            End If
        Next rowID


        If m_intNowRoomCount < m_intSumRoomCount Then
            intMaxIndex = m_intSumRoomCount - 1
            For ColNo = m_intNowRoomCount To m_intSumRoomCount - 1
                RoomSuit1 = CType(Me.RoomView.Controls.Item(ColNo), HotelRoomT6.RoomSuit)
                RoomSuit1.ClearAll(False)
                RoomSuit1.Visible = False
            Next ColNo
        End If

        Me.RoomView.Width = lngMaxLeft
        ' A single line of tiles gets 4 extra pixels of height.
        If lngMaxTop = lngSuitHeight Then
            lngMaxTop = lngMaxTop + 4
        End If
        Me.RoomView.Height = lngMaxTop

        Return True

FuncErr:
        Err.Clear()
        Return blnRet
    End Function

    ' 初始化不同的房间信息
    Private Sub InitRoomType()
        ' Fills the filters from one UNION query whose MRID marks each row's kind: 1 adds a room
        ' type button to ItemPanel3, 2 adds a room attribute to ComboBox1, and 4 adds a building
        ' as "ListNo|BuildName" to ComboBox2. It also preselects the configured default building.
        On Error GoTo FuncErr
        Dim sqlTemp As String
        Dim miniBound As DevComponents.DotNetBar.ButtonItem
        Dim M_RoomTypeCount As Integer
        Dim txt_No As Integer
        Dim strName As String
        Dim lngID As Integer
        Dim strRoomViewDefBuildListNo As String = ""

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有属性>")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("所有楼栋")

        ' The "all types" button starts checked, and sharing the "RoomType" option group with the
        ' type buttons means only one type is checked at a time.
        miniBound = New DevComponents.DotNetBar.ButtonItem()
        miniBound.Text = "所有类型"
        miniBound.OptionGroup = "RoomType"
        miniBound.Checked = True
        ItemPanel3.Items.Add(miniBound)

        sqlTemp = "SELECT 1 AS MRID,Room_Type As Item_Name FROM TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Attributes with an empty Chain_No are included alongside the current chain's own
        ' attributes.
        sqlTemp = sqlTemp & " UNION SELECT 2 As MRID,Item_Name FROM TR_Basic_Item WHERE (Item_Type = '客房属性') AND (Chain_No = '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No = '')"
        sqlTemp = sqlTemp & " UNION SELECT 4 As MRID,(RTRIM(Convert(varchar(7),ListNo)) + '|' + BuildName) AS Item_Name FROM TR_Build WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"


        ' Sorting by name mixes the three kinds of rows, so each row is dispatched by MRID rather
        ' than by its position.
        sqlTemp = sqlTemp & " Order By Item_Name ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlTemp, True, False)


        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                M_RoomTypeCount = mds.Tables(0).Rows.Count
                If M_RoomTypeCount > 0 Then

                    For txt_No = 0 To M_RoomTypeCount - 1
                        If IsDBNull(mds.Tables(0).Rows(txt_No)("Item_Name")) = False Then
                            strName = Trim(mds.Tables(0).Rows(txt_No)("Item_Name"))
                        Else
                            strName = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(txt_No)("MRID")) = False Then
                            lngID = CInt(mds.Tables(0).Rows(txt_No)("MRID"))
                        Else
                            lngID = 0
                        End If
                        If lngID = 1 Then
                            miniBound = New DevComponents.DotNetBar.ButtonItem()
                            miniBound.Text = strName
                            miniBound.OptionGroup = "RoomType"
                            ItemPanel3.Items.Add(miniBound)
                        ElseIf lngID = 2 Then
                            ComboBox1.Items.Add(strName)
                        ElseIf lngID = 4 Then
                            ComboBox2.Items.Add(strName)

                            ' Only the first match is kept. The trailing bar stops prefix clashes:
                            ' a default of "3" matches "3|..." but not "30|...".
                            If strRoomViewDefBuildListNo.Length < 1 AndAlso main_ParamList.m_strRoomViewDefBuildListNo.Length > 0 AndAlso strName.StartsWith(Trim(main_ParamList.m_strRoomViewDefBuildListNo) & "|") Then
                                strRoomViewDefBuildListNo = strName
                            End If
                        End If
                    Next txt_No
                End If
            End If
            ' The shared dataset is cleared after use, before RefreshRoomData replaces it.
            mds.Clear()
        End If


        ' The attribute filter always starts at "all", and the building filter starts at the
        ' configured default when one matched.
        Me.ComboBox1.Text = "<所有属性>"
        If strRoomViewDefBuildListNo.Length > 0 Then
            Me.ComboBox2.Text = strRoomViewDefBuildListNo
        Else
            Me.ComboBox2.Text = "所有楼栋"
        End If


        Exit Sub

FuncErr:
        Err.Clear()
    End Sub


    '点击房间后,房态图取得焦点,以便鼠标滚轮滚动
    Private Sub OnMoveMouseWheel(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RoomView.Focus()
    End Sub

End Class
