''' <summary>
''' Shows the room types of the current chain in ListView1 and lets the user add, edit, delete and
''' print them. Loading is started by a one-shot Timer1 tick after Load, and RefreshType rebuilds
''' the whole list from TR_Room_Type each time. Add and edit open frmRoomTypeEdit as a dialog and
''' reload only when that dialog reports a change through m_blnUpdateFlag. Delete and edit find the
''' record through each item's Tag, which RefreshType fills with ListNo. The query text and result
''' set go through sqlstr and mds, which this class uses but does not declare.
''' </summary>
Public Class frmRoomType

    ''' <summary>
    ''' Closes the form; the Escape key handler also routes through here.
    ''' </summary>
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmRoomType_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then Call Buttonx5_Click(sender, e)
    End Sub

    Private Sub frmRoomType_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Any error while laying out controls, for example from a very small client area, is
        ' cleared and ignored, and the remaining resize steps are skipped.
        On Error GoTo reSizeErr

        ' GroupBox1 stretches to the right edge, and GroupBox2 takes the same width and fills the
        ' height below its top.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ' ListView1 fills GroupBox2 with a margin of 2 pixels on the right and 3 at the bottom.
        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3

        Exit Sub
reSizeErr:
        Err.Clear()
    End Sub

    Private Sub frmRoomType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        ' No data is loaded here; the first Timer1 tick calls RefreshType after Load has returned.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first so the reload runs once per enable rather than on every
        ' interval.
        Timer1.Enabled = False
        Call RefreshType()
    End Sub

    ''' <summary>
    ''' Reloads ListView1 from the database while showing the wait indicator, then tries to reselect
    ''' the row that was selected before.
    ''' </summary>
    Private Sub RefreshType()
        On Error GoTo ErrHandler
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

        ' The delete button is enabled only when GetUserLimits returns True for this key, and the
        ' check is repeated on every refresh.
        If GetUserLimits("men_bar592") Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If

        ' The old selection index is kept so it can be restored. It defaults to 0, so the first
        ' row is selected after a reload even when nothing was selected.
        Dim i As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            i = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        Dim t_listItem As ListViewItem

        sqlstr = "SELECT ListNo,Chain_No,Room_Type,Room_Code,Remarks,Room_Price,Room_PriceT,Room_PriceS,Room_PriceM,Room_PriceL,Room_Service,"
        sqlstr = sqlstr & "Room_BookUpVal,Room_OkVal,Room_OkVal1,Room_OkVal2,Room_OkVal3,Bed_Count,Time_HourNum,Time_HourAdd,Time_UseFlag,DispotVal FROM TR_Room_Type"
        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = sqlstr & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By Room_Type ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lngCount As Long = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The loop runs over indexes 0 to Count-1; with 3 rows, leftI takes 0, 1 and
                    ' 2.
                    lngCount = lngCount - 1
                    Dim leftI As Long
                    For leftI = 0 To lngCount
                        ' Sub-items are appended in a fixed order: code, beds, the five price
                        ' fields, the four OkVal fields, service, book-up, time flag, hour fields,
                        ' DispotVal and remarks. Adding or moving one shifts every later column. A
                        ' null field becomes a single space.
                        t_listItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_Type")) Then
                            ' Only Room_Type is trimmed. The other fields are shown as the
                            ' database returns them.
                            t_listItem.Text = Trim(mds.Tables(0).Rows(leftI).Item("Room_Type"))
                        Else
                            t_listItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_Code")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_Code"))
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Bed_Count")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Bed_Count").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_Price")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_Price").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_PriceT")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_PriceT").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_PriceS")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_PriceS").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_PriceM")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_PriceM").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_PriceL")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_PriceL").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_OkVal")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_OkVal").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_OkVal1")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_OkVal1").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_OkVal2")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_OkVal2").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_OkVal3")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_OkVal3").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_Service")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_Service").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Room_BookUpVal")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Room_BookUpVal").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Time_UseFlag")) Then
                            ' The flag is shown as a check mark when greater than zero, and as X
                            ' when zero, negative or null.
                            If mds.Tables(0).Rows(leftI).Item("Time_UseFlag") > 0 Then
                                t_listItem.SubItems.Add("√")
                            Else
                                t_listItem.SubItems.Add("X")
                            End If
                        Else
                            t_listItem.SubItems.Add("X")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Time_HourNum")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Time_HourNum").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Time_HourAdd")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Time_HourAdd").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("DispotVal")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("DispotVal").ToString)
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("Remarks")) Then
                            t_listItem.SubItems.Add(mds.Tables(0).Rows(leftI).Item("Remarks"))
                        Else
                            t_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(leftI).Item("ListNo")) Then
                            ' Tag holds ListNo as a trimmed string, or "0" when it is null. Edit
                            ' passes it on, and delete converts it to the key of its DELETE.
                            t_listItem.Tag = Trim(mds.Tables(0).Rows(leftI).Item("ListNo").ToString)
                        Else
                            t_listItem.Tag = "0"
                        End If
                        ListView1.Items.Add(t_listItem)
                    Next
                End If
            End If
            ' The shared result set is emptied once the rows have been copied into the list.
            mds.Clear()
        End If

        ' The old index is reselected only if it still exists; if index 5 was selected and 4 rows
        ' came back, nothing is selected.
        If ListView1.Items.Count > i Then
            ListView1.Items(i).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        t_listItem = Nothing
        Exit Sub
' On any error the wait indicator is closed and the error is silently cleared, so the list may be
' left partly filled.
ErrHandler:
        t_listItem = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshType()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' A new record is requested with an empty list number and name. The list is reloaded only
        ' when the editor sets m_blnUpdateFlag.
        Dim frmEdit As New frmRoomTypeEdit
        frmEdit.m_strListNo = ""
        frmEdit.m_strTypeName = ""
        frmEdit.m_blnNewFlag = True
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag Then
            Call RefreshType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Editing requires a selected row; otherwise a message is shown and nothing opens.
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的房型信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim frmEdit As New frmRoomTypeEdit
        frmEdit.m_blnNewFlag = False
        frmEdit.m_strTypeName = Trim(ListView1.SelectedItems(0).Text)
        ' The row's Tag, which is the ListNo from RefreshType, identifies the record for the
        ' editor.
        frmEdit.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag Then
            Call RefreshType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHandler
        Dim strTypeText, strTypeValue As String
        If ListView1.SelectedItems.Count > 0 Then
            strTypeText = Trim(ListView1.SelectedItems(0).Text)
            strTypeValue = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的客房类型！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' A row whose Room_Type was null shows " ", which trims to "", so it is treated the same
        ' as no selection and cannot be deleted here.
        If Trim(strTypeText) = "" Then
            MsgBox("请选择要删除的客房类型！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        ' Any answer other than Yes cancels the delete.
        If MsgBox("确实要删除选择的客房类型信息吗？" & Chr(13) & Chr(13) & _
                  "一旦删除,该客房类型下的所有客房信息将自动删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' CLng makes the key numeric before it is put into the SQL. A Tag that is not numeric
        ' raises an error that the handler below reports.
        sqlstr = "Delete From TR_Room_Type WHERE ListNo=" & CLng(Trim(strTypeValue)).ToString()
        ' The list is reloaded and the delete is logged with its ListNo and type name only when
        ' RunCommSql returns True.
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call RefreshType()
            Call WriteUsedInform("删除客房类型:" & strTypeValue & "|" & strTypeText)
        End If
        Exit Sub
ErrHandler:
        ' Errors here are shown to the user with their description, unlike in RefreshType, where
        ' they are hidden.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row edits it only while ButtonX2 is enabled, so it follows the same
        ' rule as the button.
        If ButtonX2.Enabled Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frmPrint As New frmListViewPrintSet
        ' The print dialog receives ListView1 itself, so it prints the rows as they are currently
        ' shown.
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = "客房类型信息"
        ' The subtitle combines the chain number and name, the user name and the current time from
        ' Now.
        frmPrint.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        frmPrint = Nothing
    End Sub

End Class
