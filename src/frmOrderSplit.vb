''' <summary>
''' A dialog that moves the listed rooms of an order into another order. Before showing it, the
''' caller sets m_strOldOrderNo and m_strBListNoTemp, a comma-separated list of ListNo values. On
''' load, RefreshCheckInRoomList fills ListView1 with those rooms of the old order and gathers their
''' room numbers for the log. The confirm button, or F1, runs the TR_OrderRoomSplit procedure with
''' the whole list. It then reads the new order number back from the first listed room. After the
''' form closes, the caller can read m_strNewOrderNo and m_blnUpdateFlag, which is True only when a
''' split went through.
''' </summary>
Public Class frmOrderSplit
    ''' <summary>
    ''' Reset to False on load and set True only after the split command succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strOldOrderNo As String            '待拆分的单号
    ''' <summary>
    ''' Comma-separated ListNo values; one leading comma is allowed and stripped, so ",12,15"
    ''' becomes "12,15".
    ''' </summary>
    Public m_strBListNoTemp As String
    Public m_strNewOrderNo As String            '拆分到的新单号
    ''' <summary>
    ''' Room numbers joined by "/", built by RefreshCheckInRoomList and used only in the log text.
    ''' </summary>
    Private m_strSelRoomNo As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strTemp As String, iFind As Integer
        Dim strBListNoTemp As String

        On Error GoTo Err_P

        ' F1 can also reach this handler, so the button doubles as a busy flag. Every early exit
        ' and the error path turn it back on.
        If Not Button1.Enabled Then Exit Sub
        Button1.Enabled = False
        ' An empty list means no rooms of the old order matched the ListNo values, so there is
        ' nothing to split.
        If ListView1.Items.Count < 1 Then
            Button1.Enabled = True
            Exit Sub
        End If
        strBListNoTemp = Trim(m_strBListNoTemp)
        If strBListNoTemp.Length = 0 Then
            Button1.Enabled = True
            Exit Sub
        End If
        If Mid(strBListNoTemp, 1, 1) = "," Then
            strBListNoTemp = Mid(strBListNoTemp, 2)
        End If
        If MsgBox("确实要拆分联房操作吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "拆分联房——提示") <> MsgBoxResult.Yes Then
            Button1.Enabled = True
            Exit Sub
        End If
        ' Takes the first ListNo for the lookup after the split, so "12,15" gives "12" and "12"
        ' gives "12".
        iFind = InStr(strBListNoTemp, ",")
        If iFind > 0 Then
            strTemp = Mid(strBListNoTemp, 1, iFind - 1)
        Else
            strTemp = strBListNoTemp
        End If
        ' The full list goes to the procedure with quotes doubled. If RunCommSql returns False,
        ' the form stays open and nothing is logged.
        sqlstr = "EXECUTE TR_OrderRoomSplit '" & Replace(Trim(m_strOldOrderNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(strBListNoTemp, "'", "''") & "'"
        If Not RunCommSql(sqlstr, True, False, False) Then
            Button1.Enabled = True
            Exit Sub
        End If
        m_strNewOrderNo = ""
        ' ListNo is joined unquoted as a number. After the split, the first room's row carries its
        ' new Order_No. If no row comes back, m_strNewOrderNo stays empty but the split is still
        ' logged and flagged.
        sqlstr = "SELECT Order_No FROM TR_Order_Room_List WHERE ListNo=" & strTemp
        ' mds is a shared dataset that the refresh routine also uses, so it is cleared before
        ' reuse.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        m_strNewOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If
                End If
            End If
        End If
        WriteUsedInform("拆分联房:将单号" & Trim(m_strOldOrderNo) & "中房间:" & m_strSelRoomNo & "拆分联房到单号:" & Trim(m_strNewOrderNo) & "中")
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
' Any runtime error lands here. The error is swallowed, the button is re-enabled and
' m_blnUpdateFlag keeps its value.
Err_P:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmOrderSplit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                ' F1 acts like the confirm button only while it is enabled; Escape closes without
                ' changes.
                If Button1.Enabled Then Button1_Click(sender, e)
            Case Keys.Escape
                Button2_Click(sender, e)
        End Select
    End Sub

    Private Sub frmOrderSplit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Outputs are reset here, so reopening the form starts clean.
        m_strNewOrderNo = ""
        m_strBListNoTemp = Trim(m_strBListNoTemp)
        LabelT1.Text = Trim(m_strOldOrderNo)
        ' Only shown on screen; the number actually saved is read from the database after the
        ' split.
        LabelT2.Text = GetNewOrderNo()
        RefreshCheckInRoomList()
        m_blnUpdateFlag = False
    End Sub

    Private Sub RefreshCheckInRoomList()
        Dim lstSubItem As ListViewItem
        Dim tmStart As Date
        Dim iSel As Integer, iNum As Integer, i As Integer
        Dim strTemp As String

        On Error GoTo Err_P

        m_strSelRoomNo = ""
        iSel = 0
        ' Remembers the selected row so the same position can be reselected after the reload.
        If ListView1.SelectedItems.Count > 0 Then iSel = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        If m_strBListNoTemp.Length = 0 Then Exit Sub
        If Mid(m_strBListNoTemp, 1, 1) = "," Then
            strTemp = Mid(m_strBListNoTemp, 2)
        Else
            strTemp = m_strBListNoTemp
        End If
        ' Turns the list into an OR chain: "12,15" becomes "ListNo=12 OR ListNo=15", placed in
        ' parentheses so the Order_No filter applies to every term.
        strTemp = Replace(strTemp, ",", " OR ListNo=")
        sqlstr = "SELECT ListNo,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Cancel_Date,Sited_Days,Sited_LongFlag,"
        sqlstr = sqlstr & "Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOldOrderNo), "'", "''") & "' AND (ListNo=" & strTemp & ")"
        sqlstr = sqlstr & " ORDER BY Room_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub
        If mds.Tables.Count < 1 Then
            mds.Clear()
            Exit Sub
        End If
        iNum = mds.Tables(0).Rows.Count
        If iNum < 1 Then
            mds.Clear()
            Exit Sub
        End If
        iNum = iNum - 1
        For i = 0 To iNum
            lstSubItem = New ListViewItem
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                lstSubItem.Text = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                m_strSelRoomNo = m_strSelRoomNo & "/" & Trim(mds.Tables(0).Rows(i).Item("Room_No"))
            Else
                lstSubItem.Text = " "
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                lstSubItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                tmStart = mds.Tables(0).Rows(i).Item("SelectRoomTime")
                ' Dropping the first five characters removes the year and slash, leaving "MM/dd
                ' HH:mm".
                lstSubItem.SubItems.Add(Mid(tmStart.ToString("yyyy/MM/dd HH:mm"), 6))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) Then
                tmStart = mds.Tables(0).Rows(i).Item("Cancel_Date")
                lstSubItem.SubItems.Add(Mid(tmStart.ToString("yyyy/MM/dd HH:mm"), 6))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) Then
                lstSubItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            strTemp = " "
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then
                ' States outside 0 to 4 leave the column as a blank.
                Select Case mds.Tables(0).Rows(i).Item("Room_BillState")
                    Case 0
                        strTemp = "预排"
                    Case 1
                        strTemp = "预订"
                    Case 2
                        strTemp = "入住"
                    Case 3
                        strTemp = "退房"
                        ' Checked-out rooms are drawn in blue across the whole row.
                        lstSubItem.ForeColor = Color.Blue
                        lstSubItem.UseItemStyleForSubItems = True
                    Case 4
                        strTemp = "取消"
                End Select
            End If
            lstSubItem.SubItems.Add(strTemp)
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) Then
                lstSubItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("RoomPrice").ToString))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            ' Later flags override earlier ones. A row with both the long-stay and free flags set
            ' shows as free, and a row with none keeps the default.
            strTemp = "日租"
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_LongFlag")) Then
                If mds.Tables(0).Rows(i).Item("Sited_LongFlag") > 0 Then strTemp = "长包"
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_TimeFlag")) Then
                If mds.Tables(0).Rows(i).Item("Sited_TimeFlag") > 0 Then strTemp = "钟点"
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sited_FreeFlag")) Then
                If mds.Tables(0).Rows(i).Item("Sited_FreeFlag") > 0 Then strTemp = "免费"
            End If
            lstSubItem.SubItems.Add(strTemp)
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                lstSubItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_Type")))
            Else
                lstSubItem.SubItems.Add(" ")
            End If
            ' Sub-item 3 (the cancel-date column) carries a tag of "1" for the main room and "0"
            ' otherwise. The main room also gets image 0.
            lstSubItem.SubItems(3).Tag = "0"
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("IsMainRoom")) Then
                If mds.Tables(0).Rows(i).Item("IsMainRoom") > 0 Then
                    lstSubItem.ImageIndex = 0
                    lstSubItem.SubItems(3).Tag = "1"
                End If
            End If
            If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                ' The item tag holds the ListNo, or "0" when it is null.
                lstSubItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
            Else
                lstSubItem.Tag = "0"
            End If
            ListView1.Items.Add(lstSubItem)
        Next
        mds.Clear()
        ' The old selection is restored only if that index still exists after the reload.
        If ListView1.Items.Count > iSel Then ListView1.Items(iSel).Selected = True
        ' Strips the leading "/", so "/101/102" becomes "101/102".
        If m_strSelRoomNo.Length > 1 Then m_strSelRoomNo = Mid(m_strSelRoomNo, 2)
        Exit Sub
' Errors are swallowed, so the list may be only partly filled.
Err_P:
        Err.Clear()
    End Sub
End Class
