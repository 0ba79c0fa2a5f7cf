' Keeps the two reminder panels at the bottom of the room-state form filled from the database, and
' refreshes the room map through a background worker. RefreshRoomViewThread runs BackgroundWorker1
' and waits for it while pumping messages. It then renders rdsA–rdsE into RoomView1, updates
' counts and lock permissions, and finally calls RefreshAutoDisplayMsg(0). RefreshAutoDisplayMsg
' rebuilds ListViewT1 and ListViewT2 and shows or hides ToolText1 and ToolText2 by whether each
' list got rows. Double-click handlers open an editor for the selected row and rebuild the
' affected list when it reports an update. The shared fields sqlstr and m_mds are reused by both
' queries here, and m_blnAutoScanFlag keeps refresh cycles from overlapping.
Imports TRoomView.RoomView

Partial Public Class frmRoomStateView
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' p_intViewType picks the part to rebuild: 0 all, 1 ListViewT1 only, 2 ListViewT2 only, 3 the
    ''' book-no-come part, which has an empty body. Any runtime error jumps to L0, where it is
    ''' cleared, so the sub returns silently with whatever lists and panels were already updated.
    ''' Each list's selection survives the rebuild by parking its row index in the list's Tag.
    ''' </summary>
    Private Sub RefreshAutoDisplayMsg(Optional ByVal p_intViewType As Integer = 0)
        Dim L_blnHaveData As Boolean = False
        Dim L_intMRID As Integer
        Dim L_datMsgTime As Date
        Dim L_intRoomCount As Integer, L_intRow As Integer, L_intIndex As Integer
        Dim l_lonMinutes As Long, L_intHour As Integer
        Dim L_strViewDayTime As String
        Dim L_listViewItem As ListViewItem
        On Error GoTo L0
        '是否启动扫描消息管理程序
        If Not main_ParamList.m_blnAutoScanMsgFlag And Not main_ParamList.m_blnAutoScanVIPCancelRoom _
        And Not main_ParamList.m_blnAutoScanCancelRoomOkMsg _
        And Not main_ParamList.m_blnAutoScanCheckOutDayRoom _
        And Not main_ParamList.m_blnAutoScanCheckOutTimeRoom _
        And Not main_ParamList.m_blnAutoScanBookNoCome Then
            ' All six scan switches are off, so both panels are hidden and no query runs.
            Me.ToolText1.Visible = False
            Me.ToolText2.Visible = False
            Exit Sub
        End If
        If p_intViewType = 0 Or p_intViewType = 1 Then
            ' Tag holds the selected row index as text, or stays empty when nothing is selected.
            ' For example, row 4 selected gives "4", and row 4 is reselected if the rebuilt list
            ' has at least five rows.
            Me.ListViewT1.Tag = ""
            If Me.ListViewT1.Items.Count > 0 AndAlso Me.ListViewT1.SelectedItems.Count > 0 Then
                Me.ListViewT1.Tag = Trim(Me.ListViewT1.SelectedItems(0).Index.ToString)
            End If
            ' The three sources are joined with UNION as their switches allow, so whichever
            ' enabled source comes first starts the statement. MRID tags each row's source: 3
            ' TR_Message_List, 1 TR_RoomCancelList, 2 TR_RoomCancelOkList.
            sqlstr = ""
            If main_ParamList.m_blnAutoScanMsgFlag Then
                ' Only rows with MsgState=0 and MsgAutoFlag=1 whose MsgAutoTime has passed are
                ' listed. Single quotes in the chain number are doubled so it stays one SQL string
                ' literal.
                sqlstr = "SELECT 3 AS MRID,Room_No AS RoomNo,MsgAutoTime AS MsgTime,MsgText,ListNo FROM TR_Message_List WHERE MsgState=0 AND Chain_No='" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "' AND MsgAutoFlag=1 AND MsgAutoTime<GetDate()"
            End If
            If main_ParamList.m_blnAutoScanVIPCancelRoom Then
                If sqlstr.Length > 0 Then
                    ' The text column is built in SQL from SubNo, a bar, the guest name and the
                    ' send count; for example, SendCount 2 ends the text with 退房请求2次. Only rows
                    ' with ViewFlag=0, on orders in state 0 or 1 whose room has Room_BillState=2,
                    ' are listed.
                    sqlstr = sqlstr & " UNION SELECT 1 AS MRID,a.RoomNo,SendTime AS MsgTime,(SubNo + '|' + c.Man_Name + ',退房请求' + RTRIM(LTRIM(STR(SendCount))) +'次') AS MsgText,a.ListNo FROM TR_RoomCancelList a,TR_Order_Inform b,TR_Order_Room_List c"
                    sqlstr = sqlstr & " WHERE a.BListNo=c.ListNo AND a.ViewFlag=0 AND b.Order_No=c.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND c.Room_BillState=2 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                Else
                    sqlstr = "SELECT 1 AS MRID,a.RoomNo,SendTime AS MsgTime,(SubNo + '|' + c.Man_Name + ',退房请求' + RTRIM(LTRIM(STR(SendCount))) +'次') AS MsgText,a.ListNo FROM TR_RoomCancelList a,TR_Order_Inform b,TR_Order_Room_List c"
                    sqlstr = sqlstr & " WHERE a.BListNo=c.ListNo AND a.ViewFlag=0 AND b.Order_No=c.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND c.Room_BillState=2 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                End If
            End If
            If main_ParamList.m_blnAutoScanCancelRoomOkMsg Then
                If sqlstr.Length > 0 Then
                    ' Same order and room filters as the request query, but the chain number is
                    ' matched on the TR_RoomCancelOkList row itself rather than on the order.
                    sqlstr = sqlstr & " UNION SELECT 2 AS MRID,a.RoomNo,a.TradeTime AS MsgTime,(a.RoomNo + '查房结束') AS MsgText,a.ListNo FROM TR_RoomCancelOkList a,TR_Order_Inform b,TR_Order_Room_List c"
                    sqlstr = sqlstr & " WHERE a.BListNo=c.ListNo AND b.Order_No=c.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND c.Room_BillState=2 AND a.ViewFlag=0 AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                Else
                    sqlstr = "SELECT 2 AS MRID,a.RoomNo,a.TradeTime AS MsgTime,(a.RoomNo + '查房结束') AS MsgText,a.ListNo FROM TR_RoomCancelOkList a,TR_Order_Inform b,TR_Order_Room_List c"
                    sqlstr = sqlstr & " WHERE a.BListNo=c.ListNo AND b.Order_No=c.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND c.Room_BillState=2 AND a.ViewFlag=0 AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
                End If
            End If
            If sqlstr.Length > 0 Then
                ' Groups rows by MRID in the order 1, 2, 3, with the newest first within each
                ' group. UNION also drops rows that are identical in every column.
                sqlstr = sqlstr & " ORDER BY MRID,MsgTime DESC"
                ' m_mds is shared with the check-out query below, so it is emptied before being
                ' replaced and again after its rows are copied into the list.
                If Not m_mds Is Nothing Then m_mds.Clear()
                m_mds = GetDateSet(sqlstr, False, True)
                Me.ListViewT1.Items.Clear()
                If Not m_mds Is Nothing Then
                    If m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0 Then
                        L_blnHaveData = True
                        L_intRoomCount = m_mds.Tables(0).Rows.Count
                        For L_intRow = 0 To L_intRoomCount - 1
                            L_listViewItem = New ListViewItem()
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("MRID")) Then
                                L_intMRID = CInt(m_mds.Tables(0).Rows(L_intRow).Item("MRID"))
                            Else
                                L_intMRID = 0
                            End If
                            ' The label set here is also the key ListViewT1_DoubleClick dispatches
                            ' on, so changing 退房, 查房 or 消息 stops the matching editor from opening.
                            ' A null or unknown MRID gives a blank label that opens nothing.
                            Select Case L_intMRID
                                Case 1
                                    L_listViewItem.Text = "退房"
                                    L_listViewItem.BackColor = Color.PeachPuff
                                    L_listViewItem.UseItemStyleForSubItems = True
                                Case 2
                                    L_listViewItem.Text = "查房"
                                    L_listViewItem.BackColor = Color.Cyan
                                    L_listViewItem.UseItemStyleForSubItems = True
                                Case 3
                                    L_listViewItem.Text = "消息"
                                Case Else
                                    L_listViewItem.Text = " "
                            End Select
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("RoomNo")) Then
                                L_listViewItem.SubItems.Add(Trim(CStr(m_mds.Tables(0).Rows(L_intRow).Item("RoomNo"))))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("MsgTime")) Then
                                L_datMsgTime = CDate(m_mds.Tables(0).Rows(L_intRow).Item("MsgTime"))
                                L_listViewItem.SubItems.Add(L_datMsgTime.ToString("yyyy-MM-dd HH:mm:ss"))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("MsgText")) Then
                                L_listViewItem.SubItems.Add(Trim(CStr(m_mds.Tables(0).Rows(L_intRow).Item("MsgText"))))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("ListNo")) Then
                                ' The item Tag carries ListNo, or "0" when it is null, and the
                                ' double-click handler hands it to the editor as the record to
                                ' open.
                                L_listViewItem.Tag = Trim(m_mds.Tables(0).Rows(L_intRow).Item("ListNo").ToString)
                            Else
                                L_listViewItem.Tag = "0"
                            End If
                            Me.ListViewT1.Items.Add(L_listViewItem)
                        Next
                        ' Converts the saved index back to a number; the Length check below keeps
                        ' an empty Tag from selecting any row, whatever the conversion returns.
                        L_intIndex = CInt(main_ParamList.StringToLong(CStr(Me.ListViewT1.Tag)))
                        ' The saved index is restored only when a row was selected before.
                        If Me.ListViewT1.Items.Count > L_intIndex And L_intIndex >= 0 And CStr(Me.ListViewT1.Tag).Length > 0 Then
                            Me.ListViewT1.Items(L_intIndex).Selected = True
                        End If
                    End If
                    m_mds.Clear()
                End If
                ' ToolText1 is shown only while the list has rows. It is placed bottom-left and
                ' expanded only when it was hidden, so a panel the user collapsed stays collapsed
                ' on later refreshes.
                If Not L_blnHaveData Then
                    Me.ToolText1.Visible = False
                Else
                    If Not Me.ToolText1.Visible Then
                        Me.ToolText1.Left = 2
                        Me.ToolText1.Top = Me.ClientSize.Height - Me.ToolText1.Height - 2
                        Me.ToolText1.Visible = True
                        Me.ToolText1.Expanded = True
                    End If
                    If Me.ListViewT1.Items.Count > 0 Then
                        ' The sound plays on every refresh that returns rows, not only when new
                        ' rows appear.
                        PlayMsgSound(1)
                    End If
                End If
            Else
                ' With no enabled message source, the list is emptied and its panel hidden without
                ' touching the database.
                Me.ListViewT1.Items.Clear()
                Me.ToolText1.Visible = False
            End If
        End If
        If p_intViewType = 0 Or p_intViewType = 2 Then
            ' Selection is saved here and restored after the loop, the same way as for ListViewT1.
            Me.ListViewT2.Tag = ""
            If Me.ListViewT2.Items.Count > 0 AndAlso Me.ListViewT2.SelectedItems.Count > 0 Then
                Me.ListViewT2.Tag = Trim(Me.ListViewT2.SelectedItems(0).Index.ToString)
            End If
            If main_ParamList.m_blnAutoScanCheckOutDayRoom Or main_ParamList.m_blnAutoScanCheckOutTimeRoom Then
                ' Two row kinds share one column layout. MRID 1 is a room whose Cancel_Date lies
                ' between now and now plus m_intAutoScanCheckOutMinute minutes; MRID 2 is a room
                ' already past Cancel_Date. LeaveTime is the gap as a datetime counted from
                ' 1900-01-01, and it is positive in both kinds because the subtraction order is
                ' flipped.
                sqlstr = "SELECT 1 AS MRID,a.Order_No,a.Room_No,a.ListNo,a.Man_Name,a.Cancel_Date,a.Sited_TimeFlag,(a.Cancel_Date-GETDATE())AS LeaveTime FROM TR_Order_Room_List a,TR_Order_Inform b"
                ' SQL Server converts the string to a datetime and adds it as an offset from
                ' 1900-01-01. A setting of 30 formats as 00:30:00, moving the upper bound 30
                ' minutes ahead of now.
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_BillState=2 AND (a.Cancel_Date< GETDATE() + '1900-01-01 00:" & main_ParamList.m_intAutoScanCheckOutMinute.ToString("00") & ":00')"
                sqlstr = sqlstr & " AND a.Cancel_Date> GETDATE()"
                ' When m_blnAutoScanCheckOutDayRoom is on, no Sited_TimeFlag filter applies, so
                ' rooms of both flag values appear even if m_blnAutoScanCheckOutTimeRoom is off.
                If Not main_ParamList.m_blnAutoScanCheckOutDayRoom Then
                    sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
                End If
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,a.Order_No,a.Room_No,a.ListNo,a.Man_Name,a.Cancel_Date,a.Sited_TimeFlag,(GETDATE()-a.Cancel_Date)AS LeaveTime FROM TR_Order_Room_List a,TR_Order_Inform b"
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_BillState=2 AND a.Cancel_Date< GETDATE()"
                If Not main_ParamList.m_blnAutoScanCheckOutDayRoom Then
                    sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
                End If
                ' Upcoming rooms come first with the soonest due at the top, then overdue rooms
                ' with the least overdue first.
                sqlstr = sqlstr & " Order By MRID,LeaveTime ASC"
                ' Reset because the ListViewT1 part may have left it True.
                L_blnHaveData = False
                If Not m_mds Is Nothing Then m_mds.Clear()
                m_mds = GetDateSet(sqlstr, False, True)
                Me.ListViewT2.Items.Clear()
                If Not m_mds Is Nothing Then
                    If m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0 Then
                        L_blnHaveData = True
                        L_intRoomCount = m_mds.Tables(0).Rows.Count
                        For L_intRow = 0 To L_intRoomCount - 1
                            L_listViewItem = New ListViewItem()
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("MRID")) Then
                                L_intMRID = CInt(m_mds.Tables(0).Rows(L_intRow).Item("MRID"))
                            Else
                                L_intMRID = 0
                            End If
                            ' L_intIndex is borrowed here for Sited_TimeFlag and takes the saved
                            ' selection index again only after the loop. Flag 1 gives the 钟点 label
                            ' on a PeachPuff background; any other value, including null, gives
                            ' 日租.
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("Sited_TimeFlag")) Then
                                L_intIndex = CInt(m_mds.Tables(0).Rows(L_intRow).Item("Sited_TimeFlag"))
                            Else
                                L_intIndex = 0
                            End If
                            If L_intIndex = 1 Then
                                L_listViewItem.Text = "钟点"
                                L_listViewItem.BackColor = Color.PeachPuff
                            Else
                                L_listViewItem.Text = "日租"
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("Room_No")) Then
                                L_listViewItem.SubItems.Add(Trim(CStr(m_mds.Tables(0).Rows(L_intRow).Item("Room_No"))))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("Man_Name")) Then
                                L_listViewItem.SubItems.Add(Trim(CStr(m_mds.Tables(0).Rows(L_intRow).Item("Man_Name"))))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("Cancel_Date")) Then
                                L_datMsgTime = CDate(m_mds.Tables(0).Rows(L_intRow).Item("Cancel_Date"))
                                L_listViewItem.SubItems.Add(L_datMsgTime.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            ' Upcoming rooms show only the hour part of LeaveTime, with seconds
                            ' rounded into the minutes. For example, a gap of 00:12:40 gives 40/56
                            ' ≈ 0.71, which rounds to 1, so the column shows 00:13.
                            If L_intMRID = 1 Then
                                If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("LeaveTime")) Then
                                    L_datMsgTime = CDate(m_mds.Tables(0).Rows(L_intRow).Item("LeaveTime"))
                                    l_lonMinutes = CLng(L_datMsgTime.Minute + Math.Round(L_datMsgTime.Second / 56, 0))
                                    L_intHour = L_datMsgTime.Hour
                                    L_strViewDayTime = L_intHour.ToString("00") & ":" & l_lonMinutes.ToString("00")
                                    L_listViewItem.SubItems.Add(L_strViewDayTime)
                                Else
                                    L_listViewItem.SubItems.Add(" ")
                                End If
                            ElseIf Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("LeaveTime")) Then
                                L_datMsgTime = CDate(m_mds.Tables(0).Rows(L_intRow).Item("LeaveTime"))
                                l_lonMinutes = CLng(L_datMsgTime.Minute + Math.Round(L_datMsgTime.Second / 56, 0))
                                ' Overdue rooms can be late by more than a day, so whole days
                                ' since 1900-01-01 are turned into hours. For example, LeaveTime
                                ' 1900-01-02 03:05:10 gives 3 + 24 = 27 hours and 05 minutes
                                ' (10/56 rounds to 0), shown as 已过27:05.
                                L_intHour = L_datMsgTime.Hour + 24 * (L_datMsgTime.Date - New Date(1900, 1, 1)).Days
                                L_strViewDayTime = "已过" & L_intHour.ToString("00") & ":" & l_lonMinutes.ToString("00")
                                L_listViewItem.SubItems.Add(L_strViewDayTime)
                            Else
                                L_listViewItem.SubItems.Add(" ")
                            End If
                            ' ListViewT2 keeps Order_No in the item Tag and ListNo in the room
                            ' sub-item's Tag, and ListViewT2_DoubleClick reads both from exactly
                            ' these places.
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("Order_No")) Then
                                L_listViewItem.Tag = Trim(CStr(m_mds.Tables(0).Rows(L_intRow).Item("Order_No")))
                            Else
                                L_listViewItem.Tag = ""
                            End If
                            If Not IsDBNull(m_mds.Tables(0).Rows(L_intRow).Item("ListNo")) Then
                                L_listViewItem.SubItems(1).Tag = Trim(m_mds.Tables(0).Rows(L_intRow).Item("ListNo").ToString)
                            Else
                                L_listViewItem.SubItems(1).Tag = "0"
                            End If
                            ' Per-sub-item styles are in effect, so overdue rows must set red on
                            ' each of the five columns one by one.
                            L_listViewItem.UseItemStyleForSubItems = False
                            If L_intMRID = 2 Then
                                L_listViewItem.ForeColor = Color.Red
                                L_listViewItem.SubItems(1).ForeColor = Color.Red
                                L_listViewItem.SubItems(2).ForeColor = Color.Red
                                L_listViewItem.SubItems(3).ForeColor = Color.Red
                                L_listViewItem.SubItems(4).ForeColor = Color.Red
                            End If
                            Me.ListViewT2.Items.Add(L_listViewItem)
                        Next
                        L_intIndex = CInt(main_ParamList.StringToLong(CStr(Me.ListViewT2.Tag)))
                        If Me.ListViewT2.Items.Count > L_intIndex And L_intIndex >= 0 And CStr(Me.ListViewT2.Tag).Length > 0 Then
                            Me.ListViewT2.Items(L_intIndex).Selected = True
                        End If
                    End If
                    m_mds.Clear()
                End If
                ' ToolText2 sits 3 pixels right of ToolText1 when that panel is visible, and at
                ' the left edge otherwise. It is expanded only when going from hidden to visible;
                ' an already visible panel is just shifted to follow ToolText1.
                If Not L_blnHaveData Then
                    Me.ToolText2.Visible = False
                ElseIf Not Me.ToolText2.Visible Then
                    If Me.ToolText1.Visible Then
                        Me.ToolText2.Left = Me.ToolText1.Left + Me.ToolText1.Width + 3
                    Else
                        Me.ToolText2.Left = 2
                    End If
                    Me.ToolText2.Top = Me.ClientSize.Height - Me.ToolText2.Height - 2
                    Me.ToolText2.Visible = True
                    Me.ToolText2.Expanded = True
                ElseIf Me.ToolText1.Visible Then
                    Me.ToolText2.Left = Me.ToolText1.Left + Me.ToolText1.Width + 3
                Else
                    Me.ToolText2.Left = 2
                End If
            Else
                Me.ListViewT2.Items.Clear()
                Me.ToolText2.Visible = False
            End If
        ElseIf Me.ToolText2.Visible Then
            If Me.ToolText1.Visible Then
                Me.ToolText2.Left = Me.ToolText1.Left + Me.ToolText1.Width + 3
            Else
                Me.ToolText2.Left = 2
            End If
        End If
        If p_intViewType = 0 Or p_intViewType = 3 Then
            ' This branch has no body, so view type 3 and the book-no-come switch change nothing
            ' here.
            If main_ParamList.m_blnAutoScanBookNoCome Then
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Expanded, the panel is 425 pixels wide; collapsed, it shrinks to 80 with a darker title. It
    ''' is re-anchored to the bottom edge, and a visible ToolText2 is shifted so the two stay side
    ''' by side with a 3-pixel gap.
    ''' </summary>
    Private Sub ToolText1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolText1.ExpandedChanged
        On Error GoTo L0
        If e.NewExpandedValue Then
            Me.ToolText1.Width = 425
            Me.ToolText1.TitleStyle.BackColor1.Color = Color.AntiqueWhite
        Else
            Me.ToolText1.Width = 80
            Me.ToolText1.TitleStyle.BackColor1.Color = Color.DarkKhaki
        End If
        Me.ToolText1.Top = Me.ClientSize.Height - Me.ToolText1.Height - 2
        If Me.ToolText2.Visible Then
            Me.ToolText2.Left = Me.ToolText1.Left + Me.ToolText1.Width + 3
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Mirrors the ToolText1 handler with a 394-pixel expanded width. Nothing is repositioned to
    ''' its right, so only its own top is re-anchored.
    ''' </summary>
    Private Sub ToolText2_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolText2.ExpandedChanged
        On Error GoTo L0
        If e.NewExpandedValue Then
            Me.ToolText2.Width = 394
            Me.ToolText2.TitleStyle.BackColor1.Color = Color.AntiqueWhite
        Else
            Me.ToolText2.Width = 80
            Me.ToolText2.TitleStyle.BackColor1.Color = Color.DarkKhaki
        End If
        Me.ToolText2.Top = Me.ClientSize.Height - Me.ToolText2.Height - 2
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the editor that matches the selected row's label, passing the ListNo held in its Tag;
    ''' the message editor also gets the room number from the first sub-item and is marked as
    ''' editing an existing record. Each dialog is modal, and ListViewT1 alone is rebuilt, only when
    ''' the editor sets m_blnUpdateFlag.
    ''' </summary>
    Private Sub ListViewT1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewT1.DoubleClick
        On Error GoTo L0
        If Me.ListViewT1.Items.Count <= 0 Then Exit Sub
        If Me.ListViewT1.SelectedItems.Count <= 0 Then Exit Sub
        Dim L_strEditType As String, L_strListNo As String, L_strRoomNo As String
        L_strEditType = Trim(Me.ListViewT1.SelectedItems(0).Text)
        L_strListNo = Trim(Me.ListViewT1.SelectedItems(0).Tag)
        L_strRoomNo = Trim(Me.ListViewT1.SelectedItems(0).SubItems(1).Text)
        Select Case L_strEditType
            Case "消息"
                Dim L_frmMessageEdit As frmMessageEdit = New frmMessageEdit()
                L_frmMessageEdit.m_blnNewFlag = False
                L_frmMessageEdit.m_strListNo = L_strListNo
                L_frmMessageEdit.m_strRoomNo = L_strRoomNo
                L_frmMessageEdit.ShowDialog()
                If L_frmMessageEdit.m_blnUpdateFlag Then
                    RefreshAutoDisplayMsg(1)
                End If
                L_frmMessageEdit.Dispose()
                L_frmMessageEdit = Nothing
            Case "退房"
                Dim L_frmVIPCheckOut As New frmVIPRoomCancelListEdit()
                L_frmVIPCheckOut.m_strListNo = L_strListNo
                L_frmVIPCheckOut.ShowDialog()
                If L_frmVIPCheckOut.m_blnUpdateFlag Then
                    RefreshAutoDisplayMsg(1)
                End If
                L_frmVIPCheckOut.Dispose()
                L_frmVIPCheckOut = Nothing
            Case "查房"
                Dim L_frmCheckRoom As New frmCancelRoomCheckOkEdit()
                L_frmCheckRoom.m_strListNo = L_strListNo
                L_frmCheckRoom.ShowDialog()
                If L_frmCheckRoom.m_blnUpdateFlag Then
                    RefreshAutoDisplayMsg(1)
                End If
                L_frmCheckRoom.Dispose()
                L_frmCheckRoom = Nothing
        End Select
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the consumption screen for the selected room, using Order_No from the item Tag and
    ''' ListNo from the room sub-item's Tag. L_blnSI is the inverse of m_blnCanConsumeFlag. When
    ''' ShowOrderConsume returns True, both the room map data and ListViewT2 are refreshed.
    ''' </summary>
    Private Sub ListViewT2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewT2.DoubleClick
        On Error GoTo L0
        If Me.ListViewT2.Items.Count <= 0 Then Exit Sub
        If Me.ListViewT2.SelectedItems.Count <= 0 Then Exit Sub
        Dim L_strListNo As String, l_strOrderNo As String, L_blnSI As Boolean
        l_strOrderNo = Trim(Me.ListViewT2.SelectedItems(0).Tag)
        L_strListNo = Trim(Me.ListViewT2.SelectedItems(0).SubItems(1).Tag)
        L_blnSI = False
        If Me.m_blnCanConsumeFlag Then
            L_blnSI = False
        Else
            L_blnSI = True
        End If
        If mdlPublic.ShowOrderConsume(l_strOrderNo, L_strListNo, False, L_blnSI, Nothing, False) Then
            RefreshRoomViewData(False)
            RefreshAutoDisplayMsg(2)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Acts only when GetSelectRoomNo leaves a non-empty result, room type, room number and order
    ''' number, and the type is 在住房 or 钟点房. The order number is handed to frmRoomSendCancel as
    ''' m_strBListNo, and ListViewT1 is rebuilt only after the dialog reports an update.
    ''' </summary>
    Private Sub 发送退房请求MenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 发送退房请求MenuItem.Click
        On Error GoTo L0
        Dim L_strResult As String, L_strRoomType As String = ""
        Dim L_strRoomNo As String, L_strOrderNo As String
        Dim L_blnRefresh As Boolean
        L_strRoomNo = ""
        L_strOrderNo = ""
        L_strResult = Me.RoomView1.GetSelectRoomNo(L_strRoomType, L_strOrderNo, L_strRoomNo)
        L_blnRefresh = False
        If L_strResult.Length > 0 And L_strRoomType.Length > 0 And L_strRoomNo.Length > 0 And L_strOrderNo.Length > 0 Then
            L_strRoomType = Trim(L_strRoomType)
            If L_strRoomType = "在住房" Or L_strRoomType = "钟点房" Then
                Dim L_frmRoomSendCancel As New frmRoomSendCancel
                L_frmRoomSendCancel.m_strBListNo = Trim(L_strOrderNo)
                L_frmRoomSendCancel.ShowDialog()
                If L_frmRoomSendCancel.m_blnUpdateFlag Then
                    L_blnRefresh = True
                End If
                L_frmRoomSendCancel.Dispose()
                L_frmRoomSendCancel = Nothing
            End If
        End If
        If L_blnRefresh Then
            RefreshAutoDisplayMsg(1)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs one full refresh cycle and returns True only when it reaches the end without error.
    ''' m_blnAutoScanFlag is the reentrancy guard, so a call made while a cycle runs, such as one
    ''' raised during the DoEvents loop, returns False at once. The flag is cleared on both the
    ''' normal path and the error path, so later cycles are not blocked.
    ''' </summary>
    Private Function RefreshRoomViewThread() As Boolean
        On Error GoTo L0
        RefreshRoomViewThread = False
        If Me.m_blnAutoScanFlag Then Return RefreshRoomViewThread
        Me.m_blnAutoScanFlag = True
        If Not Me.m_blnExitAppSystemFlag Then
            If Me.m_blnAutoScanFlag Then
                ' A worker still busy from before also aborts the cycle, releasing the guard
                ' first.
                If Me.BackgroundWorker1.IsBusy Then
                    Me.m_blnAutoScanFlag = False
                    Return False
                End If
                Me.BackgroundWorker1.RunWorkerAsync()
                ' Waits on the UI thread while still processing messages, so the form stays
                ' responsive. Setting m_blnExitAppSystemFlag ends the wait early.
                Do While Me.BackgroundWorker1.IsBusy And Not Me.m_blnExitAppSystemFlag
                    Application.DoEvents()
                Loop
                Me.BackgroundWorker1.CancelAsync()
            End If
        End If
        ' rdsA–rdsE are read only after the wait, so RoomView1 is drawn from what they hold when
        ' the worker finished. With no rdsA, or no tables in it, the map is left as it was.
        If Not rdsA Is Nothing Then
            If rdsA.Tables.Count > 0 Then
                RoomView1.RefreshRoomView(rdsA, rdsB, rdsC, rdsD, rdsE)
            End If
        End If
        ' The datasets are emptied after drawing, so each cycle's rendering starts from cleared
        ' tables.
        If Not rdsA Is Nothing Then rdsA.Clear()
        If Not rdsB Is Nothing Then rdsB.Clear()
        If Not rdsC Is Nothing Then rdsC.Clear()
        If Not rdsE Is Nothing Then rdsE.Clear()
        Me.LabelRoomCount.Text = " 房数:" & Trim(RoomView1.GetCurrentRoomCount().ToString) & " "
        RefreshDisplayRoomCount()
        ' The lock button and m_blnCanMadeLockFlag are enabled only when locks are in use and the
        ' user holds the men_bar355 right, and both are recomputed on every cycle.
        If Not main_ParamList.m_blnLockHaveUsed Then
            Me.ButtonT3.Enabled = False
            Me.m_blnCanMadeLockFlag = False
        Else
            If GetUserLimits("men_bar355") Then
                Me.ButtonT3.Enabled = True
                Me.m_blnCanMadeLockFlag = True
            Else
                Me.ButtonT3.Enabled = False
                Me.m_blnCanMadeLockFlag = False
            End If
        End If
        ' The reminder lists are rebuilt last, after the room map, inside the same guarded cycle.
        RefreshAutoDisplayMsg(0)
        Me.m_blnAutoScanFlag = False
        Return True
L0:
        Me.m_blnAutoScanFlag = False
        Err.Clear()
    End Function

    ''' <summary>
    ''' Runs on the worker thread and does nothing unless m_blnAutoScanFlag is set, as
    ''' RefreshRoomViewThread does before RunWorkerAsync. It reloads room data, then user limits,
    ''' then the night check scan, and any error is cleared silently.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(
ByVal sender As System.Object,
ByVal e As System.ComponentModel.DoWorkEventArgs) _
Handles BackgroundWorker1.DoWork
        On Error GoTo L0
        If Not Me.m_blnAutoScanFlag Then Exit Sub
        RefreshRoomViewData(True)
        RefreUserLimit(True)
        RefreshNightNoCheckScan()
        Me.BackgroundWorker1.CancelAsync()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows PanelN when m_blnNightNotCheckState is set at the moment the worker completes, and
    ''' hides it otherwise, so the panel follows the flag as it stood at the end of each cycle.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(
    ByVal sender As Object,
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker1.RunWorkerCompleted
        On Error GoTo L0
        If Me.m_blnNightNotCheckState Then
            Me.PanelN.Visible = True
            Exit Sub
        End If
        Me.PanelN.Visible = False
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
