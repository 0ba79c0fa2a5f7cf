''' <summary>
''' Edits one agency row in TR_Agency_Inform and the per-room-type price rows linked to it in
''' TR_Agency_RoomType. The caller sets m_blnIsNewFlag and, for an existing row, m_strBListNo before
''' showing the form. Load fills the text boxes and the list view, and Button1 saves after checking
''' that no other row in the current chain uses the same number or name. After a new row is first
''' saved, its ListNo is read back and the room-type prices are generated through a stored
''' procedure. The shared sqlstr and mds are reused by every query here, so each query overwrites
''' the previous one.
''' </summary>
Public Class frmAgencyEdit
    ''' <summary>
    ''' True when the form opens to create a row. SaveCustomInform clears it after a successful
    ''' insert, so later saves take the update path.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Set only by a successful insert or update in SaveCustomInform, and reset by Load, so it
    ''' reflects saves made while this form is shown. Price edits made through Button4 do not set
    ''' it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' ListNo of the row being edited, placed into SQL unquoted as a number. It is empty for a new
    ''' row until the insert succeeds and the value is read back.
    ''' </summary>
    Public m_strBListNo As String

    ''' <summary>
    ''' Number and name as last loaded or saved. The update log line uses them to show the old
    ''' values next to the new ones.
    ''' </summary>
    Dim m_strOldCustomNo As String
    Dim m_strOldCustomName As String

    ''' <summary>
    ''' Stays True while Load fills the boxes, so TextBoxX2_TextChanged does not overwrite the
    ''' stored TextBoxX3 value with one computed from the name.
    ''' </summary>
    Dim m_blnFristRefresh As Boolean = True
    ''' <summary>
    ''' Copy of m_blnIsNewFlag taken at load. While it is True, Button3 regenerates prices without
    ''' asking for confirmation, and Button3 clears it after its first run.
    ''' </summary>
    Dim m_blnIsNewInit As Boolean

    ''' <summary>
    ''' F1 and Escape reach Button1 and Button2 only when those buttons are enabled, so a button
    ''' disabled by the permission check cannot be triggered from the keyboard.
    ''' </summary>
    Private Sub frmAgencyEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters: boxes are cleared first, an existing row is loaded next, and only then
    ''' are the old values captured and m_blnFristRefresh cleared. For a new row the buttons keep
    ''' the state InitControl gave them.
    ''' </summary>
    Private Sub frmAgencyEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        Call InitControl()
        If m_blnIsNewFlag = False Then
            Call GetCustomInform()
            Call RefreshCustomRoomType()
            ' A single permission check enables or disables Button1, Button3 and Button4 together.
            If GetUserLimits("men_bar503") Then
                Button1.Enabled = True
                Button3.Enabled = True
                Button4.Enabled = True
            Else
                Button1.Enabled = False
                Button3.Enabled = False
                Button4.Enabled = False
            End If
        End If
        ' Captured after loading so the values match the stored row. For a new row both are empty.
        m_strOldCustomNo = Trim(TextBoxX1.Text)
        m_strOldCustomName = Trim(TextBoxX2.Text)
        m_blnFristRefresh = False
        m_blnUpdateFlag = False
        m_blnIsNewInit = m_blnIsNewFlag
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Button3 and Button4 start disabled for a new row, because there is no ListNo yet to generate
    ''' or edit prices under.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo err_
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        TextBoxX7.Text = ""
        If m_blnIsNewFlag = True Then
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            Button1.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies each non-null column of the row matching m_strBListNo, trimmed, into its box: Comp_No
    ''' to X1, Comp_Name to X2, Comp_Spell to X3, Comp_LinkMan to X4, Comp_TelNo to X5, Comp_Address
    ''' to X6 and Remarks to X7. Null columns, or no matching row, leave the boxes empty as
    ''' InitControl left them.
    ''' </summary>
    Private Sub GetCustomInform()
        On Error GoTo err_
        sqlstr = "SELECT * FROM TR_Agency_Inform WHERE ListNo=" & Trim(m_strBListNo)
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_No")) Then
                    TextBoxX1.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_No")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Name")) Then
                    TextBoxX2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_Name")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Spell")) Then
                    TextBoxX3.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_Spell")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_LinkMan")) Then
                    TextBoxX4.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_LinkMan")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_TelNo")) Then
                    TextBoxX5.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_TelNo")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Address")) Then
                    TextBoxX6.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_Address")))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    TextBoxX7.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Remarks")))
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles every single quote so text can sit inside a '...' SQL literal; for example, a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function SqlQuote(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when the insert or update command reports success. Empty input and
    ''' duplicates show a message and return False without writing anything.
    ''' </summary>
    Private Function SaveCustomInform() As Boolean
        On Error GoTo err_
        Dim blnIsNewList As Boolean
        Dim strLinkNo As String
        Dim strLinkName As String
        Dim strNewComp_No, strNewComp_Name As String
        SaveCustomInform = False
        strNewComp_No = Trim(TextBoxX1.Text)
        strNewComp_Name = Trim(TextBoxX2.Text)
        ' Focus moves to whichever required box is empty, checking the number first.
        If strNewComp_No.Length = 0 Or strNewComp_Name.Length = 0 Then
            MsgBox("中介编号和中介名称不能为空！", MsgBoxStyle.Exclamation, "提示")
            If strNewComp_No.Length = 0 Then
                TextBoxX1.Focus()
            Else
                TextBoxX2.Focus()
            End If
            Exit Function
        End If
        strLinkNo = ""
        strLinkName = ""
        If m_blnIsNewFlag = True Then
            blnIsNewList = True
            ' A duplicate is any row in the current chain that has the same number or the same
            ' name. The message shows the first such row.
            sqlstr = "SELECT ListNo,Comp_No,Comp_Name FROM TR_Agency_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND (Comp_No='" & SqlQuote(Trim(strNewComp_No)) & "' OR Comp_Name='" & SqlQuote(strNewComp_Name) & "')"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                ' A matching row counts as a duplicate only if its ListNo is non-null and greater
                ' than 0.
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) AndAlso mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                    blnIsNewList = False
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_No")) Then
                        strLinkNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_No")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Name")) Then
                        strLinkName = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_Name")))
                    End If
                End If
                mds.Clear()
            End If
            If blnIsNewList = False Then
                MsgBox("已经存在 " & strLinkNo & "|" & strLinkName & " 的中介信息,不能重复创建！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
            sqlstr = "INSERT INTO TR_Agency_Inform(Chain_No,Comp_No,Comp_Name,Comp_Spell,Comp_Address,Comp_TelNo,Comp_LinkMan,Remarks)"
            sqlstr = sqlstr & " VALUES('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & SqlQuote(strNewComp_No) & "','" & SqlQuote(strNewComp_Name) & "'"
            sqlstr = sqlstr & ",'" & SqlQuote(Trim(TextBoxX3.Text)) & "','" & SqlQuote(Trim(TextBoxX6.Text)) & "','" & SqlQuote(Trim(TextBoxX5.Text)) & "','" & SqlQuote(Trim(TextBoxX4.Text)) & "'"
            sqlstr = sqlstr & ",'" & SqlQuote(Trim(TextBoxX7.Text)) & "')"
            ' The INSERT is prefixed with IF NOT EXISTS, which repeats the duplicate test on the
            ' server. If a clashing row appears between the check above and this command, the
            ' server skips the insert.
            sqlstr = "IF NOT EXISTS(SELECT ListNo FROM TR_Agency_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (Comp_No='" & SqlQuote(Trim(strNewComp_No)) & "' OR Comp_Name='" & SqlQuote(strNewComp_Name) & "'))" & sqlstr
            ' On success the form switches to editing the new row: clearing m_blnIsNewFlag makes
            ' the next save take the update branch.
            If RunCommSql(sqlstr, True, False, False) Then
                m_strBListNo = ""
                m_blnUpdateFlag = True
                m_blnIsNewFlag = False
                ' Reads back the new ListNo by chain and number. The duplicate tests left this
                ' number unique within the chain, so the first row found is the one just inserted.
                sqlstr = "SELECT ListNo FROM TR_Agency_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND Comp_No='" & SqlQuote(Trim(strNewComp_No)) & "'"
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                            m_strBListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                        End If
                    End If
                    mds.Clear()
                End If
                WriteUsedInform("添加中介公司:" & strNewComp_No & "|" & strNewComp_Name & "," & m_strBListNo)
                m_strOldCustomNo = strNewComp_No
                m_strOldCustomName = strNewComp_Name
                SaveCustomInform = True
            End If
        Else
            ' Same duplicate test as for a new row, but ListNo<> excludes the row itself, so
            ' saving with an unchanged number and name does not clash with itself.
            blnIsNewList = True
            strLinkName = ""
            sqlstr = "SELECT ListNo,Comp_No,Comp_Name FROM TR_Agency_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND (Comp_No='" & SqlQuote(Trim(strNewComp_No)) & "' OR Comp_Name='" & SqlQuote(strNewComp_Name) & "') AND ListNo<>" & m_strBListNo
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) AndAlso mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                    blnIsNewList = False
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_No")) Then
                        strLinkNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_No")))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Comp_Name")) Then
                        strLinkName = Trim(CStr(mds.Tables(0).Rows(0).Item("Comp_Name")))
                    End If
                End If
                mds.Clear()
            End If
            If blnIsNewList = False Then
                MsgBox("已经存在 " & strLinkNo & "|" & strLinkName & " 的中介信息,不能重复！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
            sqlstr = "UPDATE TR_Agency_Inform SET Comp_No='" & SqlQuote(strNewComp_No) & "',Comp_Name='" & SqlQuote(strNewComp_Name) & "',Comp_Spell='" & SqlQuote(Trim(TextBoxX3.Text)) & "'"
            sqlstr = sqlstr & ",Comp_LinkMan='" & SqlQuote(Trim(TextBoxX4.Text)) & "',Comp_TelNo='" & SqlQuote(Trim(TextBoxX5.Text)) & "'"
            sqlstr = sqlstr & ",Comp_Address='" & SqlQuote(Trim(TextBoxX6.Text)) & "',Remarks='" & SqlQuote(Trim(TextBoxX7.Text)) & "'"
            ' Rewrites all seven columns of the single row whose ListNo is m_strBListNo.
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strBListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                SaveCustomInform = True
                ' Logs the old and new number and name, then advances the old values so a second
                ' save logs from the latest state.
                WriteUsedInform("添加中介公司:" & m_strOldCustomNo & "|" & m_strOldCustomName & "=>" & strNewComp_No & "|" & strNewComp_Name & "," & m_strBListNo)
                m_strOldCustomNo = strNewComp_No
                m_strOldCustomName = strNewComp_Name
            End If
        End If
        Exit Function
err_:
        Err.Clear()
    End Function

    ''' <summary>
    ''' blnIsNewInfo is captured before saving because SaveCustomInform clears m_blnIsNewFlag on
    ''' success. After a new row is first saved, Button3 and Button4 are enabled and Button3_Click
    ''' runs at once. Because m_blnIsNewInit is still True at that point, prices are generated
    ''' without a prompt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        Dim blnIsNewInfo As Boolean
        blnIsNewInfo = m_blnIsNewFlag
        If SaveCustomInform() Then
            Call ShowTostMessage(Me, "已成功保存中介信息！", 1000, True)
            If blnIsNewInfo Then
                Button3.Enabled = True
                Button4.Enabled = True
                Call Button3_Click(sender, e)
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' m_blnUpdateFlag remains readable by the caller after the form closes.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus in the order X1, X2, X4, X5, X6, X7.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TextBoxX3 is skipped because it is refilled from the name on each change, so Enter on X2 or
    ''' X3 goes to X4.
    ''' </summary>
    Private Sub TextBoxX2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown, TextBoxX3.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX4.Focus()
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX5.Focus()
        End If
    End Sub

    Private Sub TextBoxX5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX6.Focus()
        End If
    End Sub

    Private Sub TextBoxX6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX6.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxX7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each edit of the name recomputes TextBoxX3 from the trimmed name with mHZtoSM.HZtoSMEx,
    ''' replacing any manual entry there. An empty or blank name clears it.
    ''' </summary>
    Private Sub TextBoxX2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxX2.TextChanged
        On Error GoTo err_
        If m_blnFristRefresh = True Then Exit Sub
        If Len(Trim(TextBoxX2.Text)) < 1 Then
            TextBoxX3.Text = ""
            Exit Sub
        End If
        Dim strText As String = Trim(TextBoxX2.Text)
        Dim strTextSM As String
        strTextSM = mHZtoSM.HZtoSMEx(strText)
        TextBoxX3.Text = strTextSM
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' For an existing row, the user must confirm first, because the message warns that the
    ''' existing prices are deleted. Then TR_AgencyReSetRoomTypePrice runs with this ListNo, and the
    ''' list reloads only if the command reports success.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_
        Dim blnIsAllow As Boolean = True
        If m_blnIsNewInit = False Then
            If MsgBox("确实要重新初始化房型中介信息吗？一旦重新生成，原来的中介价格将自动删除！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                blnIsAllow = True
            Else
                blnIsAllow = False
            End If
        End If
        If blnIsAllow Then
            sqlstr = "EXECUTE TR_AgencyReSetRoomTypePrice " & Trim(m_strBListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                Call RefreshCustomRoomType()
            End If
            ' Cleared and logged even when the command fails, so every later run asks for
            ' confirmation.
            m_blnIsNewInit = False
            WriteUsedInform("中介公司编辑:重新生成房型中介价格.")
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from TR_Agency_RoomType joined to TR_Room_Type on room type, for this
    ''' agency and the current chain, sorted by room type. The columns are a 1-based row number,
    ''' RoomType, Room_Price, RoomPrice and AgencyVal, with a null shown as one space. Each item's
    ''' Tag holds its ListNo, or "0" if null, and Button4 uses that Tag in its UPDATE.
    ''' </summary>
    Private Sub RefreshCustomRoomType()
        On Error GoTo err_
        Dim fltPrice As Double
        Dim i, j As Integer
        Dim intIndex As Integer = 0
        Dim lstItem As ListViewItem
        ' The selected position is kept across the reload. For example, if index 2 was selected
        ' and only 2 rows come back, 2 > 2 fails and nothing is selected.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        sqlstr = "SELECT a.ListNo,a.RoomType,a.RoomPrice,a.AgencyVal,b.Room_Price FROM TR_Agency_RoomType a,TR_Room_Type b WHERE a.RoomType=b.Room_Type AND a.AListNo=" & Trim(m_strBListNo)
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' ORDER BY a.RoomType ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    ' Converts the row count to the last index, because For includes its upper
                    ' bound.
                    i = i - 1
                    For j = 0 To i
                        lstItem = New ListViewItem
                        lstItem.Text = Trim((j + 1).ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RoomType")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("RoomType"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_Price")) Then
                            fltPrice = CDbl(mds.Tables(0).Rows(j).Item("Room_Price"))
                            lstItem.SubItems.Add(Trim(fltPrice.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RoomPrice")) Then
                            fltPrice = CDbl(mds.Tables(0).Rows(j).Item("RoomPrice"))
                            lstItem.SubItems.Add(Trim(fltPrice.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("AgencyVal")) Then
                            fltPrice = CDbl(mds.Tables(0).Rows(j).Item("AgencyVal"))
                            lstItem.SubItems.Add(Trim(fltPrice.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                            lstItem.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            lstItem.Tag = "0"
                        End If
                        lstItem.SubItems(1).Tag = "0"
                        ListView1.Items.Add(lstItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > intIndex Then
            ListView1.Items(intIndex).Selected = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the selected row's room type and its three prices, parsed with StringToDouble, to
    ''' frmAgencyItemEdit as a modal dialog. If the dialog reports a change, m_fltXYPrice is written
    ''' to RoomPrice and m_fltAgencyVal to AgencyVal for the row whose ListNo is in the Tag. On
    ''' success only those two list columns are updated in place; the list is not reloaded.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            Dim frmMain As New frmAgencyItemEdit
            frmMain.m_strRoomType = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            frmMain.m_fltRoomPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
            frmMain.m_fltXYPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(3).Text)
            frmMain.m_fltAgencyVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(4).Text)
            frmMain.ShowDialog()
            If frmMain.m_blnUpdateFlag Then
                sqlstr = "UPDATE TR_Agency_RoomType SET RoomPrice=" & Trim(frmMain.m_fltXYPrice.ToString)
                sqlstr = sqlstr & ",AgencyVal=" & Trim(frmMain.m_fltAgencyVal.ToString)
                sqlstr = sqlstr & " WHERE ListNo=" & Trim(CStr(ListView1.SelectedItems(0).Tag))
                If RunCommSql(sqlstr, True, False, False) Then
                    ListView1.SelectedItems(0).SubItems(3).Text = Trim(frmMain.m_fltXYPrice.ToString)
                    ListView1.SelectedItems(0).SubItems(4).Text = Trim(frmMain.m_fltAgencyVal.ToString)
                End If
            End If
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here.
            frmMain.Dispose()
            frmMain = Nothing
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click reaches Button4 only while it is enabled, so the permission check in Load
    ''' also governs this path.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the list follows the same enabled check as a double-click.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button4.Enabled Then
                Call Button4_Click(sender, e)
            End If
        End If
    End Sub
End Class
