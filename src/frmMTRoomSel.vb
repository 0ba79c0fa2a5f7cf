''' <summary>
''' Lets the user pick one meeting room for a chosen date and hands the pick back through public
''' fields. On load it fills the type filter, then lists the current chain's rooms with three state
''' columns worked out for the selected date. The refresh button reruns that listing with the
''' current type and search text. Choosing a row by button, double-click or F1 copies the room
''' number and name into the public fields, sets the update flag and closes. Escape or the exit
''' button closes without setting the flag, so callers set the default day before showing the form
''' and read the flag and fields after it closes.
''' </summary>
Public Class frmMTRoomSel

    ''' <summary>
    ''' The year 2001 marks "no default given": Load replaces any date in that year with today, so
    ''' the initial #1/1/2001# shows today's date.
    ''' </summary>
    Public m_datDefDay As DateTime = #1/1/2001#
    ''' <summary>
    ''' Load sets this False and only a successful selection sets it True, so the caller can tell a
    ''' chosen room from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Taken from the selected row's main text; Load resets it and the name to empty.
    ''' </summary>
    Public m_strSelRoomNo As String
    Public m_strSelRoomName As String

    Private Sub frmMTRoomSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 goes through the same selection path as the button, but only while that button is
            ' enabled.
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ButtonX3_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '----刷新会议时间表记录
        Call RefreshRoomList()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '------选择会议室
        On Error GoTo DefaultSelErr
        ' With no rows or no selection the handler leaves without touching the fields or the flag,
        ' so the form stays open.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        m_strSelRoomNo = Trim(ListView1.SelectedItems(0).Text)
        ' Sub-item 1 holds the trimmed room name, matching the order in which RefreshRoomList adds
        ' sub-items.
        m_strSelRoomName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Me.m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
DefaultSelErr:
        ' Any error here is discarded; the flag keeps its earlier value and the form stays open.
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        '-------退出
        Me.Close()
    End Sub

    Private Sub frmMTRoomSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_strSelRoomNo = ""
        m_strSelRoomName = ""
        If m_datDefDay.Year = 2001 Then
            DateTime1.Value = Now.Date
        Else
            DateTime1.Value = m_datDefDay.Date
        End If

        ' The type list is filled first because it sets the combo text to the all-types entry,
        ' which RefreshRoomList then reads as "no type filter".
        Call IntRoomTypeList()
        Call RefreshRoomList()

        '-----是否根据流水号进行处理
        m_blnUpdateFlag = False

    End Sub

    Private Sub IntRoomTypeList()
        On Error GoTo DefaultSelErr
        Dim intListNo As Integer
        Dim strBuildName As String
        Dim strLKName As String
        Dim lngRsl As Long

        ComboBox1.Items.Clear()
        '-----类型列表
        ComboBox1.Items.Add("<所有类型>")

        ' MRID is the constant 2 for every row, so the ordering comes down to ListNo. Types of the
        ' current chain and those with an empty Chain_No both appear, and single quotes in the
        ' chain number are doubled before being embedded.
        SqlStr = "SELECT 2 As MRID,ListNo,Item_Name AS BuildName FROM TR_Basic_Item WHERE" & _
                 " (Item_Type = '会议室类型') AND (Chain_No = '" & _
                 Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No = '')"

        SqlStr = SqlStr & " Order By MRID,ListNo ASC"
        mds = GetDateSet(SqlStr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngRsl = mds.Tables(0).Rows.Count
                If lngRsl > 0 Then
                    lngRsl -= 1
                    '-----增加类型
                    For i As Long = 0 To lngRsl
                        intListNo = mds.Tables(0).Rows(i).Item("MRID")
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            strLKName = Trim(mds.Tables(0).Rows(i).Item("ListNo"))
                        Else
                            strLKName = ""
                        End If
                        ' Only rows with a non-null name become combo entries; MRID and ListNo are
                        ' read but do not change what is listed.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BuildName")) = False Then
                            strBuildName = Trim(mds.Tables(0).Rows(i).Item("BuildName"))
                            ComboBox1.Items.Add(strBuildName)
                        Else
                            strBuildName = ""
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        '-----显示<所有>
        ComboBox1.Text = "<所有类型>"
        Exit Sub
DefaultSelErr:
        ' An error stops the filling partway; entries already added remain.
        Err.Clear()
    End Sub

    Private Sub RefreshRoomList()
        On Error GoTo DefaultSelErr

        Dim strDateTime As String
        Dim strBuildNo As String
        Dim strStr As String
        Dim lngCount As Long
        Dim i As Long
        Dim item As ListViewItem
        Dim intState As Integer
        Dim intSlIndex As Integer

        '-----显示时间的格式
        Dim dateTimeValue As DateTime = DateTime1.Value
        ' The date is passed to the database as yyyy-MM-dd text.
        strDateTime = dateTimeValue.ToString("yyyy-MM-dd")

        '-----选择的区域客房
        strBuildNo = Trim(ComboBox1.Text)
        ' The all-types entry maps to an empty type, which skips the MT_Type condition below.
        If strBuildNo = "<所有类型>" Then strBuildNo = ""

        '-----记录最后选择位置
        intSlIndex = 0
        ' Index of the current selection, taken before the list is cleared, or 0 when nothing is
        ' selected.
        If ListView1.SelectedItems.Count > 0 Then
            intSlIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' The same function is called three times per room with third argument 0, 1 and 2, giving
        ' RunState1 to RunState3. Each call gets the current chain number and the chosen date.
        sqlstr = "SELECT a.ListNo,a.MT_RoomNo,a.MT_Name,a.MT_Type,a.Remarks," & _
                 "dbo.MTF_GetRoomIsFree('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & _
                 "','" & strDateTime & "',0,a.MT_RoomNo) As RunState1,"

        sqlstr = sqlstr & "dbo.MTF_GetRoomIsFree('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & _
                 "','" & strDateTime & "',1,a.MT_RoomNo) As RunState2,"

        sqlstr = sqlstr & "dbo.MTF_GetRoomIsFree('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & _
                 "','" & strDateTime & "',2,a.MT_RoomNo) As RunState3"

        ' Rooms are limited to buildings of the current chain through the join on MT_BListNo.
        sqlstr = sqlstr & " FROM MT_Room_Inform a,TR_Build b WHERE a.MT_BListNo=b.ListNo" & _
                          " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        If strBuildNo.Length > 0 Then
            sqlstr = sqlstr & " And a.MT_Type='" & Replace(strBuildNo, "'", "''") & "'"
        End If

        strStr = Trim(TextBox1.Text)
        If strStr.Length > 0 Then
            ' The search text matches an exact room number or any part of the name or remarks. For
            ' example, "12" finds room 12 and any room whose name or remarks contain 12.
            sqlstr = sqlstr & " And (a.MT_RoomNo='" & Replace(strStr, "'", "''") & "' Or a.MT_Name Like '%" & _
                     Replace(strStr, "'", "''") & "%' Or a.Remarks Like '%" & Replace(strStr, "'", "''") & "%')"
        End If

        sqlstr = sqlstr & " Order By a.MT_RoomNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount -= 1
                    For i = 0 To lngCount
                        '*****开始加入项目
                        item = New ListViewItem()

                        ' Null columns become a single space, so each row gets the same number of
                        ' sub-items. The order number, name, type, three states, remarks is what
                        ' ButtonX2_Click relies on for SubItems(1).
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MT_RoomNo")) = False Then
                            item.Text = mds.Tables(0).Rows(i).Item("MT_RoomNo")
                        Else
                            item.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MT_Name")) = False Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MT_Name")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MT_Type")) = False Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MT_Type")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        '------上午
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RunState1")) = False Then
                            intState = mds.Tables(0).Rows(i).Item("RunState1")
                        Else
                            intState = 0
                        End If
                        ' State 1 shows 预订, state 2 shows 接待, and null or any other value leaves
                        ' the column blank. The next two blocks map RunState2 and RunState3 the
                        ' same way.
                        If intState = 1 Then
                            strStr = "预订"
                        ElseIf intState = 2 Then
                            strStr = "接待"
                        Else
                            strStr = " "
                        End If
                        item.SubItems.Add(strStr)

                        '------下午
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RunState2")) = False Then
                            intState = mds.Tables(0).Rows(i).Item("RunState2")
                        Else
                            intState = 0
                        End If
                        If intState = 1 Then
                            strStr = "预订"
                        ElseIf intState = 2 Then
                            strStr = "接待"
                        Else
                            strStr = " "
                        End If
                        item.SubItems.Add(strStr)

                        '------晚上

                        If IsDBNull(mds.Tables(0).Rows(i).Item("RunState3")) = False Then
                            intState = mds.Tables(0).Rows(i).Item("RunState3")
                        Else
                            intState = 0
                        End If
                        If intState = 1 Then
                            strStr = "预订"
                        ElseIf intState = 2 Then
                            strStr = "接待"
                        Else
                            strStr = " "
                        End If
                        item.SubItems.Add(strStr)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            ' The row's ListNo is kept in Tag, empty when null.
                            item.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo"))
                        Else
                            item.Tag = ""
                        End If

                        ListView1.Items.Add(item)
                        '*****结束加入项目
                    Next
                End If
            End If
            mds.Clear()
        End If
        '----恢复上次的选择位置
        If ListView1.Items.Count > intSlIndex Then
            ' Restores the earlier position by index, not by room. If row 5 was selected and the
            ' new filter returns three rows, no row is selected; with no earlier selection the
            ' first row is chosen whenever the list is not empty.
            ListView1.Items(intSlIndex).Selected = True
        End If
        Exit Sub
DefaultSelErr:
        ' On error the list keeps whatever rows were added, and the selection is not restored.
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click uses the same selection path as the button.
        ButtonX2_Click(sender, e)
    End Sub
End Class
