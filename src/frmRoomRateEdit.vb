' Adds a row to TR_Room_Rate_List, or updates the row whose ListNo is in m_strListNo. The caller
' sets m_blnIsNewFlag, m_strListNo and m_strDefRoomType before showing the form, and reads
' m_blnUpdateFlag afterwards to learn whether a row was written. On load the form fills the two
' delay lists with 0 to 15, reads room types and customer types from the database, and for an edit
' fills the controls from the stored row. Saving first rejects a name already used for the same
' room type in the current chain, then runs an INSERT or UPDATE and closes the form. Query text
' and results pass through the shared sqlstr and mds.
Imports System.Windows.Forms

Public Class frmRoomRateEdit

    ''' <summary>
    ''' When True, saving inserts a new row; when False, Load fills the controls from the row at
    ''' m_strListNo and saving updates that row.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean
    ''' <summary>
    ''' Set True only after an insert or update succeeds, just before the form closes; Load resets
    ''' it to False, so any value the caller left in it is discarded.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' ListNo of the row being edited; it reaches the SQL through Val, so text that is not numeric
    ''' becomes 0.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Room type to preselect in ComboTree1; when blank, the first node is selected instead.
    ''' </summary>
    Public m_strDefRoomType As String
    ''' <summary>
    ''' Stays True until the end of Load, so SelectedIndexChanged events raised while the tree is
    ''' filled and selected leave TextBox3 and TextBox4 alone.
    ''' </summary>
    Private m_blnFristRefresh As Boolean = True

    ''' <summary>
    ''' Save handler, also reached through F1. Button1 is disabled at once and doubles as a guard
    ''' against a second run; every path that does not close the form, including the error handler,
    ''' enables it again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo PROC_ERR
        Dim m_strRateName As String

        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        Dim m_strRoomType As String = Trim(ComboTree1.SelectedNode.Cells(0).Text)
        m_strRateName = Trim(TextBox1.Text)
        If m_strRateName.Length = 0 Then
            MsgBox("请输入折扣代码！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        Dim m_strRemarks As String = Trim(TextBox2.Text)
        Dim m_dblRatePrice As Double = main_ParamList.StringToDouble(TextBox3.Text)
        Dim m_intDelayRZ As Integer = main_ParamList.StringToLong(ComboBox3.Text)
        Dim m_intDelayZD As Integer = main_ParamList.StringToLong(ComboBox4.Text)

        ' The "<所有房型>" choice is stored as an empty Room_Type, which is the form
        ' InitRoomRateInform reads back as that choice.
        If m_strRoomType = "<所有房型>" Then m_strRoomType = ""

        Dim m_blnNewFlag As Boolean
        ' A duplicate is any returned row with a non-null ListNo. For example, an existing row
        ' with Room_Type '' and RateName 'A' blocks adding another 'A' for all room types, but not
        ' adding 'A' for one named room type.
        If m_blnIsNewFlag = True Then
            m_blnNewFlag = True
            sqlstr = "SELECT ListNo FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            sqlstr = sqlstr & " AND Room_Type='" & Replace(m_strRoomType, "'", "''") & "'"
            sqlstr = sqlstr & " AND RateName='" & Replace(m_strRateName, "'", "''") & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not (IsDBNull(mds.Tables(0).Rows(0)("ListNo"))) Then m_blnNewFlag = False
                    End If
                End If
                mds.Clear()
            End If
            If m_blnNewFlag = False Then
                MsgBox("已经存在 折扣类型代码:" & m_strRateName & ",应用房型:" & m_strRoomType & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If

            ' Text values have single quotes doubled before being placed inside the literals; the
            ' price and the two delays go in unquoted, through ToString; NoShow is written as 1 or
            ' 0 from CheckBoxX1.
            sqlstr = "INSERT INTO TR_Room_Rate_List(Chain_No,Room_Type,RateName,RatePrice,Remarks,CustomType,DelayRZ,DelayZD,NoShow) VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(m_strRoomType), "'", "''") & "','" & Replace(m_strRateName, "'", "''") & "'," & Trim(m_dblRatePrice.ToString) & ",'" & Replace(Trim(m_strRemarks), "'", "''") & "'"
            If CheckBoxX1.Checked = True Then
                sqlstr = sqlstr & ",'" & Replace(Trim(ComboBox1.Text), "'", "''") & "'," & Trim(m_intDelayRZ.ToString) & "," & Trim(m_intDelayZD.ToString) & ",1)"
            Else
                sqlstr = sqlstr & ",'" & Replace(Trim(ComboBox1.Text), "'", "''") & "'," & Trim(m_intDelayRZ.ToString) & "," & Trim(m_intDelayZD.ToString) & ",0)"
            End If
            ' If RunCommSql does not return True, the form stays open and control falls through to
            ' enable Button1 again, so the user can retry.
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("添加折扣类型:" & m_strRateName & ",应用房型:" & m_strRoomType & ",折扣价:" & Trim(m_dblRatePrice.ToString))
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        Else
            m_blnNewFlag = True
            sqlstr = "SELECT ListNo FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            sqlstr = sqlstr & " AND Room_Type='" & Replace(m_strRoomType, "'", "''") & "'"
            sqlstr = sqlstr & " AND RateName='" & Replace(m_strRateName, "'", "''") & "'"
            ' Leaves out the edited row itself, so saving it under its own name is not reported as
            ' a duplicate. For example, editing ListNo 7 without renaming it passes, while
            ' renaming it to a name that ListNo 9 holds for the same room type is rejected.
            sqlstr = sqlstr & " AND ListNo<>" & Val(m_strListNo)
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not (IsDBNull(mds.Tables(0).Rows(0)("ListNo"))) Then m_blnNewFlag = False
                    End If
                End If
                mds.Clear()
            End If
            If m_blnNewFlag = False Then
                MsgBox("已经存在 折扣类型代码:" & m_strRateName & ",应用房型:" & m_strRoomType & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If

            ' The row is found by ListNo alone and Chain_No is not rewritten; room type, name,
            ' price, delays, remarks, customer type and NoShow all are.
            sqlstr = "UPDATE TR_Room_Rate_List SET Room_Type='" & Replace(m_strRoomType, "'", "''") & "',RateName='" & Replace(m_strRateName, "'", "''") & "',RatePrice=" & Trim(m_dblRatePrice.ToString)
            sqlstr = sqlstr & ",DelayRZ=" & Trim(m_intDelayRZ.ToString) & ",DelayZD=" & Trim(m_intDelayZD.ToString)
            If CheckBoxX1.Checked = True Then
                sqlstr = sqlstr & ",Remarks='" & Replace(Trim(m_strRemarks), "'", "''") & "',CustomType='" & Replace(Trim(ComboBox1.Text), "'", "''") & "',NoShow=1 WHERE ListNo=" & Val(m_strListNo)
            Else
                sqlstr = sqlstr & ",Remarks='" & Replace(Trim(m_strRemarks), "'", "''") & "',CustomType='" & Replace(Trim(ComboBox1.Text), "'", "''") & "',NoShow=0 WHERE ListNo=" & Val(m_strListNo)
            End If
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("修改折扣类型:" & m_strRateName & ",应用房型:" & m_strRoomType & ",折扣价:" & Trim(m_dblRatePrice.ToString))
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        End If
        Button1.Enabled = True
        Exit Sub
' Any runtime error in the save is cleared without a message; the user only sees Button1 enabled
' again.
PROC_ERR:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape runs Cancel and F1 runs Save, each only while its button is enabled, so F1 pressed
    ''' during a save that has disabled Button1 does nothing.
    ''' </summary>
    Private Sub frmRoomRateEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo PROC_ERR

        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order matters: the delay lists are filled first so InitRoomRateInform can select or
    ''' append stored values, and the room types are loaded before the stored row so its room type
    ''' can be shown against the tree.
    ''' </summary>
    Private Sub frmRoomRateEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        CheckBoxX1.Checked = False
        Dim intTmp As Integer = 0
        ' Adds the texts "0" through "15", 16 items, to each delay list.
        Do Until intTmp > 15
            ComboBox3.Items.Add(Trim(intTmp.ToString))
            ComboBox4.Items.Add(Trim(intTmp.ToString))
            intTmp = intTmp + 1
        Loop
        Call InitRoomTypeList()
        If m_blnIsNewFlag = False Then Call InitRoomRateInform()
        ' SelectedIndexChanged is ignored until m_blnFristRefresh is cleared, so Load sets
        ' TextBox3 and TextBox4 directly, taking the door price from cell 1 of whatever node is
        ' selected by now.
        TextBox3.Enabled = True
        If Not (ComboTree1.SelectedNode Is Nothing) Then TextBox4.Text = Trim(ComboTree1.SelectedNode.Cells(1).Text)
        m_blnFristRefresh = False
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' One UNION query fills both ComboTree1, with room types and their prices, and ComboBox1, with
    ''' customer types.
    ''' </summary>
    Private Sub InitRoomTypeList()
        On Error GoTo PROC_ERR

        Dim intMrID As Integer
        Dim k As Integer
        Dim intRecCount As Integer
        Dim strItmeName As String
        Dim strPrice As String
        Dim intDefShowIndex As Integer = 0
        ' The leading blank item lets a rate have no customer type; ComboBox1.Text is reset to ""
        ' once the list is filled.
        ComboBox1.Items.Add("")
        sqlstr = "SELECT 1 AS MRID,Room_Type AS Item_Name,Room_Price FROM TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Rows are tagged MRID 1 for room types, carrying Room_Price, and MRID 2 for TR_Basic_Item
        ' entries of type '客源类型' that belong to this chain or have a blank Chain_No. Ordering by
        ' MRID puts every room type first, and each group is sorted by name.
        sqlstr += " UNION SELECT 2 AS MRID,Item_Name,0 AS Room_Price FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='')"
        sqlstr += " AND Item_Type='客源类型'"
        sqlstr += " ORDER BY MRID,Item_Name ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intRecCount = mds.Tables(0).Rows.Count
                If intRecCount > 0 Then
                    For k = 0 To intRecCount - 1
                        If Not (IsDBNull(mds.Tables(0).Rows(k)("MRID"))) Then
                            intMrID = mds.Tables(0).Rows(k)("MRID")
                        Else
                            intMrID = 0
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(k)("Item_Name"))) Then
                            strItmeName = Trim(mds.Tables(0).Rows(k)("Item_Name"))
                        Else
                            strItmeName = ""
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(k)("Room_Price"))) Then
                            strPrice = Trim(mds.Tables(0).Rows(k)("Room_Price"))
                        Else
                            strPrice = ""
                        End If

                        ' MRID 1 rows become tree nodes with the name in cell 0 and the price in
                        ' cell 1; MRID 2 rows go to ComboBox1. Any other value, including the 0
                        ' used for a null, is skipped.
                        Select Case intMrID
                            Case 1
                                Dim m_Node As New DevComponents.AdvTree.Node(strItmeName)
                                m_Node.Cells.Add(New DevComponents.AdvTree.Cell(strPrice))
                                ' Keeps the index of the node that matches m_strDefRoomType. If
                                ' several match, the last one wins; if none match, the index stays
                                ' 0.
                                If strItmeName = m_strDefRoomType Then
                                    intDefShowIndex = ComboTree1.Nodes.Add(m_Node)
                                Else
                                    ComboTree1.Nodes.Add(m_Node)
                                End If
                            Case 2
                                ComboBox1.Items.Add(strItmeName)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = ""
        ' For example, if m_strDefRoomType names the third node added, index 2 is selected; if it
        ' is blank, index 0 is selected.
        If Trim(m_strDefRoomType).Length > 0 Then
            ComboTree1.SelectedIndex = intDefShowIndex
        Else
            ComboTree1.SelectedIndex = 0
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the remarks box, or to the price box when the remarks box is disabled.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox2.Enabled = True Then
                TextBox2.Focus()
            ElseIf TextBox3.Enabled = True Then
                TextBox3.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After load, choosing "&lt;所有房型&gt;" disables the price box and blanks the door price; any
    ''' other node shows the price held in its cell 1.
    ''' </summary>
    Private Sub ComboTree1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTree1.SelectedIndexChanged
        On Error GoTo PROC_ERR

        If m_blnFristRefresh = True Then Exit Sub


        If Trim(ComboTree1.SelectedNode.Cells(0).Text) = "<所有房型>" Then
            TextBox3.Enabled = False
            TextBox4.Text = ""
        Else
            TextBox3.Enabled = True
            TextBox4.Text = Trim(ComboTree1.SelectedNode.Cells(1).Text)
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Copies the stored row into the controls. A blank m_strListNo skips all of it and leaves the
    ''' form empty; null columns become empty text or 0.
    ''' </summary>
    Private Sub InitRoomRateInform()
        On Error GoTo PROC_ERR

        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub
        Dim m_dblPrice As Double
        sqlstr = "SELECT * FROM TR_Room_Rate_List WHERE ListNo=" & Val(m_strListNo)
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not (IsDBNull(mds.Tables(0).Rows(0)("CustomType"))) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0)("CustomType"))
                    Else
                        ComboBox1.Text = ""
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0)("RateName"))) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0)("RateName"))
                    Else
                        TextBox1.Text = ""
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0)("Remarks"))) Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    Else
                        TextBox2.Text = ""
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0)("RatePrice"))) Then
                        m_dblPrice = mds.Tables(0).Rows(0)("RatePrice")
                        TextBox3.Text = Trim(m_dblPrice.ToString)
                    Else
                        TextBox3.Text = ""
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(0)("Room_Type"))) AndAlso Trim(mds.Tables(0).Rows(0)("Room_Type")).Length > 0 Then
                        ComboTree1.Text = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                    Else
                        ' An empty Room_Type is the "<所有房型>" choice. The room-type list holds no
                        ' node for it, so one is added with an empty door price before it is shown.
                        Dim m_AllNode As New DevComponents.AdvTree.Node("<所有房型>")
                        m_AllNode.Cells.Add(New DevComponents.AdvTree.Cell(""))
                        ComboTree1.Nodes.Add(m_AllNode)
                        ComboTree1.Text = "<所有房型>"
                    End If

                    If Not (IsDBNull(mds.Tables(0).Rows(0)("NoShow"))) Then
                        ' Any positive NoShow value checks the box; zero or null leaves it
                        ' unchecked, as Load set it.
                        If mds.Tables(0).Rows(0)("NoShow") > 0 Then
                            CheckBoxX1.Checked = True
                        End If
                    End If

                    Dim m_intDelay As Integer
                    If Not (IsDBNull(mds.Tables(0).Rows(0)("DelayRZ"))) Then
                        m_intDelay = mds.Tables(0).Rows(0)("DelayRZ")
                    Else
                        m_intDelay = 0
                    End If
                    ' Load listed only 0 to 15, so a stored delay above 15 is appended before it
                    ' is shown. For example, DelayRZ 20 adds "20" as a 17th item.
                    If m_intDelay > 15 Then
                        ComboBox3.Items.Add(Trim(m_intDelay.ToString))
                    End If
                    ComboBox3.Text = Trim(m_intDelay.ToString)

                    If Not (IsDBNull(mds.Tables(0).Rows(0)("DelayZD"))) Then
                        m_intDelay = mds.Tables(0).Rows(0)("DelayZD")
                    Else
                        m_intDelay = 0
                    End If
                    If m_intDelay > 15 Then
                        ComboBox4.Items.Add(Trim(m_intDelay.ToString))
                    End If
                    ComboBox4.Text = Trim(m_intDelay.ToString)
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmRateNameList modally. The rate name and remarks are copied in only when that dialog
    ''' sets its m_blnUpdateFlag; the dialog is disposed either way, and focus then moves to the
    ''' price box if it is enabled.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo PROC_ERR

        Dim m_frmFind As New frmRateNameList
        m_frmFind.ShowDialog()
        If m_frmFind.m_blnUpdateFlag = True Then
            TextBox1.Text = Trim(m_frmFind.m_strSelRateName)
            TextBox2.Text = Trim(m_frmFind.m_strSelRemarks)
        End If
        m_frmFind.Dispose()
        m_frmFind = Nothing
        If TextBox3.Enabled = True Then TextBox3.Focus()
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
End Class
