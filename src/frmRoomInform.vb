' Written for this build: the rooms' own list that frmRoomInformSet (客房信息批量维护) was made
' for, opened from frmMain's 系统设置 menu. It lists the chain's rooms with tick boxes; its button
' opens frmRoomInformSet and sets the field it hands back (m_intDoWithType, m_strDoWithVal) on the
' ticked rooms with one UPDATE of TR_Room_Inform, then lists the rooms again.
Public Class frmRoomInform

    Private Sub frmRoomInform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        For Each strCol As String In New String() {"房号", "楼栋", "房型", "楼层", "行号", "电话", "锁号", "公安房号", "属性"}
            ListView1.Columns.Add(strCol, 90)
        Next
        Call RefreshRoomList("")
    End Sub

    ' The rooms of p_strTicked (",ListNo,ListNo,") stay ticked.
    Private Sub RefreshRoomList(ByVal p_strTicked As String)
        On Error GoTo errHand
        Dim ix As Integer, iy As Integer
        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.Room_No,c.BuildName,b.Room_Type,a.Room_Floor,a.RowIndex,a.Room_TelNo,a.Room_LockNo,a.Room_GANo,a.RoomText FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c"
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.Room_No"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For ix = 0 To mds.Tables(0).Rows.Count - 1
                    Dim itm As New ListViewItem(Trim(mds.Tables(0).Rows(ix).Item("Room_No").ToString))
                    ' The columns after the room number, in the list's order.
                    For iy = 2 To 9
                        itm.SubItems.Add(Trim(mds.Tables(0).Rows(ix).Item(iy).ToString))
                    Next
                    itm.Tag = mds.Tables(0).Rows(ix).Item("ListNo").ToString
                    itm.Checked = InStr(p_strTicked, "," & itm.Tag & ",") > 0
                    ListView1.Items.Add(itm)
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
errHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim strListNos As String = ""
        For Each itm As ListViewItem In ListView1.CheckedItems
            strListNos = strListNos & "," & CLng(Val(itm.Tag))
        Next
        If Len(strListNos) < 1 Then
            MsgBox("请勾选要维护的客房！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim dlgSet As New frmRoomInformSet
        dlgSet.ShowDialog()
        If dlgSet.m_blnUpdateFlag = True Then
            ' As frmRoomInformSet's options: 0 type, 1 display row, 2 phone and 3 lock as prefix and
            ' room number, 4 police number, 5 attribute (the board's 客房属性查询 looks it up in RoomText).
            Dim strCols() As String = {"TypeListNo", "RowIndex", "Room_TelNo", "Room_LockNo", "Room_GANo", "RoomText"}
            Dim strVal As String = "'" & Replace(Trim(dlgSet.m_strDoWithVal), "'", "''") & "'"
            If dlgSet.m_intDoWithType < 2 Then strVal = CLng(Val(dlgSet.m_strDoWithVal)) Else If dlgSet.m_intDoWithType < 4 Then strVal = strVal & "+Room_No"
            sqlstr = "UPDATE TR_Room_Inform SET " & strCols(dlgSet.m_intDoWithType) & "=" & strVal & " WHERE ListNo IN(" & Mid(strListNos, 2) & ")"
            If RunCommSql(sqlstr, True, False, False) = True Then Call RefreshRoomList(strListNos & ",")
        End If
        dlgSet.Dispose()
    End Sub

End Class
