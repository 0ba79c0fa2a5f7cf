' Shows the buildings of the current chain in ListView1 and lets the user add, edit, delete and
' print them. Loading waits for the first Timer1 tick after Load. That tick fills the list through
' RefreshChain and enables ButtonX3 only when GetUserLimits grants "men_bar591". Add and edit open
' frmBuildEdit modally and reload only if it sets m_blnUpdateFlag. Delete runs SQL itself and then
' reloads. Each list item keeps its ListNo in Tag, which edit and delete read back as the record
' key.
Imports HotelRoomT6.mdlDataBase
Imports HotelRoomT6.mdlPublic

Public Class frmBuild
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub
    Private Sub frmBuild_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as ButtonX5.
        If e.KeyCode = Keys.Escape Then
            Buttonx5_Click(sender, e)
        End If
    End Sub
    Private Sub frmBuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        ' Loading is left to the timer so the form can appear before the remote query runs.
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer turns itself off first, so the load and permission check happen once.
        Timer1.Enabled = False
        RefreshChain()
        If GetUserLimits("men_bar591") = True Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If
    End Sub
    Private Sub RefreshChain()
        On Error GoTo ErrHand
        Dim li As Long, intIndex As Integer
        Dim Item As System.Windows.Forms.ListViewItem
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        intIndex = 0
        ' The position of the selected row is kept, not its key, so after a reload the row at that
        ' index is selected, even if it is now a different building.
        If ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = ("SELECT ListNo,BuildName,Remarks FROM TR_Build WHERE Chain_No='" + Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") + "'")
        sqlstr = sqlstr + (" Order By BuildName ASC")
        mds = GetDateSet(sqlstr, True, False)
        If (Not (mds) Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                With mds.Tables(0)
                    If (.Rows.Count > 0) Then
                        For li = 0 To .Rows.Count - 1
                            Item = New System.Windows.Forms.ListViewItem
                            If Not IsDBNull(.Rows(li).Item("BuildName")) Then
                                Item.Text = Trim$(CStr(.Rows(li).Item("BuildName")))
                            Else
                                ' A null name becomes a single space, so the row still shows and
                                ' the Remarks subitem stays in its column.
                                Item.Text = " "
                            End If
                            If Not IsDBNull(.Rows(li).Item("Remarks")) Then
                                Item.SubItems.Add(.Rows(li).Item("Remarks"))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(.Rows(li).Item("ListNo")) Then
                                Item.Tag = Trim$(.Rows(li).Item("ListNo").ToString)
                            Else
                                ' A null ListNo is stored as "0", which the delete handler turns
                                ' into ListNo=0.
                                Item.Tag = "0"
                            End If
                            ListView1.Items.Add(Item)
                        Next li
                    End If
                End With
            End If
            ' The rows have already been copied into ListView items, so the data set is emptied
            ' here.
            mds.Clear()
        End If

        ' If the list has shrunk, nothing is selected. For example, if index 3 was selected and
        ' only 2 rows come back, the selection stays empty.
        If ListView1.Items.Count > intIndex Then ListView1.Items.Item(intIndex).Selected = True
        UcWaiterFor1.CloseWaitFor()
        Item = Nothing
        Exit Sub
' Any error during loading is shown in a message. The wait indicator is still closed, and
' the list keeps whatever rows were added before the failure.
ErrHand:
        Item = Nothing
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        RefreshChain()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim dlgNew As frmBuildEdit
        dlgNew = New frmBuildEdit
        ' An empty key and name with m_blnNewFlag set to True open the dialog in add mode.
        dlgNew.m_strListNo = ""
        dlgNew.m_strBuildName = ""
        dlgNew.m_blnNewFlag = True
        dlgNew.ShowDialog()
        If dlgNew.m_blnUpdateFlag = True Then
            RefreshChain()
        End If
        dlgNew.Dispose()
        dlgNew = Nothing
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的楼栋信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim dlgEdit As frmBuildEdit
        dlgEdit = New frmBuildEdit
        dlgEdit.m_blnNewFlag = False
        dlgEdit.m_strBuildName = Trim$(ListView1.SelectedItems(0).Text)
        ' The record key comes from Tag, not from the displayed text.
        dlgEdit.m_strListNo = Trim$(CStr(ListView1.SelectedItems(0).Tag))
        dlgEdit.ShowDialog()
        If dlgEdit.m_blnUpdateFlag = True Then
            RefreshChain()
        End If
        dlgEdit.Dispose()
        dlgEdit = Nothing
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHand

        Dim m_strBuildClassName As String, m_strListNo As String
        If ListView1.SelectedItems.Count > 0 Then
            m_strBuildClassName = Trim$(ListView1.SelectedItems(0).Text)
            m_strListNo = Trim$(CStr(ListView1.SelectedItems(0).Tag))
        Else
            MsgBox("请选择要删除的楼栋信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' A row with a null name was shown as " ", which trims to "", so it is rejected here and
        ' cannot be deleted from this form.
        If Trim$(m_strBuildClassName) = "" Then
            MsgBox("请选择要删除的楼栋信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的楼栋信息吗？" & vbCr & vbCr & "一旦删除,该楼栋下的所有客房信息自动删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub

        ' Val turns the Tag text into a number. Val("12") gives 12, and text that does not start
        ' with a digit gives 0.
        sqlstr = ("Delete From TR_Build WHERE ListNo=" & Val(m_strListNo))
        ' The reload and the usage log entry happen only when RunCommSql returns True.
        If RunCommSql(sqlstr, True, False, False) = True Then
            RefreshChain()
            Call WriteUsedInform("删除楼栋信息:" & m_strListNo & "|" & m_strBuildClassName)
        End If
        Exit Sub
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking edits only while the edit button is enabled.
        If ButtonX2.Enabled = True Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim dlgPrintSet As HotelRoomT6.frmListViewPrintSet
        dlgPrintSet = New HotelRoomT6.frmListViewPrintSet
        ' The dialog gets the list view itself, so it prints the rows as currently loaded. The
        ' subtitle joins the chain number and name, then the operator's name.
        dlgPrintSet.m_objListView = ListView1
        dlgPrintSet.m_strReportTitle = "楼栋信息"
        dlgPrintSet.m_strReportSubTitle = "分店:" & Trim$(main_ParamList.m_strCurrentChainNo) & "|" & Trim$(main_ParamList.m_strCurrentChainName) & ",操作员:" & Trim$(main_ParamList.m_strUserName)
        dlgPrintSet.ShowDialog()
        dlgPrintSet.Dispose()
        dlgPrintSet = Nothing
    End Sub
End Class
