' Moves a checked-in guest's booking line to another room. On load the form reads the booking line
' named by m_strBListNo into the current-room labels and state fields. The operator then picks or
' types a target room, and GetRoomInform loads its type, bed count and prices into the new-room
' labels. TextBox1.Tag acts as a dirty marker: "1" means the typed number changed since its
' details were last loaded, and m_blnIsFristRef stops that marking while the code sets the text
' itself. Button1_Click checks the order, the booking line and the target room, settles the price,
' saves through TR_ChangeRoomSave, and can then print the handover slip and open the lock reader.
Option Strict Off
Option Explicit On

Imports DevComponents.Editors
Imports DevComponents.DotNetBar

Public Class frmRoomChange

    ''' <summary>
    ''' Set True only after a change is saved, and Load resets it to False, so the caller can read
    ''' it after the dialog closes to decide whether to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Set by the caller before showing the form. It is passed to LockClearRoomKey and the lock
    ''' reader, while the order number shown in LabelT1 comes from the booking line query.
    ''' </summary>
    Public m_strOrderNo As String
    ''' <summary>
    ''' ListNo of the booking line being moved. It is joined into SQL without quotes, so Load
    ''' replaces a blank value with "0".
    ''' </summary>
    Public m_strBListNo As String
    Private m_datServerTime As Date
    ''' <summary>
    ''' Holds the state texts produced by the mappings in GetRoomBillInform. Button1_Click compares
    ''' against those exact texts, so the two places must change together.
    ''' </summary>
    Private m_strOrderState As String
    Private m_strBillState As String

    ''' <summary>
    ''' True when the booking line's Sited_TimeFlag is above zero. It selects the hourly price for
    ''' the new room and is passed on to the price editor.
    ''' </summary>
    Private m_blnIsTimeFlag As Boolean
    ''' <summary>
    ''' When set, the current actual price carries over unchanged to the new room, whatever its
    ''' type.
    ''' </summary>
    Private m_blnIsFreeFlag As Boolean '是否免费入住
    ''' <summary>
    ''' Rate name of the booking line, passed to TR_GetRateDayRoomPrice when the new room's rate
    ''' price is loaded.
    ''' </summary>
    Private m_strRateName As String
    ''' <summary>
    ''' List, rate-day and hourly prices of the selected new room. GetRoomInform fills them and
    ''' Button1_Click hands them to frmRoomChangeEdit.
    ''' </summary>
    Private m_fltSelRoomPrice As Double
    Private m_fltSelRoomPriceS As Double
    Private m_fltSelRoomPriceT As Double
    ''' <summary>
    ''' Starts True so that TextBox1 being cleared during load does not mark the box dirty. Load
    ''' sets it False afterwards, and Button3_Click raises it briefly while writing a picked number.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True


    ''' <summary>
    ''' Checks and saves a room change. Button1 is disabled at the start so a double click or a
    ''' repeated F1 cannot start a second save, and every early exit enables it again. The error
    ''' handler also enables it again but shows no message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHandle
        Dim fltChangeRoomPrice As Double
        If Me.Button1.Enabled = False Then Exit Sub
        Me.Button1.Enabled = False

        Dim strNewRoomNo As String
        strNewRoomNo = Trim(Me.TextBox1.Text)

        Dim strReason As String
        strReason = Trim(Me.ComboBox1.Text)

        If strNewRoomNo.Length = 0 Then
            MsgBox("请选择或输入要换入的房号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' A Tag of "1" means the typed number was edited and the new-room labels were cleared. The
        ' details and the LabelB6 price are therefore reloaded before they are compared and used.
        If Trim(CStr(Me.TextBox1.Tag)) = "1" Then Call GetRoomInform(strNewRoomNo)

        If strNewRoomNo = Trim(Me.LabelA3.Text) Then
            MsgBox("换房前后房号不能一样,请选择或输入要换入的房号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' These texts come from the Order_State mapping for codes 2 and 3. Orders with codes 0 or
        ' 1 pass on to the booking line check.
        If Trim(m_strOrderState) = "取消" Or Trim(m_strOrderState) = "完成" Then
            MsgBox("该单据已经 " & m_strOrderState & " 不能继续换房！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' Only a booking line whose Room_BillState mapped to the checked-in text (code 2) can
        ' move. A line that was not found leaves the text empty, so it is refused here too.
        If Trim(m_strBillState) <> "入住" Then
            MsgBox("该房间当前状态 " & m_strBillState & " 不能继续换房！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        Dim blnIsOk As Boolean
        blnIsOk = True

        '判断要换入的房间是否在该单中有对应的有效记录
        sqlstr = "SELECT COUNT(ListNo)AS RoomCount FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(Me.LabelT1.Text), "'", "''") & "' AND Room_No='" & Replace(strNewRoomNo, "'", "''") & "' AND Room_BillState=2"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) Then
                        If mds.Tables(0).Rows(0).Item("RoomCount") > 0 Then
                            blnIsOk = False
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If

        If blnIsOk = False Then
            MsgBox("要换入的房间在该单据中已经存在,不能重复入住,换房失败！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' strRoomBType actually receives the room number from the query. Together with
        ' intRoomState starting at 99, it detects both "no row in this chain" and a stored number
        ' that does not match the trimmed input.
        Dim strRoomBType As String
        strRoomBType = ""
        Dim intRoomState As Integer
        intRoomState = 99

        sqlstr = "SELECT a.Room_State,a.Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(strNewRoomNo, "'", "''") & "' AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_State")) Then
                        intRoomState = CInt(mds.Tables(0).Rows(0).Item("Room_State"))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        strRoomBType = Trim(CType(mds.Tables(0).Rows(0).Item("Room_No"), String))
                    End If
                End If
            End If
            mds.Clear()
        End If


        ' For example, typing "801" when no room 801 exists in the current chain leaves
        ' intRoomState at 99, and the change is refused.
        If intRoomState = 99 Or strRoomBType <> strNewRoomNo Then
            MsgBox("请正确输入或选择要换入的房号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        blnIsOk = True

        ' Each room state from 1 to 7 is allowed only when its matching main_ParamList switch is
        ' on. Any other state, such as 0, passes without a check.
        Select Case intRoomState
            Case 1
                If main_ParamList.m_blnSelRoomBookFlag = False Then
                    MsgBox("该房间是 预订房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 2
                If main_ParamList.m_blnSelRoomSitedFlag = False Then
                    MsgBox("该房间是 在住房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 3
                If main_ParamList.m_blnSelRoomTimeFlag = False Then
                    MsgBox("该房间是 钟点房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 4
                If main_ParamList.m_blnSelRoomSelfFlag = False Then
                    MsgBox("该房间是 自用房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 5
                If main_ParamList.m_blnSelRoomDirtyFlag = False Then
                    MsgBox("该房间是 退客房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 6
                If main_ParamList.m_blnSelRoomRepareFlag = False Then
                    MsgBox("该房间是 维修房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
            Case 7
                If main_ParamList.m_blnSelRoomLockFlag = False Then
                    MsgBox("该房间是 锁房 不能换房到此房间！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "换房——提示")
                    blnIsOk = False
                End If
        End Select

        If blnIsOk = False Then
            Me.Button1.Enabled = True
            Exit Sub
        End If


        ' A zero result from DisplayRoomUseInform stops the change before anything is locked or
        ' saved.
        If DisplayRoomUseInform(strNewRoomNo, "") = 0 Then
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' Called with the old room number from LabelA3, before any price is settled or saved. A
        ' False result aborts the change, and nothing is saved by this form.
        If LockClearRoomKey(m_strOrderNo, Trim(LabelA3.Text), m_strBListNo) = False Then
            Me.Button1.Enabled = True
            Exit Sub
        End If

        ' Price rule: a move within the same room type, or a free stay, keeps the current actual
        ' price from LabelA6. Otherwise the LabelB6 price from GetRoomInform is the default, and
        ' the editor dialog may replace it. For example, a move to another type on an overnight
        ' stay with a rate-day price of 288 offers 288, and if the operator confirms 258 in the
        ' editor, 258 is saved.
        If (Trim(Me.LabelA2.Text) = Trim(Me.LabelB2.Text)) Or (m_blnIsFreeFlag) Then
            fltChangeRoomPrice = main_ParamList.StringToDouble(Me.LabelA6.Text)
        Else
            fltChangeRoomPrice = main_ParamList.StringToDouble(Me.LabelB6.Text)

            Dim frmRoom As New frmRoomChangeEdit
            frmRoom.m_blnIsTimeRoom = m_blnIsTimeFlag
            frmRoom.m_fltRoomPrice = m_fltSelRoomPrice
            frmRoom.m_fltRoomPriceS = m_fltSelRoomPriceS
            frmRoom.m_fltRoomPriceT = m_fltSelRoomPriceT
            frmRoom.m_strRoomNo = strNewRoomNo
            frmRoom.m_strRoomType = Trim(Me.LabelB2.Text)
            frmRoom.ShowDialog()
            ' If the editor closes without setting its update flag, the LabelB6 default is kept
            ' and the change still goes ahead.
            If frmRoom.m_blnUpdateFlag = True Then
                fltChangeRoomPrice = frmRoom.m_fltSelRoomPrice
            End If
            frmRoom.Dispose()
            frmRoom = Nothing
        End If


        ' BListNo and the price are passed without quotes as numbers, while the room number and
        ' reason have their single quotes doubled. The parameter order is chain, line, user, new
        ' room, price, reason.
        sqlstr = "EXECUTE TR_ChangeRoomSave '" & Trim(main_ParamList.m_strCurrentChainNo) & "'," & Trim(m_strBListNo) & ",'" & Trim(main_ParamList.m_strUserName) & "'"
        sqlstr = sqlstr & ",'" & Replace(Trim(strNewRoomNo), "'", "''") & "'," & Trim(fltChangeRoomPrice.ToString) & ",'" & Replace(Trim(strReason), "'", "''") & "'"

        Dim strListNo As String = ""

        ' The steps below run only after the save succeeded, so a failure in them does not undo
        ' the change. A failed save just enables the button again.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("宾客换房:单号" & Trim(Me.LabelT1.Text) & "," & Trim(Me.LabelA3.Text) & "->" & Trim(strNewRoomNo))

            strListNo = "0"
            ' Finds the newest change record for this line, target room and operator, taken as the
            ' one just written. Its ListNo drives the slip printout.
            sqlstr = "SELECT MAX(ListNo)AS SelListNo FROM TR_RoomChange_List WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo=" & Trim(m_strBListNo) & " AND NewRoomNo='" & Replace(strNewRoomNo, "'", "''") & "'"
            sqlstr = sqlstr & " AND TradeMan='" & Trim(main_ParamList.m_strUserName) & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelListNo")) Then
                            strListNo = Trim(mds.Tables(0).Rows(0).Item("SelListNo").ToString)
                        End If
                    End If
                End If
                mds.Clear()
            End If

            ' "0" means no record was found, and printing is skipped in that case.
            If Trim(strListNo) = "" Then
                strListNo = "0"
            End If

            If strListNo <> "0" AndAlso main_ParamList.m_blnChangeRoomAutoShowFlag = True Then
                Call PrintChangeRoomList(strListNo) '自动打印客房交接单
            End If

            ' When lock integration is switched on, the lock reader is opened for the new room and
            ' the same order and booking line.
            If main_ParamList.m_blnLockHaveUsed = True Then
                Dim frmLock As New frmLockReader
                frmLock.m_strOrderNo = Trim(m_strOrderNo) '预订单号
                frmLock.m_strRoomNo = Trim(strNewRoomNo) '房号
                frmLock.m_strBListNo = Trim(m_strBListNo) '预订单行集团流水号
                frmLock.ShowDialog(Me)
                frmLock.Dispose()
                frmLock = Nothing
            End If

            ' Set before Close so the caller sees that a change was saved.
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Me.Button1.Enabled = True
        End If
        Exit Sub
ErrHandle:
        Me.Button1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the handover report for one change record as a modal dialog. Errors are swallowed
    ''' because the change is already saved by the time this runs.
    ''' </summary>
    Private Sub PrintChangeRoomList(ByVal p_strListNo As String)
        On Error GoTo ErrHandle
        Dim frmView As New frmRPTChangeRoom
        frmView.m_strListNo = Trim(p_strListNo)
        frmView.ShowDialog()
        frmView.Dispose()
        frmView = Nothing
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without saving, and m_blnUpdateFlag stays False as set by Load. The Escape key also
    ''' routes here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the room picker limited to one room with no default type. If the picker is cancelled,
    ''' the number becomes empty and the box is cleared.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrHandle
        Dim strRoomNo As String
        strRoomNo = ""

        Dim frmView As New frmSelRoomView
        frmView.m_blnOnlyOneRoom = True
        frmView.m_strDefRoomType = ""
        frmView.ShowDialog()
        If frmView.m_blnUpdateFlag = True Then
            strRoomNo = frmView.m_strSelectRoomNos
        End If
        frmView.Dispose()
        frmView = Nothing

        ' Commas are removed, so a returned value such as "8012," becomes "8012".
        strRoomNo = Replace(strRoomNo, ",", "")
        strRoomNo = Trim(strRoomNo)
        ' Raised so that setting the text neither clears the new-room labels nor marks the box
        ' dirty, because GetRoomInform reloads everything right after.
        m_blnIsFristRef = True
        Me.TextBox1.Text = strRoomNo

        Call GetRoomInform(strRoomNo)
        m_blnIsFristRef = False
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub




    ''' <summary>
    ''' Loads a room's details within the current chain into LabelB2, LabelB4 and LabelB5 and into
    ''' the three price fields. It then derives LabelB6 with the same rule Button1_Click uses when
    ''' saving.
    ''' </summary>
    Private Sub GetRoomInform(ByVal p_strRoomNo As String)
        On Error GoTo ErrHandle
        Dim intRoomState As Integer
        intRoomState = 0

        ' Room_PriceS comes from the database function TR_GetRateDayRoomPrice, using the booking's
        ' rate name, the room type and the server's current date. It can therefore differ from the
        ' list price Room_Price.
        sqlstr = "SELECT b.Room_Type,b.Bed_Count,b.Room_Price,dbo.TR_GetRateDayRoomPrice('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Replace(m_strRateName, "'", "''") & "',b.Room_Type,GetDate()) AS Room_PriceS,b.Room_PriceT,a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='"
        sqlstr = sqlstr & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No='" & Replace(p_strRoomNo, "'", "''") & "'"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' When no row matches, the labels and price fields keep their earlier values, but
                ' the LabelB6 rule below still runs.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_State")) Then
                        intRoomState = CInt(mds.Tables(0).Rows(0).Item("Room_State"))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                        Me.LabelB2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Room_Type"), String))
                    Else
                        Me.LabelB2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Bed_Count")) Then
                        Me.LabelB4.Text = Trim(mds.Tables(0).Rows(0).Item("Bed_Count").ToString)
                    Else
                        Me.LabelB4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_State")) Then
                        intRoomState = CInt(mds.Tables(0).Rows(0).Item("Room_State"))
                    Else
                        intRoomState = 0
                    End If


                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) Then
                        m_fltSelRoomPrice = CDbl(mds.Tables(0).Rows(0).Item("Room_Price"))
                    Else
                        m_fltSelRoomPrice = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceS")) Then
                        m_fltSelRoomPriceS = CDbl(mds.Tables(0).Rows(0).Item("Room_PriceS"))
                    Else
                        m_fltSelRoomPriceS = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_PriceT")) Then
                        m_fltSelRoomPriceT = CDbl(mds.Tables(0).Rows(0).Item("Room_PriceT"))
                    Else
                        m_fltSelRoomPriceT = 0
                    End If


                    ' LabelB5 shows the list price, even when LabelB6 shows a rate-day or hourly
                    ' price.
                    Me.LabelB5.Text = Trim(m_fltSelRoomPrice.ToString)

                End If
            End If
            mds.Clear()
        End If

        ' Example: an hourly stay moving to a different type shows Room_PriceT in LabelB6, and the
        ' same move on an overnight stay shows Room_PriceS. A move within the same type copies
        ' LabelA6.
        If (Trim(Me.LabelA2.Text) = Trim(Me.LabelB2.Text)) Or (m_blnIsFreeFlag) Then
            Me.LabelB6.Text = Me.LabelA6.Text
        Else
            If m_blnIsTimeFlag = True Then
                Me.LabelB6.Text = Trim(m_fltSelRoomPriceT.ToString)
            Else
                Me.LabelB6.Text = Trim(m_fltSelRoomPriceS.ToString)
            End If
        End If

        ' Clearing the Tag marks the details as current, so Button1_Click and LostFocus do not
        ' reload them. The Tag is cleared even when no row matched.
        Me.TextBox1.Tag = ""
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts mirror the buttons: F1 saves, Escape closes and F4 opens the picker. The
    ''' Enabled checks keep F1 from entering a save that is already running.
    ''' </summary>
    Private Sub frmRoomChange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 Then
            If Me.Button3.Enabled = True Then Call Button3_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The blank BListNo guard must run before GetRoomBillInform builds its
    ''' SQL, and m_blnIsFristRef is lowered only after that method has cleared TextBox1.
    ''' </summary>
    Private Sub frmRoomChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If

        Call InitBasicItem() '初始化基础项目
        Call GetRoomBillInform()

        Me.TextBox1.Tag = ""
        m_blnIsFristRef = False
        m_blnUpdateFlag = False

        ' Timer1 fires once after the form appears, to put focus in the room number box.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the reason list with an empty first entry, so a change can be saved without a reason.
    ''' After it come the reasons for the current chain plus those with an empty Chain_No, sorted by
    ''' name.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrHandle

        Me.ComboBox1.Items.Add("")

        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='换房原因' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then

                Dim intRCount As Integer
                intRCount = mds.Tables(0).Rows.Count
                If intRCount > 0 Then
                    Dim m As Integer
                    For m = 0 To intRCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Item_Name")) Then
                            Me.ComboBox1.Items.Add(Trim(CType(mds.Tables(0).Rows(m).Item("Item_Name"), String)))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox1.Text = ""

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Resets every label and state field first, so a missing booking line leaves blanks and empty
    ''' state texts that Button1_Click then rejects. Unlike the other handlers, an error here is
    ''' shown to the operator.
    ''' </summary>
    Private Sub GetRoomBillInform()
        On Error GoTo ErrHandle
        m_blnIsFreeFlag = False '是否免费入住
        m_blnIsTimeFlag = False
        m_strOrderState = ""
        m_strBillState = ""


        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""

        LabelA2.Text = ""
        LabelA3.Text = ""
        LabelA4.Text = ""
        LabelA5.Text = ""
        LabelA6.Text = ""

        LabelB2.Text = ""
        LabelB4.Text = ""
        LabelB5.Text = ""
        LabelB6.Text = ""

        Me.TextBox1.Text = ""
        TextBox1.Tag = ""

        m_fltSelRoomPrice = 0
        m_fltSelRoomPriceS = 0
        m_fltSelRoomPriceT = 0
        m_strRateName = ""

        m_datServerTime = Now()

        ' Reads the booking line together with its order header. GETDATE() returns the database
        ' server's time, so m_datServerTime keeps the local clock only if that column is null.
        sqlstr = "SELECT a.Order_No,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_Type,a.Room_No,a.Room_Price,a.RoomPrice,a.Room_BedCount,a.Room_BillState,b.Order_State,a.Sited_TimeFlag,"
        sqlstr = sqlstr & "a.Sited_FreeFlag,GETDATE()AS ServerTime,a.RateName FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.ListNo=" & Trim(m_strBListNo)
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            Dim dblRoomPrice As Double

            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        LabelT1.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Order_No"), String))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                        LabelT2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Man_Name"), String))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Type")) Then
                        LabelT3.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Custom_Type"), String))
                    End If

                    Dim datComeDate As Date
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                        datComeDate = CType(Trim(CType(mds.Tables(0).Rows(0).Item("SelectRoomTime"), String)), Date)
                        LabelT4.Text = datComeDate.ToString("yyyy-MM-dd HH:mm")
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                        LabelA2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Room_Type"), String))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        LabelA3.Text = Trim(CType(mds.Tables(0).Rows(0).Item("Room_No"), String))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_BedCount")) Then
                        LabelA4.Text = Trim(mds.Tables(0).Rows(0).Item("Room_BedCount").ToString)
                    End If

                    ' Room_Price fills LabelA5 and RoomPrice fills LabelA6. LabelA6 is the price
                    ' carried over when the room type stays the same or the stay is free.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Price")) Then
                        dblRoomPrice = CType(mds.Tables(0).Rows(0).Item("Room_Price"), Double)
                        LabelA5.Text = Trim(dblRoomPrice.ToString)
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomPrice")) Then
                        dblRoomPrice = CType(mds.Tables(0).Rows(0).Item("RoomPrice"), Double)
                        LabelA6.Text = Trim(dblRoomPrice.ToString)
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RateName")) Then
                        m_strRateName = Trim(CType(mds.Tables(0).Rows(0).Item("RateName"), String))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        m_datServerTime = CType(mds.Tables(0).Rows(0).Item("ServerTime"), Date)
                    End If

                    ' Codes outside these lists leave the state text empty, which fails the checks
                    ' in Button1_Click.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) Then
                        Select Case mds.Tables(0).Rows(0).Item("Order_State")
                            Case 0
                                m_strOrderState = "预排"
                            Case 1
                                m_strOrderState = "入住"
                            Case 2
                                m_strOrderState = "取消"
                            Case 3
                                m_strOrderState = "完成"
                        End Select
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_BillState")) Then
                        Select Case mds.Tables(0).Rows(0).Item("Room_BillState")
                            Case 0
                                m_strBillState = "预排"
                            Case 1
                                m_strBillState = "预订"
                            Case 2
                                m_strBillState = "入住"
                            Case 3
                                m_strBillState = "退房"
                            Case 4
                                m_strBillState = "取消"
                        End Select
                    End If

                    ' Any positive flag value counts as set, while zero or null leaves the flag
                    ' False.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sited_TimeFlag")) Then
                        If mds.Tables(0).Rows(0).Item("Sited_TimeFlag") > 0 Then
                            m_blnIsTimeFlag = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sited_FreeFlag")) Then
                        If mds.Tables(0).Rows(0).Item("Sited_FreeFlag") > 0 Then
                            m_blnIsFreeFlag = True
                        End If
                    End If

                End If
            End If
            mds.Clear()
        End If

        Exit Sub
ErrHandle:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter loads the typed room at once. The Tag is cleared first, so an empty entry also drops
    ''' the dirty mark without loading anything.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo ErrHandle

        If e.KeyCode = Keys.Enter Then
            Dim strRoomNo As String

            strRoomNo = Trim(TextBox1.Text)
            TextBox1.Tag = ""

            If strRoomNo = "" Then Exit Sub
            Call GetRoomInform(strRoomNo)

        End If

        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads only when the text changed since the last load, so leaving the box repeatedly does
    ''' not repeat the query.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        On Error GoTo ErrHandle

        If Trim(CStr(TextBox1.Tag)) <> "1" Then Exit Sub

        Dim strRoomNo As String

        strRoomNo = Trim(TextBox1.Text)
        TextBox1.Tag = ""

        If strRoomNo = "" Then Exit Sub
        Call GetRoomInform(strRoomNo)
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub



    ''' <summary>
    ''' Any edit blanks the new-room labels, so details for a different number are never shown, and
    ''' marks the box dirty with Tag "1".
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If m_blnIsFristRef = True Then Exit Sub
        Me.LabelB2.Text = ""
        Me.LabelB4.Text = ""
        Me.LabelB5.Text = ""
        Me.LabelB6.Text = ""

        Me.TextBox1.Tag = "1"
    End Sub


    ''' <summary>
    ''' Disables itself first so the focus move happens only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHandle
        Timer1.Enabled = False
        Me.TextBox1.Focus()
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
End Class
