''' <summary>
''' Edits one TR_AppNews_List record (title, image, order number, text, type, enabled and index
''' flags, end time, chain number) and, for an existing record, manages its TR_AppNews_RoomType
''' child rows. The caller sets m_strListNo and m_blnNewFlag before showing the form. Load then
''' either prefills a blank entry or reads the record through InitChainInform and lists its child
''' rows through RefreshItemList. SaveChainInform builds an INSERT or UPDATE and, on success,
''' Button1 sets m_blnUpdateFlag so the caller knows to reload. Child rows are added or edited in
''' frmChainAppSetB1 dialogs or deleted here, each followed by a list reload, with all queries going
''' through the shared sqlstr and mds.
''' </summary>
Public Class frmChainAppSetB
    ''' <summary>
    ''' Joined unquoted into WHERE clauses, so it must hold numeric text; also passed to child
    ''' dialogs as their AListNo.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Reset to False on load and set True only after a successful save; the caller reads it after
    ''' the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Must be set before Load: it picks INSERT or UPDATE and decides whether the room-type buttons
    ''' work.
    ''' </summary>
    Public m_blnNewFlag As Boolean

    Private Sub frmChainAppSetB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts like Close; F1 acts like Save, but only while Button1 is enabled.
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainAppSetB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to ErrHand and is cleared, so the form still opens with whatever
        ' was filled before the failure.
        On Error GoTo ErrHand
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        ' Chain number defaults from the global current chain; InitChainInform overwrites it for
        ' an existing record.
        TextBoxX7.Text = Trim(main_ParamList.m_strCurrentChainNo)
        CheckBoxX1.Checked = True
        CheckBoxX2.Checked = False
        ' Default end time is sixty days after opening; it stays when an existing record has a
        ' null EndTime.
        DateTime1.Value = Now.AddDays(60)
        Option1.Checked = True
        ' New records show the current user and clock only for display: the INSERT takes time from
        ' GETDATE() and never reads TextBoxX4 or TextBoxX5. Room-type buttons stay off because no
        ' ListNo exists yet to link child rows to.
        If m_blnNewFlag Then
            TextBoxX4.Text = Trim(main_ParamList.m_strUserName)
            TextBoxX5.Text = Trim(Now.ToString("yyyy-MM-dd HH:mm"))
            ButtonX1.Enabled = False
            ButtonX2.Enabled = False
            ButtonX3.Enabled = False
        Else
            ButtonX1.Enabled = True
            ButtonX2.Enabled = True
            ButtonX3.Enabled = True
            Call InitChainInform()
            Call RefreshItemList()
        End If
        ' Cleared after loading so that only a save in this session reports a change.
        m_blnUpdateFlag = False
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub InitChainInform()
        On Error GoTo ErrHand
        Dim intTemp As Integer
        ' ListNo is concatenated without quotes, relying on m_strListNo being numeric.
        sqlstr = "SELECT * FROM TR_AppNews_List WHERE ListNo=" & m_strListNo
        ' mds is shared with RefreshItemList, so it is emptied before being replaced.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' With no matching row, the defaults set in Load stay in place.
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) = False Then
                        TextBoxX5.Text = CDate(mds.Tables(0).Rows(0)("TradeTime")).ToString("yyyy-MM-dd HH:mm")
                    Else
                        TextBoxX5.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) = False Then
                        TextBoxX4.Text = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                    Else
                        TextBoxX4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("News_Title")) = False Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0)("News_Title"))
                    Else
                        TextBoxX1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("News_Img")) = False Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0)("News_Img"))
                    Else
                        TextBoxX2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("OrderID")) = False Then
                        TextBoxX3.Text = Trim(mds.Tables(0).Rows(0)("OrderID").ToString)
                    Else
                        TextBoxX3.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("News_Text")) = False Then
                        TextBoxX6.Text = Trim(mds.Tables(0).Rows(0)("News_Text"))
                    Else
                        TextBoxX6.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Chain_No")) = False Then
                        TextBoxX7.Text = Trim(mds.Tables(0).Rows(0)("Chain_No"))
                    Else
                        TextBoxX7.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("News_Type")) = False Then
                        intTemp = mds.Tables(0).Rows(0)("News_Type")
                    Else
                        intTemp = 0
                    End If
                    ' Zero selects Option1 and any other value selects Option2; saving writes back
                    ' 0 or 1, so a stored 3 would be saved as 1.
                    If intTemp = 0 Then
                        Option1.Checked = True
                        Option2.Checked = False
                    Else
                        Option2.Checked = True
                        Option1.Checked = False
                    End If
                    ' Each checkbox is cleared first and set only for values above zero; a stored
                    ' -1 leaves it unchecked.
                    CheckBoxX1.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("Enabled")) = False Then
                        If mds.Tables(0).Rows(0)("Enabled") > 0 Then
                            CheckBoxX1.Checked = True
                        End If
                    End If
                    CheckBoxX2.Checked = False
                    If IsDBNull(mds.Tables(0).Rows(0)("IndexFlg")) = False Then
                        If mds.Tables(0).Rows(0)("IndexFlg") > 0 Then
                            CheckBoxX2.Checked = True
                        End If
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("EndTime")) = False Then
                        DateTime1.Value = mds.Tables(0).Rows(0)("EndTime")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Function SaveChainInform() As Boolean
        On Error GoTo ErrHand
        Dim iDisplay As Integer
        Dim iValid As Integer
        Dim iCateNo As Integer
        Dim iType As Integer
        ' Stays False on validation failure, on a failed command, or on any error caught by
        ' ErrHand.
        SaveChainInform = False
        ' StringToLong result is narrowed by CInt; a value beyond Integer range raises an error,
        ' reaches ErrHand, and the save quietly returns False.
        iCateNo = CInt(main_ParamList.StringToLong(TextBoxX3.Text))
        If Option1.Checked Then
            iType = 0
        Else
            iType = 1
        End If
        If CheckBoxX1.Checked Then
            iValid = 1
        Else
            iValid = 0
        End If
        If CheckBoxX2.Checked Then
            iDisplay = 1
        Else
            iDisplay = 0
        End If
        ' Title and text are required after trimming; an empty one shows a 2500 ms toast, focuses
        ' the field and returns False before any SQL runs.
        If Trim(TextBoxX1.Text).Length = 0 Then
            ShowTostMessage(Me, "标题不能未空请输入标题内容！", 2500, True)
            TextBoxX1.Focus()
            Exit Function
        End If
        If Trim(TextBoxX6.Text).Length = 0 Then
            ShowTostMessage(Me, "内容不能未空请输入优惠内容！", 2500, True)
            TextBoxX6.Focus()
            Exit Function
        End If
        If m_blnNewFlag Then
            ' Server time comes from GETDATE(), author from the current user and chain from the
            ' global current chain, not from TextBoxX7. Single quotes in text are doubled, and
            ' EndTime is sent to the minute.
            sqlstr = "INSERT INTO TR_AppNews_List(TradeTime,TradeMan,News_Title,News_Img,OrderID,News_Text,News_Type,Enabled,EndTime,Chain_No,IndexFlg) VALUES(GETDATE()," _
                      & "'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'" _
                      & ",'" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'" _
                      & ",'" & Replace(Trim(TextBoxX2.Text), "'", "''") & "'" _
                      & "," & Trim(iCateNo.ToString) & "" _
                      & ",'" & Replace(Trim(TextBoxX6.Text), "'", "''") & "'" _
                      & "," & Trim(iType.ToString) & "" _
                      & "," & Trim(iValid.ToString) & "" _
                      & ",'" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'" _
                      & ",'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" _
                      & "," & Trim(iDisplay.ToString) & "" _
                      & ")"
            ' The usage log is written only after the command succeeds.
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("手机参数:添加优惠活动信息,标题:" & Trim(TextBoxX1.Text))
                Return True
            End If
        Else
            ' UPDATE leaves TradeTime, TradeMan and Chain_No as stored; only the editable fields
            ' and flags change.
            sqlstr = "UPDATE TR_AppNews_List SET News_Title='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'" _
                     & ",News_Img='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "'" _
                     & ",OrderID=" & Trim(iCateNo.ToString) & "" _
                     & ",News_Text='" & Replace(Trim(TextBoxX6.Text), "'", "''") & "'"
            sqlstr = sqlstr & ",News_Type=" & Trim(iType.ToString) & "" _
                     & ",Enabled=" & Trim(iValid.ToString) & "" _
                     & ",EndTime='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "'"
            sqlstr = sqlstr & ",IndexFlg=" & Trim(iDisplay.ToString) & "" _
                     & " WHERE ListNo=" & Trim(m_strListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("手机参数:修改优惠活动信息,标题:" & Trim(TextBoxX1.Text))
                Return True
            End If
        End If
        Exit Function
ErrHand:
        Err.Clear()
    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' On failure the form stays open so the user can correct the input.
        If SaveChainInform() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter walks focus through title, image, order number and text, skipping a disabled target.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX2.Enabled Then TextBoxX2.Focus()
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX3.Enabled Then TextBoxX3.Focus()
        End If
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX6.Enabled Then TextBoxX6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the child list from the database and restores the selection by position.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo ErrHand
        Dim iCount As Integer
        Dim intRoomNum As Integer
        Dim dblDeposit As Double
        iCount = 0
        ' The selection is remembered by index, not by ListNo. Deleting index 3 of four rows
        ' leaves three rows, so nothing is reselected; deleting index 1 selects the row that moved
        ' up.
        If ListView1.SelectedItems.Count > 0 Then
            iCount = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Rows are sorted by Room_Type, so after an edit a different row can land at the
        ' remembered index.
        sqlstr = "SELECT * FROM TR_AppNews_RoomType WHERE AListNo=" & Trim(m_strListNo)
        sqlstr = sqlstr & " ORDER BY Room_Type ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim lvItem As ListViewItem
                Dim i As Integer
                Dim iCount1 As Integer
                iCount1 = mds.Tables(0).Rows.Count
                If iCount1 > 0 Then
                    iCount1 = iCount1 - 1
                    For i = 0 To iCount1
                        lvItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) = False Then
                            lvItem.Text = Trim(mds.Tables(0).Rows(i)("Room_Type"))
                        Else
                            ' A single space keeps columns aligned when a value is null.
                            lvItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) = False Then
                            dblDeposit = mds.Tables(0).Rows(i)("RoomPrice")
                            lvItem.SubItems.Add(Trim(dblDeposit.ToString))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("RoomCount")) = False Then
                            intRoomNum = mds.Tables(0).Rows(i)("RoomCount")
                            lvItem.SubItems.Add(Trim(intRoomNum.ToString))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        ' States 0, 1 and 2 each map to their own label and null counts as 0; any
                        ' other value adds no status column.
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemState")) = False Then
                            intRoomNum = mds.Tables(0).Rows(i)("ItemState")
                            If intRoomNum = 0 Then
                                lvItem.SubItems.Add("有效")
                            ElseIf intRoomNum = 1 Then
                                lvItem.SubItems.Add("满房")
                            ElseIf intRoomNum = 2 Then
                                lvItem.SubItems.Add("停用")
                            End If
                        Else
                            lvItem.SubItems.Add("有效")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            ' Tag carries the child ListNo used by edit and delete, or "0" when
                            ' null.
                            lvItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            lvItem.Tag = "0"
                        End If
                        ListView1.Items.Add(lvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > iCount Then
            ListView1.Items.Item(iCount).Selected = True
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrHand
        Dim blnFlag As Boolean
        ' A new child row gets the parent as AListNo and "0" as its own ListNo.
        Dim frmFrom As New frmChainAppSetB1
        blnFlag = False
        frmFrom.m_blnNewFlag = True
        frmFrom.m_strAListNo = Trim(m_strListNo)
        frmFrom.m_strListNo = "0"
        frmFrom.ShowDialog()
        ' The flag is read before Dispose, and the list reloads only if the dialog saved.
        If frmFrom.m_blnUpdateFlag Then blnFlag = True
        frmFrom.Dispose()
        frmFrom = Nothing
        If blnFlag Then
            Call RefreshItemList()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand
        Dim blnFlag As Boolean
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                blnFlag = False
                Dim frmFrom As New frmChainAppSetB1
                frmFrom.m_blnNewFlag = False
                frmFrom.m_strAListNo = Trim(m_strListNo)
                ' The selected row's Tag identifies which child record the dialog loads.
                frmFrom.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                frmFrom.ShowDialog()
                If frmFrom.m_blnUpdateFlag Then blnFlag = True
                frmFrom.Dispose()
                frmFrom = Nothing
                If blnFlag Then
                    Call RefreshItemList()
                End If
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHand
        Dim strListNo As String
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strListNo = "0"
                strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                ' Deletion runs only after the user confirms.
                If MsgBox("确实要删除选择的项目吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    sqlstr = "DELETE FROM TR_AppNews_RoomType WHERE ListNo=" & strListNo
                    If RunCommSql(sqlstr, True, False, False) Then
                        ' The log takes the item text before RefreshItemList clears the list.
                        Call WriteUsedInform("修改优惠活动:删除房型项目" & Trim(ListView1.SelectedItems(0).Text))
                        Call RefreshItemList()
                    End If
                End If
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-click uses the same edit path as ButtonX2, including its selection checks.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonX2_Click(sender, e)
    End Sub
End Class
