' Written for this build: frmMeetingRoom opens it to add (m_blnIsNewFlag) or change
' (m_strListNo) a meeting room in MT_Room_Inform; m_blnUpdateFlag tells it to reload.
Public Class frmMTRoomInformEdit

    ''' <summary>
    ''' Set True only after the insert or update command succeeds; Load clears it so a reused
    ''' instance starts at False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Must be set before the form is shown: Load uses it to choose between default selections and
    ''' LoadRoomInform, and Button1 uses it to choose between INSERT and UPDATE.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Only its numeric value is used, through Val: "12" becomes 12 and non-numeric text becomes 0.
    ''' </summary>
    Public m_strListNo As String

    ' TR_Build.ListNo of each entry of ComboBox2, in the same order.
    Private m_colBuildListNo As New List(Of Long)

    Private Sub frmMTRoomInformEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnUpdateFlag = False
        ' The lists must be filled first, because LoadRoomInform matches the stored type against
        ' ComboBox1's entries and finds the building's position in m_colBuildListNo.
        Call InitComboList()
        If m_blnIsNewFlag Then
            Me.Text = "新增会议室"
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
            If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
        Else
            Me.Text = "修改会议室"
            Call LoadRoomInform()
        End If
    End Sub

    Private Sub frmMTRoomInformEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 saves only while Button1 is enabled; Escape closes without saving.
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub InitComboList()
        ' Any error jumps to L0 and is dropped, so the combo lists may be left partly filled.
        On Error GoTo L0
        Dim i As Integer
        Dim strChainNo As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        ComboBox1.Items.Clear()
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item Where Item_Type='会议室类型' And (Chain_No='" & strChainNo & "' Or Chain_No='') Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    ' Rows with a null name are skipped; only the text of ComboBox1 is saved, so
                    ' its indexes need not match the rows.
                    If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                Next
            End If
            mds.Clear()
        End If
        ComboBox2.Items.Clear()
        m_colBuildListNo.Clear()
        sqlstr = "SELECT ListNo,BuildName FROM TR_Build Where Chain_No='" & strChainNo & "' Order By ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    ' Both lists grow in the same pass, so ComboBox2 index i always maps to
                    ' m_colBuildListNo(i); a null ListNo makes CLng raise and jumps to L0.
                    m_colBuildListNo.Add(CLng(mds.Tables(0).Rows(i)("ListNo")))
                    ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i)("BuildName").ToString))
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub LoadRoomInform()
        On Error GoTo L0
        Dim lngBListNo As Long
        ' Val(...).ToString turns the key into a bare number for the SQL, e.g. "0012" becomes
        ' "12".
        sqlstr = "SELECT * FROM MT_Room_Inform WHERE ListNo=" & Trim(Val(m_strListNo).ToString)
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    TextBoxX1.Text = Trim(.Item("MT_RoomNo").ToString)
                    TextBoxX2.Text = Trim(.Item("MT_Name").ToString)
                    ComboBox1.Text = Trim(.Item("MT_Type").ToString)
                    ' A stored type that is no longer in the list is added and selected, so it is
                    ' shown and saved back unchanged.
                    If ComboBox1.SelectedIndex < 0 AndAlso Trim(.Item("MT_Type").ToString) <> "" Then
                        ComboBox1.Items.Add(Trim(.Item("MT_Type").ToString))
                        ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                    End If
                    lngBListNo = main_ParamList.StringToLong(.Item("MT_BListNo").ToString)
                    ' IndexOf gives -1 for a building that is not in this chain's list, which
                    ' clears the selection, so Button1 then asks for a building.
                    ComboBox2.SelectedIndex = m_colBuildListNo.IndexOf(lngBListNo)
                    TextBoxX3.Text = Trim(.Item("MT_Floor").ToString)
                    TextBoxX4.Text = Trim(.Item("MT_Area").ToString)
                    TextBoxX5.Text = Trim(.Item("MT_ManCount").ToString)
                    TextBoxX6.Text = Trim(.Item("Remarks").ToString)
                End With
                ' The room number is the key the bookings use, so it stays as it is.
                TextBoxX1.Enabled = False
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strRoomNo As String, strName As String, strType As String
        Dim strArea As String, strRemarks As String
        Dim lngFloor As Long, lngManCount As Long, lngBListNo As Long
        ' Single quotes are doubled so names containing an apostrophe stay inside the SQL string
        ' literals.
        strRoomNo = Replace(Trim(TextBoxX1.Text), "'", "''")
        strName = Replace(Trim(TextBoxX2.Text), "'", "''")
        strType = Replace(Trim(ComboBox1.Text), "'", "''")
        strArea = Replace(Trim(TextBoxX4.Text), "'", "''")
        strRemarks = Replace(Trim(TextBoxX6.Text), "'", "''")
        If strRoomNo = "" Then
            MsgBox("请输入会议室编号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            TextBoxX1.Focus()
            Exit Sub
        End If
        If strName = "" Then
            MsgBox("请输入会议室名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            TextBoxX2.Focus()
            Exit Sub
        End If
        If ComboBox2.SelectedIndex < 0 Then
            MsgBox("请选择会议室所在楼栋！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Floor and capacity may be empty or numeric; anything else is rejected before
        ' StringToLong converts them.
        If (Trim(TextBoxX3.Text) <> "" And Not IsNumeric(Trim(TextBoxX3.Text))) Or (Trim(TextBoxX5.Text) <> "" And Not IsNumeric(Trim(TextBoxX5.Text))) Then
            MsgBox("楼层和容纳人数必须是数字！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' The index is valid here because the check above excludes -1 and the two lists are
        ' parallel.
        lngBListNo = m_colBuildListNo(ComboBox2.SelectedIndex)
        lngFloor = main_ParamList.StringToLong(Trim(TextBoxX3.Text))
        lngManCount = main_ParamList.StringToLong(Trim(TextBoxX5.Text))
        If m_blnIsNewFlag Then
            ' Room numbers are unique within the chain's buildings.
            sqlstr = "SELECT a.ListNo FROM MT_Room_Inform a,TR_Build b WHERE a.MT_BListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And a.MT_RoomNo='" & strRoomNo & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("会议室编号已存在！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    TextBoxX1.Focus()
                    Exit Sub
                End If
                mds.Clear()
            End If
            sqlstr = "INSERT INTO MT_Room_Inform(MT_RoomNo,MT_Name,MT_Type,Remarks,MT_BListNo,MT_Floor,MT_Area,MT_ManCount) VALUES('"
            ' MT_Area is written as quoted text, while building, floor and capacity are written as
            ' bare numbers.
            sqlstr = sqlstr & strRoomNo & "','" & strName & "','" & strType & "','" & strRemarks & "'," & lngBListNo.ToString & "," & lngFloor.ToString & ",'" & strArea & "'," & lngManCount.ToString & ")"
        Else
            sqlstr = "UPDATE MT_Room_Inform SET MT_Name='" & strName & "',MT_Type='" & strType & "',Remarks='" & strRemarks & "',MT_BListNo=" & lngBListNo.ToString
            sqlstr = sqlstr & ",MT_Floor=" & lngFloor.ToString & ",MT_Area='" & strArea & "',MT_ManCount=" & lngManCount.ToString & " WHERE ListNo=" & Trim(Val(m_strListNo).ToString)
        End If
        ' The flag is set, the log entry written and the form closed only on success; on failure
        ' the form stays open for another try.
        If RunCommSql(sqlstr, True, False, False) Then
            If m_blnIsNewFlag Then
                Call WriteUsedInform("新增会议室:" & Trim(TextBoxX1.Text))
            Else
                Call WriteUsedInform("修改会议室:" & Trim(TextBoxX1.Text))
            End If
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        ' A runtime error shows its description and leaves the form open with its input intact.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
