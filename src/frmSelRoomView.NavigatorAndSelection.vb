' Builds the floor filter buttons from the database, responds to filter and combo changes by
' calling RefreshRoomData, keeps a running count of selected room tiles, and on confirm checks
' each selected room's state before handing back a room list. The handlers share form fields.
' m_blnIsFristRefresh stops the item-panel handlers from refreshing while it is set.
' m_intNowRoomCount says how many leading RoomView controls to scan as room tiles.
' m_intSelectedRoomCount is written by the recount and read by the confirm button.
' m_strSelectRoomNos and m_blnUpdateFlag are set just before a successful close. Most handlers use
' On Error with a handler that clears the error and returns silently.
Imports System.Data.SqlClient
Imports TRoomView
Imports DevComponents.DotNetBar

Partial Public Class frmSelRoomView
    Inherits DevComponents.DotNetBar.OfficeForm

#Region " 窗体设计器生成的代码 "

#End Region

    ''' <summary>
    ''' Adds a checked "all floors" button tagged "*", then one button per distinct floor of the
    ''' current chain, tagged with the trimmed floor value. All of them share option group
    ''' "RoomFloor", so checking one floor unchecks the others.
    ''' </summary>
    Private Sub InitRoomFloor()
        On Error GoTo ErrorHandler
        Dim mButton As ButtonItem
        Dim intRow As Integer
        Dim intLoop As Integer
        mButton = New ButtonItem()
        mButton.Text = "所有楼层"
        mButton.Tag = "*"
        mButton.OptionGroup = "RoomFloor"
        mButton.Checked = True
        ItemPanel4.Items.Add(mButton)

        ' Single quotes in the chain number are doubled before concatenation, so a value such as
        ' O'K is sent as O''K and stays inside the string literal.
        sqlstr = "SELECT DISTINCT a.Room_Floor FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Room_Floor ASC"
        ' mds is a form-level dataset shared with other queries, so it is cleared before being
        ' replaced and again after the buttons are built.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRow = mds.Tables(0).Rows.Count
                If intRow > 0 Then
                    For intLoop = 0 To intRow - 1
                        ' Rows with a NULL floor get no button. Other values are trimmed, so a
                        ' stored " 3 " shows as "第 3 层" with tag "3".
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Room_Floor")) Then
                            mButton = New ButtonItem()
                            mButton.Text = "第 " & Trim(mds.Tables(0).Rows(intLoop).Item("Room_Floor").ToString()) & " 层"
                            mButton.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("Room_Floor").ToString())
                            mButton.OptionGroup = "RoomFloor"
                            ItemPanel4.Items.Add(mButton)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
' Any failure, such as a query error, keeps whatever buttons were already added and returns
' without a message.
ErrorHandler:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Keeps Panel1 beside the tool panel after it expands or collapses, with a 2-pixel gap, and
    ''' stretches Panel1 to 8 pixels short of the form width. For example, a tool panel at left 0
    ''' and width 200 on a 1000-wide form gives Panel1 left 202 and width 790.
    ''' </summary>
    Private Sub ToolPanel1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolPanel1.ExpandedChanged
        On Error GoTo ErrorHandler
        Panel1.Left = ToolPanel1.Left + ToolPanel1.Width + 2
        Panel1.Width = Me.Width - Panel1.Left - 8
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Skipped while m_blnIsFristRefresh is set, so changing the selection during setup does not
    ''' trigger a refresh for each change.
    ''' </summary>
    Private Sub ItemPanel2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPanel2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh Then Exit Sub

        RefreshRoomData()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same guard and refresh as the ItemPanel2 handler.
    ''' </summary>
    Private Sub ItemPanel3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPanel3.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh Then Exit Sub

        RefreshRoomData()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fires when a floor button from InitRoomFloor is chosen; same guard as the other item panels.
    ''' </summary>
    Private Sub ItemPanel4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemPanel4.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh Then Exit Sub

        RefreshRoomData()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Serves both combo boxes. Unlike the item-panel handlers, it calls RefreshRoomData even while
    ''' m_blnIsFristRefresh is set; only moving focus to RoomView is skipped then.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If Not m_blnIsFristRefresh Then
            RoomView.Focus()
        End If

        RefreshRoomData()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' One handler for all 200 room tiles. sender is used late-bound, so every tile must expose
    ''' m_strRoomText. The selected count is recomputed on each press, then the pressed tile's text
    ''' is shown in LabelT1, or LabelT1 is blanked when the text is empty after trimming.
    ''' </summary>
    Private Sub RoomSuit1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RoomSuit1.MouseDown, RoomSuit2.MouseDown, RoomSuit3.MouseDown, RoomSuit4.MouseDown, RoomSuit5.MouseDown, RoomSuit6.MouseDown, RoomSuit7.MouseDown, RoomSuit8.MouseDown, RoomSuit9.MouseDown, RoomSuit10.MouseDown, RoomSuit11.MouseDown, RoomSuit12.MouseDown, RoomSuit13.MouseDown, RoomSuit14.MouseDown, RoomSuit15.MouseDown, RoomSuit16.MouseDown, RoomSuit17.MouseDown, RoomSuit18.MouseDown, RoomSuit19.MouseDown, RoomSuit20.MouseDown, RoomSuit21.MouseDown, RoomSuit22.MouseDown, RoomSuit23.MouseDown, RoomSuit24.MouseDown, RoomSuit25.MouseDown, RoomSuit26.MouseDown, RoomSuit27.MouseDown, RoomSuit28.MouseDown, RoomSuit29.MouseDown, RoomSuit30.MouseDown, RoomSuit31.MouseDown, RoomSuit32.MouseDown, RoomSuit33.MouseDown, RoomSuit34.MouseDown, RoomSuit35.MouseDown, RoomSuit36.MouseDown, RoomSuit37.MouseDown, RoomSuit38.MouseDown, RoomSuit39.MouseDown, RoomSuit40.MouseDown, RoomSuit41.MouseDown, RoomSuit42.MouseDown, RoomSuit43.MouseDown, RoomSuit44.MouseDown, RoomSuit45.MouseDown, RoomSuit46.MouseDown, RoomSuit47.MouseDown, RoomSuit48.MouseDown, RoomSuit49.MouseDown, RoomSuit50.MouseDown, RoomSuit51.MouseDown, RoomSuit52.MouseDown, RoomSuit53.MouseDown, RoomSuit54.MouseDown, RoomSuit55.MouseDown, RoomSuit56.MouseDown, RoomSuit57.MouseDown, RoomSuit58.MouseDown, RoomSuit59.MouseDown, RoomSuit60.MouseDown, RoomSuit61.MouseDown, RoomSuit62.MouseDown, RoomSuit63.MouseDown, RoomSuit64.MouseDown, RoomSuit65.MouseDown, RoomSuit66.MouseDown, RoomSuit67.MouseDown, RoomSuit68.MouseDown, RoomSuit69.MouseDown, RoomSuit70.MouseDown, RoomSuit71.MouseDown, RoomSuit72.MouseDown, RoomSuit73.MouseDown, RoomSuit74.MouseDown, RoomSuit75.MouseDown, RoomSuit76.MouseDown, RoomSuit77.MouseDown, RoomSuit78.MouseDown, RoomSuit79.MouseDown, RoomSuit80.MouseDown, RoomSuit81.MouseDown, RoomSuit82.MouseDown, RoomSuit83.MouseDown, RoomSuit84.MouseDown, RoomSuit85.MouseDown, RoomSuit86.MouseDown, RoomSuit87.MouseDown, RoomSuit88.MouseDown, RoomSuit89.MouseDown, RoomSuit90.MouseDown, RoomSuit91.MouseDown, RoomSuit92.MouseDown, RoomSuit93.MouseDown, RoomSuit94.MouseDown, RoomSuit95.MouseDown, RoomSuit96.MouseDown, RoomSuit97.MouseDown, RoomSuit98.MouseDown, RoomSuit99.MouseDown, RoomSuit100.MouseDown, RoomSuit101.MouseDown, RoomSuit102.MouseDown, RoomSuit103.MouseDown, RoomSuit104.MouseDown, RoomSuit105.MouseDown, RoomSuit106.MouseDown, RoomSuit107.MouseDown, RoomSuit108.MouseDown, RoomSuit109.MouseDown, RoomSuit110.MouseDown, RoomSuit111.MouseDown, RoomSuit112.MouseDown, RoomSuit113.MouseDown, RoomSuit114.MouseDown, RoomSuit115.MouseDown, RoomSuit116.MouseDown, RoomSuit117.MouseDown, RoomSuit118.MouseDown, RoomSuit119.MouseDown, RoomSuit120.MouseDown, RoomSuit121.MouseDown, RoomSuit122.MouseDown, RoomSuit123.MouseDown, RoomSuit124.MouseDown, RoomSuit125.MouseDown, RoomSuit126.MouseDown, RoomSuit127.MouseDown, RoomSuit128.MouseDown, RoomSuit129.MouseDown, RoomSuit130.MouseDown, RoomSuit131.MouseDown, RoomSuit132.MouseDown, RoomSuit133.MouseDown, RoomSuit134.MouseDown, RoomSuit135.MouseDown, RoomSuit136.MouseDown, RoomSuit137.MouseDown, RoomSuit138.MouseDown, RoomSuit139.MouseDown, RoomSuit140.MouseDown, RoomSuit141.MouseDown, RoomSuit142.MouseDown, RoomSuit143.MouseDown, RoomSuit144.MouseDown, RoomSuit145.MouseDown, RoomSuit146.MouseDown, RoomSuit147.MouseDown, RoomSuit148.MouseDown, RoomSuit149.MouseDown, RoomSuit150.MouseDown, RoomSuit151.MouseDown, RoomSuit152.MouseDown, RoomSuit153.MouseDown, RoomSuit154.MouseDown, RoomSuit155.MouseDown, RoomSuit156.MouseDown, RoomSuit157.MouseDown, RoomSuit158.MouseDown, RoomSuit159.MouseDown, RoomSuit160.MouseDown, RoomSuit161.MouseDown, RoomSuit162.MouseDown, RoomSuit163.MouseDown, RoomSuit164.MouseDown, RoomSuit165.MouseDown, RoomSuit166.MouseDown, RoomSuit167.MouseDown, RoomSuit168.MouseDown, RoomSuit169.MouseDown, RoomSuit170.MouseDown, RoomSuit171.MouseDown, RoomSuit172.MouseDown, RoomSuit173.MouseDown, RoomSuit174.MouseDown, RoomSuit175.MouseDown, RoomSuit176.MouseDown, RoomSuit177.MouseDown, RoomSuit178.MouseDown, RoomSuit179.MouseDown, RoomSuit180.MouseDown, RoomSuit181.MouseDown, RoomSuit182.MouseDown, RoomSuit183.MouseDown, RoomSuit184.MouseDown, RoomSuit185.MouseDown, RoomSuit186.MouseDown, RoomSuit187.MouseDown, RoomSuit188.MouseDown, RoomSuit189.MouseDown, RoomSuit190.MouseDown, RoomSuit191.MouseDown, RoomSuit192.MouseDown, RoomSuit193.MouseDown, RoomSuit194.MouseDown, RoomSuit195.MouseDown, RoomSuit196.MouseDown, RoomSuit197.MouseDown, RoomSuit198.MouseDown, RoomSuit199.MouseDown, RoomSuit200.MouseDown
        On Error GoTo ErrorHandler

        RefreshSelRoomCount()

        If Trim(sender.m_strRoomText).Length > 0 Then
            LabelT1.Text = "属性：" & sender.m_strRoomText
        Else
            LabelT1.Text = ""
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Counts selected tiles by scanning RoomView.Controls from index 0 to m_intNowRoomCount - 1.
    ''' Those positions are assumed to hold RoomSuit controls. The total is written to LabelT and to
    ''' m_intSelectedRoomCount; with 5 tiles of which 2 are selected, the label reads "已选房数: 2".
    ''' </summary>
    Private Sub RefreshSelRoomCount()
        On Error GoTo ErrorHandler
        Dim intSelectedCount As Integer
        Dim intLoop As Integer
        Dim objRoomSuit As RoomSuit

        ' A zero or negative room count resets the total without touching the controls.
        If m_intNowRoomCount <= 0 Then
            LabelT.Text = "已选房数: 0"

            m_intSelectedRoomCount = 0

            Exit Sub
        End If


        intSelectedCount = 0
        For intLoop = 0 To m_intNowRoomCount - 1
            ' If the control at this index is not a RoomSuit, the cast fails and the handler
            ' exits, leaving both the label and m_intSelectedRoomCount at their old values.
            objRoomSuit = RoomView.Controls(intLoop)
            If objRoomSuit.m_blnIsSelected Then
                intSelectedCount = intSelectedCount + 1
            End If
        Next
        LabelT.Text = "已选房数: " & Trim(intSelectedCount.ToString())

        m_intSelectedRoomCount = intSelectedCount

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without setting m_strSelectRoomNos or m_blnUpdateFlag in this handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Manual refresh. This handler has no On Error statement of its own.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RefreshRoomData()
    End Sub

    ''' <summary>
    ''' Confirms the selection. Each selected tile's room state may reject it outright or ask the
    ''' user, depending on the matching main_ParamList flag. DisplayRoomUseInform may also veto it.
    ''' Accepted room numbers are joined with trailing commas into m_strSelectRoomNos before the
    ''' form closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim strRoomNo As String
        Dim blnCanDo As Boolean
        Dim intSelectItem As Integer
        Dim intLoop As Integer
        Dim objRoomSuit As RoomSuit
        Dim intSelectedCount As Integer
        Dim strRoomState As String
        Dim strMessage As String

        ' Relies on the count from the last RefreshSelRoomCount, not on a fresh scan.
        If m_intSelectedRoomCount = 0 Then
            MsgBox("请选择要操作的房间！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        ' Disabling the button blocks a second click while message boxes are open; every path that
        ' does not close the form enables it again.
        If Button2.Enabled = False Then Exit Sub
        Button2.Enabled = False
        intSelectedCount = 0
        strMessage = ""
        For intLoop = 0 To m_intNowRoomCount - 1
            objRoomSuit = RoomView.Controls(intLoop)
            If objRoomSuit.m_blnIsSelected Then
                strRoomNo = Trim(objRoomSuit.m_strRoomNo)
                blnCanDo = True

                strRoomState = Trim(objRoomSuit.m_strRoomState)
                ' A state matching none of these cases passes through with no check or prompt. For
                ' a listed state, a cleared flag rejects the room with a message, and a set flag
                ' asks a Yes/No question, where anything but Yes rejects it.
                Select Case strRoomState
                    Case "退客房"
                        If Not main_ParamList.m_blnSelRoomDirtyFlag = True Then
                            MsgBox(strRoomNo & " 是退客房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是退客房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "预订房"
                        If Not main_ParamList.m_blnSelRoomBookFlag = True Then
                            MsgBox(strRoomNo & " 是预订房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是预订房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "在住房"
                        If Not main_ParamList.m_blnSelRoomSitedFlag = True Then
                            MsgBox(strRoomNo & " 是在住房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是在住房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "维修房"
                        If Not main_ParamList.m_blnSelRoomRepareFlag = True Then
                            MsgBox(strRoomNo & " 是维修房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是维修房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "自用房"
                        If Not main_ParamList.m_blnSelRoomSelfFlag = True Then
                            MsgBox(strRoomNo & " 是自用房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是自用房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "钟点房"
                        If Not main_ParamList.m_blnSelRoomTimeFlag = True Then
                            MsgBox(strRoomNo & " 是钟点房,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是钟点房,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                    Case "锁房"
                        If Not main_ParamList.m_blnSelRoomLockFlag = True Then
                            MsgBox(strRoomNo & " 是锁房状态,不允许排房！", MsgBoxStyle.Exclamation, "提示")
                            blnCanDo = False
                        Else
                            If MsgBox(strRoomNo & " 是锁房状态,是否继续排房？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                                blnCanDo = False
                            End If
                        End If
                End Select

                ' Called for every selected room, even one already rejected by its state. A return
                ' of 0 rejects the room as well.
                intSelectItem = DisplayRoomUseInform(strRoomNo, "")
                If intSelectItem = 0 Then
                    blnCanDo = False
                End If

                If blnCanDo Then
                    ' With rooms 101 and 102 accepted, the result is "101,102,", and the trailing
                    ' comma is kept.
                    strMessage = strMessage & strRoomNo & ","
                End If

                ' Counts every selected tile, whether accepted or rejected.
                intSelectedCount = intSelectedCount + 1
            End If
        Next

        ' Every accepted entry ends with a comma, so a length over 1 means at least one room was
        ' accepted.
        If strMessage.Length > 1 Then
            ' In single-room mode the check uses the count of all selected tiles, so selecting two
            ' rooms fails even if one of them was rejected.
            If m_blnOnlyOneRoom Then
                If intSelectedCount = 1 Then
                    m_strSelectRoomNos = strMessage
                    m_blnUpdateFlag = True
                    Me.Close()
                Else
                    MsgBox("只能选择一个房间,请选择要操作的房间！", MsgBoxStyle.Exclamation, "提示")
                    Button2.Enabled = True
                End If
            Else
                m_strSelectRoomNos = strMessage
                m_blnUpdateFlag = True
                Me.Close()
            End If
        Else
            ' Reached when every selected room was rejected.
            MsgBox("请选择要操作的房间！", MsgBoxStyle.Exclamation, "提示")
            Button2.Enabled = True
        End If
        Exit Sub
' Enables the button again after an error, so the user can retry.
ErrorHandler:
        Button2.Enabled = True
        Err.Clear()
    End Sub


End Class
