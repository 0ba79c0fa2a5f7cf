Option Strict Off
Option Explicit On
' TRoomView.RoomView: the program's own room-map control, the centre of the room-status board
' (frmRoomStateView, frmSelfRoomView). Its companion library is not in the tree, so it is written
' here from what those forms call. It lays out one RoomSuit tile per room of the data passed to
' RefreshRoomView, coloured by state through main_ParamList.m_RoomColor (loaded by
' SetRoomStateColor), shows the texts SetRoomViewConfig asks for, keeps one room selected and
' reports it through GetSelectRoomNo. A click on a tile raises MyMouseDown (and opens MyPopupMenu
' on the right button), a double-click raises MyDoubleClick.

Imports HotelRoomT6

Namespace Global.TRoomView

    ''' <summary>
    ''' Tiles are created on demand by RefreshRoomView and reused on later refreshes, never removed;
    ''' only the first m_intRoomCount of them are shown, laid out and searched. The legend panel is
    ''' added in the constructor and docked to the bottom.
    ''' </summary>
    Public Class RoomView
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Raised on every mouse button press over a tile, after that tile has been selected; p_X
        ''' and p_Y are relative to the tile, not to this control.
        ''' </summary>
        Public Event MyMouseDown(ByVal sender As RoomSuit, ByVal p_X As Integer, ByVal p_Y As Integer)
        ''' <summary>
        ''' Raised after the double-clicked tile has been selected, so GetSelectRoomNo already
        ''' returns its room inside the handler.
        ''' </summary>
        Public Event MyDoubleClick(ByVal sender As RoomSuit, ByVal e As EventArgs)

        '右键菜单
        Private m_objPopupMenu As ContextMenuStrip

        '<--- SetRoomViewConfig 的设置
        Private m_intMaxRoomCount As Integer
        ''' <summary>
        ''' The defaults in this block apply until SetRoomViewConfig is called; the sizes and
        ''' spacing are in pixels.
        ''' </summary>
        Private m_blnShowRoomType As Boolean = True
        Private m_blnShowRoomName As Boolean = False
        Private m_blnShowRoomState As Boolean = True
        Private m_blnShowCustomName As Boolean = True
        Private m_blnShowCustomType As Boolean = False
        Private m_intSuitWidth As Integer = 80
        Private m_intSuitHeight As Integer = 70
        Private m_intColSpace As Integer = 4
        Private m_intRowSpace As Integer = 4
        Private m_fltLowPayForLine As Double = 0
        Private m_blnShowTogether As Boolean = False
        Private m_blnPayForHaveCredit As Boolean = False
        Private m_blnAutoLocal As Boolean = True
        ''' <summary>
        ''' Each character is read by position in FillSuit and Suit_Paint: 0 together mark, 1 price,
        ''' 2 days until booking, 3 room info, 4 balance, 5 larger font, 7 head count; "1" switches
        ''' a position on.
        ''' </summary>
        Private m_strShowContentFlag As String = "00000000"
        '--->

        Private m_lstSuit As New List(Of RoomSuit)        '客房格子, 按显示顺序
        ''' <summary>
        ''' Number of tiles currently filled and visible; m_lstSuit.Count can be larger because
        ''' surplus tiles are only hidden.
        ''' </summary>
        Private m_intRoomCount As Integer = 0              '当前显示的客房数
        ''' <summary>
        ''' Nothing until the first refresh that has rooms; after that it always points at a visible
        ''' tile, because RefreshRoomView selects the first room when the old one is gone.
        ''' </summary>
        Private m_objSelSuit As RoomSuit                   '选中的客房
        Private m_pnlStateTemp As Panel                    '房态参照图

        ''' <summary>What one tile shows and reports; kept in the tile's Tag.</summary>
        Private Class RoomSuitData
            ''' <summary>
            ''' Holds the values drawn under the tile and answered by GetSelectRoomNo and
            ''' GetRoomIsDirty; FillSuit builds a new one on every refresh, so no line carries over
            ''' from the previous data.
            ''' </summary>
            Public m_strRoomNo As String = ""
            Public m_strStateName As String = ""
            Public m_strListNo As String = ""
            Public m_strOrderNo As String = ""
            Public m_strFloor As String = ""
            Public m_blnIsDirty As Boolean
            Public m_blnLowPayFor As Boolean
            Public m_blnTogether As Boolean
            ''' <summary>
            ''' Extra text lines in the order they are painted, top to bottom, starting below the
            ''' tile's own text.
            ''' </summary>
            Public m_lstLines As New List(Of String)
        End Class

        Public Sub New()
            MyBase.New()
            ' Double buffering keeps the tiles from flickering when many are invalidated at once
            ' during a refresh.
            Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            m_pnlStateTemp = New Panel()
            m_pnlStateTemp.Dock = DockStyle.Bottom
            m_pnlStateTemp.Height = 22
            m_pnlStateTemp.Visible = False
            ' The legend paints itself from main_ParamList.m_RoomColor each time, so a colour
            ' change only needs an Invalidate.
            AddHandler m_pnlStateTemp.Paint, AddressOf StateTemp_Paint
            Me.Controls.Add(m_pnlStateTemp)
        End Sub

        Public Property MyPopupMenu() As ContextMenuStrip
            Get
                Return m_objPopupMenu
            End Get
            Set(ByVal value As ContextMenuStrip)
                m_objPopupMenu = value
            End Set
        End Property

        '设置客房图: 客房总数, 显示房类/房名/房态/宾客名/宾客类型, 格子宽/高/列距/行距, 欠费线,
        '显示关联状态, 余额含预授权, 自动排列, 显示内容标志(8位: 联房标识,房价,预订离店天数,客房信息,账户余额,大字体,空房文字色,人数)
        Public Sub SetRoomViewConfig(ByVal p_intMaxRoomCount As Integer, ByVal p_blnShowRoomType As Boolean, ByVal p_blnShowRoomName As Boolean, _
                                     ByVal p_blnShowRoomState As Boolean, ByVal p_blnShowCustomName As Boolean, ByVal p_blnShowCustomType As Boolean, _
                                     ByVal p_intSuitWidth As Integer, ByVal p_intSuitHeight As Integer, ByVal p_intColSpace As Integer, ByVal p_intRowSpace As Integer, _
                                     ByVal p_fltLowPayForLine As Double, ByVal p_blnShowTogether As Boolean, ByVal p_blnPayForHaveCredit As Boolean, _
                                     ByVal p_blnAutoLocal As Boolean, ByVal p_strShowContentFlag As String)
            m_intMaxRoomCount = p_intMaxRoomCount
            m_blnShowRoomType = p_blnShowRoomType
            m_blnShowRoomName = p_blnShowRoomName
            m_blnShowRoomState = p_blnShowRoomState
            m_blnShowCustomName = p_blnShowCustomName
            m_blnShowCustomType = p_blnShowCustomType
            ' Sizes under 10 and negative spacing are ignored and the previous value stays, so a
            ' bad setting cannot collapse the grid.
            If p_intSuitWidth >= 10 Then m_intSuitWidth = p_intSuitWidth
            If p_intSuitHeight >= 10 Then m_intSuitHeight = p_intSuitHeight
            If p_intColSpace >= 0 Then m_intColSpace = p_intColSpace
            If p_intRowSpace >= 0 Then m_intRowSpace = p_intRowSpace
            m_fltLowPayForLine = p_fltLowPayForLine
            m_blnShowTogether = p_blnShowTogether
            m_blnPayForHaveCredit = p_blnPayForHaveCredit
            m_blnAutoLocal = p_blnAutoLocal
            ' Padding to eight characters lets every Substring(n, 1) call below work on short or
            ' missing flags; "11" becomes "11000000", while longer strings are kept unchanged.
            m_strShowContentFlag = IIf(p_strShowContentFlag Is Nothing, "", p_strShowContentFlag).PadRight(8, "0"c)
            ' Laying out again here lets new tile sizes and spacing or a changed floor-break rule
            ' take effect without waiting for fresh data.
            LayoutSuits()
        End Sub

        '房态颜色: State_Name, State_Color, TextColor 的数据集
        Public Sub SetRoomStateColor(ByVal p_mds As DataSet)
            ' Tiles and legend are then invalidated so both repaint with the colours now held by
            ' main_ParamList.m_RoomColor.
            main_ParamList.m_RoomColor.SetRoomViewStateColor(p_mds)
            For Each l_objSuit As RoomSuit In m_lstSuit
                l_objSuit.Invalidate()
            Next
            m_pnlStateTemp.Invalidate()
        End Sub

        '显示房态参照图
        Public Sub ShowRoomStateViewTemp(ByVal p_blnShow As Boolean)
            m_pnlStateTemp.Visible = p_blnShow
            ' A re-layout follows so the tiles are placed again once the legend has been shown or
            ' hidden.
            LayoutSuits()
        End Sub

        '刷新客房图: A 客房, B 在住/预订单据, C 账务, D 锁房/留言/维修信息, E 预订到店天数
        Public Sub RefreshRoomView(ByVal p_dsRoom As DataSet, ByVal p_dsOrder As DataSet, ByVal p_dsBill As DataSet, ByVal p_dsMsg As DataSet, ByVal p_dsBook As DataSet)
            Dim l_strSelRoomNo As String = ""
            ' The selection is remembered by room number, not by tile, because the same tile may
            ' hold another room after the refill.
            If m_objSelSuit IsNot Nothing Then l_strSelRoomNo = CType(m_objSelSuit.Tag, RoomSuitData).m_strRoomNo
            m_objSelSuit = Nothing

            Dim l_tbRoom As DataTable = FirstTable(p_dsRoom)
            Dim l_tbOrder As DataTable = FirstTable(p_dsOrder)
            Dim l_tbBill As DataTable = FirstTable(p_dsBill)
            Dim l_tbMsg As DataTable = FirstTable(p_dsMsg)
            Dim l_tbBook As DataTable = FirstTable(p_dsBook)
            Dim l_intCount As Integer = 0
            ' A missing data set, or one with no tables, counts as zero rooms, so every tile is
            ' hidden.
            If l_tbRoom IsNot Nothing Then l_intCount = l_tbRoom.Rows.Count

            ' Layout is suspended while tiles are added, filled and shown, then resumed once after
            ' LayoutSuits has placed them.
            Me.SuspendLayout()
            '格子不够则添加, 多余的隐藏
            Do While m_lstSuit.Count < l_intCount
                Dim l_objNew As New RoomSuit()
                ' The ID is the tile's index in m_lstSuit, which stays fixed because tiles are
                ' never removed or reordered.
                l_objNew.m_intSuitID = m_lstSuit.Count
                ' Handlers are attached only when a tile is created, so reusing it on later
                ' refreshes never attaches them twice.
                AddHandler l_objNew.MouseDown, AddressOf Suit_MouseDown
                AddHandler l_objNew.DoubleClick, AddressOf Suit_DoubleClick
                AddHandler l_objNew.Paint, AddressOf Suit_Paint
                AddHandler l_objNew.GotFocus, AddressOf Suit_FocusChanged
                AddHandler l_objNew.LostFocus, AddressOf Suit_FocusChanged
                m_lstSuit.Add(l_objNew)
                Me.Controls.Add(l_objNew)
            Loop

            Dim l_intI As Integer
            For l_intI = 0 To m_lstSuit.Count - 1
                Dim l_objSuit As RoomSuit = m_lstSuit(l_intI)
                If l_intI < l_intCount Then
                    ' Row i of the room table always goes to tile i, so the display order follows
                    ' the order of the room rows.
                    FillSuit(l_objSuit, l_tbRoom.Rows(l_intI), l_tbOrder, l_tbBill, l_tbMsg, l_tbBook)
                    ' Only a tile whose room number equals the remembered one, with the same
                    ' letter case, becomes selected again.
                    If l_strSelRoomNo.Length > 0 And l_objSuit.m_strRoomNo = l_strSelRoomNo Then
                        l_objSuit.m_blnIsSelected = True
                        m_objSelSuit = l_objSuit
                    End If
                    l_objSuit.Visible = True
                Else
                    ' Clearing the Tag makes Suit_Paint skip the hidden tile and makes
                    ' GetSelectRoomNo answer empty if it were ever selected.
                    l_objSuit.ClearAll()
                    l_objSuit.Tag = Nothing
                    l_objSuit.Visible = False
                End If
            Next
            ' Must be set before LayoutSuits, which places only this many tiles and reads each
            ' one's Tag.
            m_intRoomCount = l_intCount
            '没有原选中的房则选第一间
            If m_objSelSuit Is Nothing And l_intCount > 0 Then
                m_objSelSuit = m_lstSuit(0)
                m_objSelSuit.m_blnIsSelected = True
            End If
            LayoutSuits()
            Me.ResumeLayout()
            ' Each visible tile is repainted after layout so its extra lines, colours and marks
            ' match the new data.
            For l_intI = 0 To l_intCount - 1
                m_lstSuit(l_intI).Invalidate()
            Next
        End Sub

        '当前显示的客房数
        Public Function GetCurrentRoomCount() As Integer
            Return m_intRoomCount
        End Function

        '选中客房: 返回房号, 并给出房态名, 单据明细号(ListNo), 单号(Order_No)
        Public Function GetSelectRoomNo(ByRef p_strStateName As String, Optional ByRef p_strListNo As String = "", Optional ByRef p_strOrderNo As String = "") As String
            ' With nothing selected every ByRef output is set to "" and the room number returned
            ' is "", so callers can test the return value alone.
            If m_objSelSuit Is Nothing OrElse m_objSelSuit.Tag Is Nothing Then
                p_strStateName = ""
                p_strListNo = ""
                p_strOrderNo = ""
                Return ""
            End If
            Dim l_objData As RoomSuitData = CType(m_objSelSuit.Tag, RoomSuitData)
            p_strStateName = l_objData.m_strStateName
            p_strListNo = l_objData.m_strListNo
            p_strOrderNo = l_objData.m_strOrderNo
            Return l_objData.m_strRoomNo
        End Function

        '选中客房是否为脏房
        Public Function GetRoomIsDirty() As Boolean
            If m_objSelSuit Is Nothing OrElse m_objSelSuit.Tag Is Nothing Then Return False
            ' Also true for rooms in state 5, which FillSuit counts as dirty even without a dirty
            ' flag.
            Return CType(m_objSelSuit.Tag, RoomSuitData).m_blnIsDirty
        End Function

        '查找并选中房号
        Public Function FindRoomNo(ByVal p_strRoomNo As String) As Boolean
            Dim l_intI As Integer
            ' The number is trimmed and compared ignoring case against the visible tiles only; the
            ' first match in display order wins.
            p_strRoomNo = Trim(p_strRoomNo)
            If p_strRoomNo.Length = 0 Then Return False
            For l_intI = 0 To m_intRoomCount - 1
                If String.Compare(m_lstSuit(l_intI).m_strRoomNo, p_strRoomNo, True) = 0 Then
                    SelectSuit(m_lstSuit(l_intI))
                    ' Scrolling brings a tile that lies outside the visible area into view after
                    ' it has been selected.
                    Me.ScrollControlIntoView(m_lstSuit(l_intI))
                    Return True
                End If
            Next
            Return False
        End Function

        Private Sub SelectSuit(ByVal p_objSuit As RoomSuit)
            ' The old tile is cleared and repainted only when it differs from the new one, so
            ' selecting the same tile again just repaints it.
            If m_objSelSuit IsNot Nothing AndAlso m_objSelSuit IsNot p_objSuit Then
                m_objSelSuit.m_blnIsSelected = False
                m_objSelSuit.Invalidate()
            End If
            m_objSelSuit = p_objSuit
            p_objSuit.m_blnIsSelected = True
            p_objSuit.Invalidate()
        End Sub

        Private Function FirstTable(ByVal p_mds As DataSet) As DataTable
            If p_mds Is Nothing Then Return Nothing
            If p_mds.Tables.Count < 1 Then Return Nothing
            ' Only the first table of each data set is ever read.
            Return p_mds.Tables(0)
        End Function

        '读列值, 没有该列或为 NULL 则为 ""
        Private Function GetText(ByVal p_objRow As DataRow, ByVal p_strColumn As String) As String
            If p_objRow Is Nothing Then Return ""
            ' A missing column, a DBNull value or a Nothing row all give "", so FillSuit can read
            ' any column without checking the schema first.
            If Not p_objRow.Table.Columns.Contains(p_strColumn) Then Return ""
            If IsDBNull(p_objRow(p_strColumn)) Then Return ""
            Return Trim(p_objRow(p_strColumn).ToString())
        End Function

        Private Function GetNumber(ByVal p_objRow As DataRow, ByVal p_strColumn As String) As Double
            Dim l_dblValue As Double = 0
            ' Text that does not parse gives 0, so a missing Room_State reads as state 0 and a
            ' missing RowIndex as 0.
            Double.TryParse(GetText(p_objRow, p_strColumn), l_dblValue)
            Return l_dblValue
        End Function

        Private Function GetStateName(ByVal p_intState As Integer) As String
            ' Codes 0 to 7 each have a state name; any other code gives "", which then leaves the
            ' tile with an empty state name.
            Select Case p_intState
                Case 0 : Return "空房"
                Case 1 : Return "预订房"
                Case 2 : Return "在住房"
                Case 3 : Return "钟点房"
                Case 4 : Return "自用房"
                Case 5 : Return "退客房"
                Case 6 : Return "维修房"
                Case 7 : Return "锁房"
            End Select
            Return ""
        End Function

        '把一间客房的数据放进格子
        Private Sub FillSuit(ByVal p_objSuit As RoomSuit, ByVal p_objRoom As DataRow, ByVal p_tbOrder As DataTable, _
                             ByVal p_tbBill As DataTable, ByVal p_tbMsg As DataTable, ByVal p_tbBook As DataTable)
            Dim l_objData As New RoomSuitData()
            Dim l_objRow As DataRow
            Dim l_objOrder As DataRow = Nothing
            Dim l_blnHaveBook As Boolean = False
            ' The state code picks the order rows, the state name and whether a balance is worked
            ' out below.
            Dim l_intState As Integer = CInt(GetNumber(p_objRoom, "Room_State"))

            p_objSuit.ClearAll(True)
            l_objData.m_strRoomNo = GetText(p_objRoom, "Room_No")
            l_objData.m_strStateName = GetStateName(l_intState)
            l_objData.m_strFloor = GetText(p_objRoom, "Room_Floor")
            ' A state 5 room counts as dirty whatever its flag says; flag values "1" and "True"
            ' are both accepted.
            l_objData.m_blnIsDirty = (GetText(p_objRoom, "Dirty_Flag") = "1" Or GetText(p_objRoom, "Dirty_Flag") = "True" Or l_intState = 5)

            p_objSuit.m_strRoomNo = l_objData.m_strRoomNo
            p_objSuit.m_strRoomName = GetText(p_objRoom, "Room_Name")
            p_objSuit.m_strRoomType = GetText(p_objRoom, "Room_Type")
            p_objSuit.m_strRoomState = l_objData.m_strStateName
            p_objSuit.m_intRowIndex = CInt(GetNumber(p_objRoom, "RowIndex"))
            p_objSuit.m_intFloor = CInt(GetNumber(p_objRoom, "Room_Floor"))
            p_objSuit.m_strRoomText = GetText(p_objRoom, "RoomText")
            p_objSuit.m_strRemarks = GetText(p_objRoom, "Remarks")
            ' The tile's own dirty flag leaves out state 5, while GetRoomIsDirty still reports
            ' such a room as dirty.
            p_objSuit.m_blnIsDirtyFlag = (l_objData.m_blnIsDirty And l_intState <> 5)
            p_objSuit.m_blnIsWeiXiuFlag = (GetText(p_objRoom, "Fault_Flag") = "1" Or GetText(p_objRoom, "Fault_Flag") = "True")
            p_objSuit.m_blnIsLockRoom = (GetText(p_objRoom, "Keep_Flag") = "1" Or GetText(p_objRoom, "Keep_Flag") = "True")

            '房类/房名 (第三行)
            Dim l_strCode As String = ""
            If m_blnShowRoomType Then l_strCode = p_objSuit.m_strRoomType
            ' With both shown, type and name are joined by a space and trimmed, so a blank type
            ' does not leave a leading space.
            If m_blnShowRoomName And p_objSuit.m_strRoomName.Length > 0 Then l_strCode = Trim(l_strCode & " " & p_objSuit.m_strRoomName)
            p_objSuit.m_strRoomCode = l_strCode

            '单据: 在住/钟点房取入住明细, 预订房取预订明细, 主房优先
            If p_tbOrder IsNot Nothing Then
                Dim l_strBillState As String = ""
                ' States 2 and 3 take order rows whose Room_BillState is "2" and state 1 takes
                ' rows with "1"; any other state takes no order row.
                If l_intState = 2 Or l_intState = 3 Then l_strBillState = "2"
                If l_intState = 1 Then l_strBillState = "1"
                For Each l_objRow In p_tbOrder.Rows
                    If String.Compare(GetText(l_objRow, "Room_No"), l_objData.m_strRoomNo, True) = 0 Then
                        ' The booking flag is set by any row of this room with bill state "1",
                        ' whatever the room's own state is.
                        If GetText(l_objRow, "Room_BillState") = "1" Then l_blnHaveBook = True
                        If l_strBillState.Length > 0 And GetText(l_objRow, "Room_BillState") = l_strBillState Then
                            ' The first matching row is kept unless a later one is marked as main
                            ' room while the kept one is not; with rows A (not main), B (main) and
                            ' C (main), B is chosen.
                            If l_objOrder Is Nothing OrElse (GetText(l_objOrder, "IsMainRoom") <> "1" And GetText(l_objRow, "IsMainRoom") = "1") Then
                                l_objOrder = l_objRow
                            End If
                        End If
                    End If
                Next
            End If
            p_objSuit.m_blnIsBookFlag = l_blnHaveBook
            If l_objOrder IsNot Nothing Then
                l_objData.m_strListNo = GetText(l_objOrder, "ListNo")
                l_objData.m_strOrderNo = GetText(l_objOrder, "Order_No")
                '同一单多间房: 联房
                For Each l_objRow In p_tbOrder.Rows
                    ' Another row with the same Order_No but a different room marks this room as
                    ' part of a group of rooms on one order.
                    If GetText(l_objRow, "Order_No") = l_objData.m_strOrderNo And String.Compare(GetText(l_objRow, "Room_No"), l_objData.m_strRoomNo, True) <> 0 Then
                        l_objData.m_blnTogether = True
                        Exit For
                    End If
                Next
            ElseIf l_intState >= 1 And l_intState <= 3 Then
                '有房态而无单据
                l_objData.m_strListNo = "0"
                ' A room in states 1 to 3 without a matching order row still reports ListNo "0",
                ' unlike other rooms, which report "".
                l_objData.m_strOrderNo = ""
            End If

            '<--- 格子上的其余文字
            If l_objOrder IsNot Nothing Then
                If m_blnShowCustomName Then
                    Dim l_strName As String = GetText(l_objOrder, "Man_Name")
                    ' The guest name falls back to Custom_Name when Man_Name is empty; with both
                    ' empty no line is added.
                    If l_strName.Length = 0 Then l_strName = GetText(l_objOrder, "Custom_Name")
                    If l_strName.Length > 0 Then l_objData.m_lstLines.Add(l_strName)
                End If
                If m_blnShowCustomType And GetText(l_objOrder, "Custom_Type").Length > 0 Then l_objData.m_lstLines.Add(GetText(l_objOrder, "Custom_Type"))
            End If
            '房价
            If m_strShowContentFlag.Substring(1, 1) = "1" Then
                ' The order's RoomPrice wins over the room's Room_PriceS; "0.##" drops trailing
                ' zeros, so 300 shows as 300 and 268.50 as 268.5.
                If l_objOrder IsNot Nothing AndAlso GetText(l_objOrder, "RoomPrice").Length > 0 Then
                    l_objData.m_lstLines.Add("￥" & GetNumber(l_objOrder, "RoomPrice").ToString("0.##"))
                ElseIf GetText(p_objRoom, "Room_PriceS").Length > 0 Then
                    l_objData.m_lstLines.Add("￥" & GetNumber(p_objRoom, "Room_PriceS").ToString("0.##"))
                End If
            End If
            '预订到店天数
            If m_strShowContentFlag.Substring(2, 1) = "1" And p_tbBook IsNot Nothing Then
                For Each l_objRow In p_tbBook.Rows
                    If String.Compare(GetText(l_objRow, "Room_No"), l_objData.m_strRoomNo, True) = 0 Then
                        ' Only the first booking row for this room is shown, with BLDays as given
                        ' in the data.
                        l_objData.m_lstLines.Add(GetText(l_objRow, "BLDays") & "天后预订")
                        Exit For
                    End If
                Next
            End If
            '客房信息: 锁房说明/留言/维修说明, 客房备注
            If m_strShowContentFlag.Substring(3, 1) = "1" Then
                If p_tbMsg IsNot Nothing Then
                    For Each l_objRow In p_tbMsg.Rows
                        ' Every message row for this room with a non-empty Remarks adds its own
                        ' line, then the room's RoomText follows.
                        If String.Compare(GetText(l_objRow, "Room_No"), l_objData.m_strRoomNo, True) = 0 And GetText(l_objRow, "Remarks").Length > 0 Then
                            l_objData.m_lstLines.Add(GetText(l_objRow, "Remarks"))
                        End If
                    Next
                End If
                If p_objSuit.m_strRoomText.Length > 0 Then l_objData.m_lstLines.Add(p_objSuit.m_strRoomText)
            End If
            '账户余额 (付款 - 消费, 可含预授权), 低于欠费线则标出
            If l_objOrder IsNot Nothing And p_tbBill IsNot Nothing And (l_intState = 2 Or l_intState = 3) Then
                Dim l_blnHaveBill As Boolean = False
                Dim l_dblLeave As Double = 0
                For Each l_objRow In p_tbBill.Rows
                    If GetText(l_objRow, "BListNo") = l_objData.m_strListNo Then
                        l_blnHaveBill = True
                        ' Rows are matched by BListNo against the chosen ListNo; with SumPayFor
                        ' 500 and SumValue 620 the balance is -120, or 80 when a SumCreditVal of
                        ' 200 is counted as well.
                        l_dblLeave = l_dblLeave + GetNumber(l_objRow, "SumPayFor") - GetNumber(l_objRow, "SumValue")
                        If m_blnPayForHaveCredit Then l_dblLeave = l_dblLeave + GetNumber(l_objRow, "SumCreditVal")
                    End If
                Next
                If l_blnHaveBill Then
                    ' The low-balance state is set even when position 4 hides the balance line,
                    ' because the top-right mark uses it as well; with a line of 0, -120 is low
                    ' and 80 is not.
                    l_objData.m_blnLowPayFor = (l_dblLeave < m_fltLowPayForLine)
                    If m_strShowContentFlag.Substring(4, 1) = "1" Then l_objData.m_lstLines.Add("余额:" & l_dblLeave.ToString("0.##"))
                End If
            End If
            '人数
            If m_strShowContentFlag.Substring(7, 1) = "1" And l_objOrder IsNot Nothing Then
                ' The head count is shown as given, with the person suffix, and only when the
                ' order row has one.
                If GetText(l_objOrder, "Man_Count").Length > 0 Then l_objData.m_lstLines.Add(GetText(l_objOrder, "Man_Count") & "人")
            End If
            '--->

            p_objSuit.Tag = l_objData
        End Sub

        '排列格子: 自动排列时依次排满每行, 否则每层楼另起一行
        Private Sub LayoutSuits()
            Dim l_intI As Integer
            Dim l_intLeft As Integer = m_intColSpace
            Dim l_intTop As Integer = m_intRowSpace
            Dim l_intWidth As Integer = Me.ClientSize.Width
            Dim l_strFloor As String = Nothing
            Dim l_objSuit As RoomSuit
            Dim l_objPos As Point = Me.AutoScrollPosition

            ' A very narrow or zero client width is widened to fit one tile with its margins, so
            ' each tile gets a row of its own.
            If l_intWidth < m_intSuitWidth + 2 * m_intColSpace Then l_intWidth = m_intSuitWidth + 2 * m_intColSpace
            Me.SuspendLayout()
            For l_intI = 0 To m_intRoomCount - 1
                l_objSuit = m_lstSuit(l_intI)
                ' Every tile up to m_intRoomCount must already carry a RoomSuitData Tag, which
                ' RefreshRoomView sets through FillSuit.
                Dim l_strThisFloor As String = CType(l_objSuit.Tag, RoomSuitData).m_strFloor
                If l_intI > 0 Then
                    ' Without auto arrangement a change of floor text starts a new row; a tile
                    ' that would overrun the width always does. With a width of 350, tiles 80 wide
                    ' and spacing 4 sit at 4, 88, 172 and 256, and the fifth wraps because 340 +
                    ' 84 > 350.
                    If (Not m_blnAutoLocal And l_strThisFloor <> l_strFloor) Or l_intLeft + m_intSuitWidth + m_intColSpace > l_intWidth Then
                        l_intLeft = m_intColSpace
                        l_intTop = l_intTop + m_intSuitHeight + m_intRowSpace
                    End If
                End If
                l_strFloor = l_strThisFloor
                ' AutoScrollPosition is negative while scrolled, so adding it turns the logical
                ' grid position into a client position and keeps the tiles in step with the scroll
                ' bars.
                l_objSuit.SetBounds(l_intLeft + l_objPos.X, l_intTop + l_objPos.Y, m_intSuitWidth, m_intSuitHeight)
                l_intLeft = l_intLeft + m_intSuitWidth + m_intColSpace
            Next
            Me.ResumeLayout()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            ' A change of width moves tiles to other rows, so each resize lays the grid out again.
            LayoutSuits()
        End Sub

        Private Sub Suit_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim l_objSuit As RoomSuit = CType(sender, RoomSuit)
            SelectSuit(l_objSuit)
            ' Focus is given before the event is raised, so handlers see the clicked tile selected
            ' and focused.
            l_objSuit.Focus()
            RaiseEvent MyMouseDown(l_objSuit, e.X, e.Y)
            If e.Button = MouseButtons.Right And m_objPopupMenu IsNot Nothing Then
                ' The menu opens only on the right button and only if one was assigned, at the
                ' click point within the tile.
                m_objPopupMenu.Show(l_objSuit, e.Location)
            End If
        End Sub

        Private Sub Suit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim l_objSuit As RoomSuit = CType(sender, RoomSuit)
            SelectSuit(l_objSuit)
            RaiseEvent MyDoubleClick(l_objSuit, e)
        End Sub

        Private Sub Suit_FocusChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The tile is repainted on both focus gain and loss so the change shows at once.
            CType(sender, Control).Invalidate()
        End Sub

        '格子自己画完房号/房态/房类后, 在下面加画其余文字
        Private Sub Suit_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim l_objSuit As RoomSuit = CType(sender, RoomSuit)
            ' Hidden or never-filled tiles have no Tag and get no extra text.
            If l_objSuit.Tag Is Nothing Then Exit Sub
            Dim l_objData As RoomSuitData = CType(l_objSuit.Tag, RoomSuitData)
            ' Extra lines start at y 52 under the tile's own text and step down by the font height
            ' plus 1 pixel each.
            Dim l_sngTop As Single = 52
            Dim l_sngFontSize As Single = 9
            ' Position 5 of the content flag raises the font from 9 to 10.5 points for these lines
            ' and for the marks.
            If m_strShowContentFlag.Substring(5, 1) = "1" Then l_sngFontSize = 10.5
            Using l_objGraphic As Graphics = l_objSuit.CreateGraphics(), _
                  l_objFont As New Font("宋体", l_sngFontSize), _
                  l_objBrush As New SolidBrush(main_ParamList.m_RoomColor.GetStateTextColor(l_objSuit.m_strRoomState))
                For Each l_strLine As String In l_objData.m_lstLines
                    ' Only the balance line turns red, and only when the balance is below the
                    ' low-balance line.
                    If l_strLine.StartsWith("余额:") And l_objData.m_blnLowPayFor Then
                        Using l_objRed As New SolidBrush(Color.Red)
                            l_objGraphic.DrawString(l_strLine, l_objFont, l_objRed, 4, l_sngTop)
                        End Using
                    Else
                        l_objGraphic.DrawString(l_strLine, l_objFont, l_objBrush, 4, l_sngTop)
                    End If
                    l_sngTop = l_sngTop + l_objFont.GetHeight(l_objGraphic) + 1
                Next
                '右上角: 联房, 欠费
                Dim l_strMark As String = ""
                ' The first mark needs both position 0 of the flag and a shared order; the second
                ' mark is added for a low balance, so both can show side by side.
                If m_strShowContentFlag.Substring(0, 1) = "1" And l_objData.m_blnTogether Then l_strMark = "联"
                If l_objData.m_blnLowPayFor Then l_strMark = l_strMark & "欠"
                If l_strMark.Length > 0 Then
                    Using l_objRed As New SolidBrush(Color.Red)
                        Dim l_sngWidth As Single = l_objGraphic.MeasureString(l_strMark, l_objFont).Width
                        ' The marks are right-aligned 3 pixels from the tile's right edge,
                        ' measured in the same font.
                        l_objGraphic.DrawString(l_strMark, l_objFont, l_objRed, l_objSuit.Width - l_sngWidth - 3, 4)
                    End Using
                End If
            End Using
        End Sub

        '房态参照图: 每种房态一个色块
        Private Sub StateTemp_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            ' The legend lists a fixed set of state names, whatever the current data holds, each
            ' with a swatch from GetStateColor.
            Dim l_strStates() As String = {"空房", "预订房", "在住房", "钟点房", "退客房", "维修房", "自用房", "锁房"}
            Dim l_sngLeft As Single = 4
            Using l_objFont As New Font("宋体", 9)
                For Each l_strState As String In l_strStates
                    Using l_objBrush As New SolidBrush(main_ParamList.m_RoomColor.GetStateColor(l_strState))
                        e.Graphics.FillRectangle(l_objBrush, l_sngLeft, 4, 14, 14)
                    End Using
                    e.Graphics.DrawRectangle(Pens.DimGray, l_sngLeft, 4, 14, 14)
                    e.Graphics.DrawString(l_strState, l_objFont, Brushes.Black, l_sngLeft + 17, 5)
                    ' Each entry moves right by 20 pixels plus the width of its text; with a text
                    ' 30 wide, the next swatch starts at 4 + 20 + 30 = 54.
                    l_sngLeft = l_sngLeft + 20 + e.Graphics.MeasureString(l_strState, l_objFont).Width
                Next
            End Using
        End Sub

    End Class

End Namespace
