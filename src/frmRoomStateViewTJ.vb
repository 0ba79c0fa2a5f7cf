' Written for this build: the room-state counts window that frmRoomStateView (ButtonT5) opens;
' the first commit calls it but has no such form. It counts the current chain's rooms in
' TR_Room_Inform by the same state conditions frmRoomStateView uses to filter its room view.
Public Class frmRoomStateViewTJ

    Private Sub frmRoomStateViewTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListRoomStateCount()
    End Sub

    Private Sub frmRoomStateViewTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListRoomStateCount()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One query counts every state at once; each state's condition is the one
    ''' frmRoomStateView's filter uses for the same name.
    ''' </summary>
    Private Sub ListRoomStateCount()
        On Error GoTo ErrorTag
        Dim l_strNames() As String = {"所有状态", "空房", "预订房", "在住房", "钟点房", "退客房", "维修房", "自用房", "临时锁房", "住脏房", "脏房"}
        Dim l_strConds() As String = {"1=1", "a.Room_State=0", "a.Room_State=1", "(a.Room_State=2 OR a.Room_State=3)", "a.Room_State=3", _
            "a.Room_State=5", "(a.Room_State=6 OR a.Fault_Flag=1)", "a.Room_State=4", "(a.Room_State=7 OR a.Keep_Flag=1)", _
            "((a.Room_State=2 OR a.Room_State=3) AND a.Dirty_Flag=1)", "(a.Room_State=5 OR a.Dirty_Flag=1)"}
        Dim l_strSql As String = "SELECT "
        Dim l_intI As Integer
        For l_intI = 0 To l_strConds.Length - 1
            If l_intI > 0 Then l_strSql = l_strSql & ","
            l_strSql = l_strSql & "SUM(CASE WHEN " & l_strConds(l_intI) & " THEN 1 ELSE 0 END) AS C" & l_intI.ToString
        Next
        l_strSql = l_strSql & " FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & _
            Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ListView1.Items.Clear()
        Dim l_ds As DataSet = GetDateSet(l_strSql, True, False)
        Dim l_row As DataRow = Nothing
        If l_ds IsNot Nothing AndAlso l_ds.Tables.Count > 0 AndAlso l_ds.Tables(0).Rows.Count > 0 Then l_row = l_ds.Tables(0).Rows(0)
        For l_intI = 0 To l_strNames.Length - 1
            Dim l_intCount As Integer = 0
            If l_row IsNot Nothing AndAlso Not IsDBNull(l_row.Item(l_intI)) Then l_intCount = CInt(Val(l_row.Item(l_intI).ToString))
            Dim l_item As ListViewItem = ListView1.Items.Add(l_strNames(l_intI))
            l_item.SubItems.Add(l_intCount.ToString)
        Next
        Exit Sub
ErrorTag:
        MessageBox.Show(Err.Description, "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Err.Clear()
    End Sub

End Class
