''' <summary>
''' Lists the lend-out items of the current chain in ListView1 and lets the user add, edit, delete
''' and print them. Loading is deferred: Load only starts Timer1, whose first tick stops the timer
''' and calls RefreshType, the one routine that rebuilds the list from TR_LendOut_Item. Add and edit
''' open frmLendOutItemEdit modally and reload only when that form reports a change. Each row keeps
''' its ListNo in Tag, and that value is what edit and delete pass on to identify the record.
''' </summary>
Public Class frmLendOutItem

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    Private Sub frmLendOutItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape is routed through the close button's handler, so both paths close the form the
        ' same way.
        If e.KeyCode = Keys.Escape Then Buttonx5_Click(sender, e)
    End Sub

    Private Sub frmLendOutItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error raised while sizing the controls is cleared here, so resizing never shows a
        ' message box.
        On Error GoTo err_Renamed
        ' GroupBox2 takes GroupBox1's width and fills the remaining height, and the list then
        ' fills GroupBox2 with a small inner margin.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmLendOutItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' The timer runs once, because its tick handler disables it before loading, so the list is
        ' filled after Load has returned.
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        RefreshType()
    End Sub

    Private Sub RefreshType()
        Dim lngCount As Long, lngIndex As Long
        Dim itmX As ListViewItem, dblValue As Double
        Dim lngSelect As Integer
        Dim strFreeFlag As String
        On Error GoTo err_Renamed1
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected index is remembered before clearing so that the same position can be
        ' reselected after reloading. It falls back to row 0 when nothing was selected.
        lngSelect = 0
        If ListView1.SelectedItems.Count > 0 Then lngSelect = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        ' Single quotes in the chain number are doubled so that they cannot end the SQL string
        ' literal early.
        sqlstr = "SELECT * FROM TR_LendOut_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr + " Order By ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' A missing data set, no table or no rows jumps to the normal cleanup label, so an empty
        ' result leaves an empty list without showing an error.
        If mds Is Nothing Then GoTo err_Renamed
        If mds.Tables.Count <= 0 Then GoTo err_Renamed
        lngCount = mds.Tables(0).Rows.Count
        If lngCount <= 0 Then GoTo err_Renamed


        For lngIndex = 0 To lngCount - 1
            itmX = New ListViewItem()
            '增加物品名称
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ItemName")) Then
                itmX.Text = Trim(mds.Tables(0).Rows(lngIndex)("ItemName"))
            Else
                ' A null cell becomes a single space rather than being skipped. Each row therefore
                ' keeps the same number of subitems, in this column order: name, spell code,
                ' price, stock, lent, free flag, rental price.
                itmX.Text = " "
            End If

            '拼音简码
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ItemSpell")) Then
                itmX.SubItems.Add(mds.Tables(0).Rows(lngIndex)("ItemSpell"))
            Else
                itmX.SubItems.Add(" ")
            End If

            '增加单价
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ItemPrice")) Then
                dblValue = CType(mds.Tables(0).Rows(lngIndex)("ItemPrice"), Double)
                itmX.SubItems.Add(dblValue.ToString())
            Else
                itmX.SubItems.Add(" ")
            End If

            '增加库存数
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ItemCount")) Then
                dblValue = CType(mds.Tables(0).Rows(lngIndex)("ItemCount"), Double)
                itmX.SubItems.Add(dblValue.ToString())
            Else
                itmX.SubItems.Add(" ")
            End If


            '增加借出数
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("LendCount")) Then
                dblValue = CType(mds.Tables(0).Rows(lngIndex)("LendCount"), Double)
                itmX.SubItems.Add(dblValue.ToString())
            Else
                itmX.SubItems.Add(" ")
            End If

            ' The flag defaults to "X", so a null FreeFlag is shown the same as a zero or negative
            ' one. Only values above 0 show a check mark.
            strFreeFlag = "X"
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("FreeFlag")) Then
                If mds.Tables(0).Rows(lngIndex)("FreeFlag") > 0 Then strFreeFlag = "√"
            End If
            itmX.SubItems.Add(strFreeFlag)

            '增加出租价格
            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ItemValue")) Then
                dblValue = CType(mds.Tables(0).Rows(lngIndex)("ItemValue"), Double)
                itmX.SubItems.Add(dblValue.ToString())
            Else
                itmX.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(lngIndex)("ListNo")) Then
                itmX.Tag = Trim(mds.Tables(0).Rows(lngIndex)("ListNo").ToString())
            Else
                ' Rows with a null ListNo get "0" as their Tag, which edit and delete will then
                ' pass on as the record number.
                itmX.Tag = "0"
            End If
            ListView1.Items.Add(itmX)
        Next lngIndex
err_Renamed:
        If mds IsNot Nothing Then mds.Clear()
        ' Reselection happens only if the old index still exists. For example, if row 5 was
        ' selected and the reload returns 4 rows, nothing is selected.
        If ListView1.Items.Count > lngSelect Then
            ListView1.Items(lngSelect).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        itmX = Nothing
        Exit Sub
' Errors raised during the query or the row building land here. The wait indicator is closed and
' the error text is shown, and any rows added so far stay in the list.
err_Renamed1:
        itmX = Nothing
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshType()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim frmEdit As frmLendOutItemEdit
        frmEdit = New frmLendOutItemEdit()
        frmEdit.m_strListNo = ""
        frmEdit.m_blnNewFlag = True
        frmEdit.ShowDialog()

        ' The edit form sets m_blnUpdateFlag when it has saved something, and a cancelled dialog
        ' skips the reload.
        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmEdit As frmLendOutItemEdit
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的出租物品信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        frmEdit = New frmLendOutItemEdit()
        frmEdit.m_blnNewFlag = False
        ' The record is identified by the ListNo held in Tag, not by the displayed name.
        frmEdit.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmEdit.ShowDialog()

        If frmEdit.m_blnUpdateFlag = True Then
            Call RefreshType()
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Dim StrID, strListNo As String

        On Error GoTo err_Renamed

        If ListView1.SelectedItems.Count > 0 Then
            StrID = Trim(ListView1.SelectedItems(0).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的出租物品！", vbInformation, "提示")
            Exit Sub
        End If
        ' A row whose name cell is blank is never deleted, and no message is shown in that case.
        If Not Trim(StrID) = "" Then
            If MsgBox("确实要删除选择的出租物品信息吗？", vbQuestion + vbYesNo, "提示") = vbYes Then
                ' CLng makes the Tag numeric before it is put into the SQL. A non-numeric Tag
                ' raises an error that the handler below reports.
                sqlstr = "Delete From TR_LendOut_Item WHERE ListNo=" & CLng(Trim(strListNo))
                If RunCommSql(sqlstr, True, False, False) Then
                    ' The list is reloaded and the usage log written only when RunCommSql reports
                    ' success.
                    Call RefreshType()
                    Call WriteUsedInform("删除出租物品项目:" & StrID & "," & strListNo)
                End If
            End If
        End If
        Exit Sub
err_Renamed:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click edits only while the edit button is enabled, so whatever disables that
        ' button also blocks this path.
        If ButtonX2.Enabled = True Then ButtonX2_Click(sender, e)
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frmPrintSet As frmListViewPrintSet
        frmPrintSet = New frmListViewPrintSet
        frmPrintSet.m_objListView = ListView1         '要导出是listview
        frmPrintSet.m_strReportTitle = Me.Text
        ' The subtitle records the chain number and name, the operator and the print time, all
        ' taken from main_ParamList when printing starts.
        frmPrintSet.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" + Now
        frmPrintSet.ShowDialog()
        frmPrintSet.Dispose()
        frmPrintSet = Nothing
    End Sub
End Class
