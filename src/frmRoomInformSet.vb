' Dialog that collects one bulk room-setting choice: the operation picked in ComboBox1 and a value
' for it, taken from the room-type list, the room-attribute list or free text. On load,
' IntRoomTypeList fills both lists from one query, then ComboBox1 is set to index 0, which runs
' ComboBox1_SelectedIndexChanged to enable only the input that fits that operation. Button1 (or
' F1) checks and stores the choice in the public fields, sets the update flag and closes. Button2
' (or Escape) closes with the flag left False.
Imports System
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls

''' <summary>
''' The three public fields hold the result: the flag is True only after a confirmed choice, the
''' type is ComboBox1's index from 0 to 5, and the value is the checked input text.
''' </summary>
Public Class frmRoomInformSet

    ''更新标志
    Public m_blnUpdateFlag As Boolean
    ''操作类型
    Public m_intDoWithType As Integer
    ''操作信息
    Public m_strDoWithVal As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo errHand

        ' The index picks the input: 0 uses the room-type list, 5 uses the room-attribute list,
        ' and 1 to 4 use the text box.
        m_intDoWithType = Me.ComboBox1.SelectedIndex

        Dim strInput As String

        If m_intDoWithType = 0 Then
            strInput = Trim(Me.ComboBox2.Text)
            ' Items in ComboBox2 have the form "ListNo|name", and this text is passed to
            ' GetListNoFromNameList. An empty result is rejected and the dialog stays open.
            strInput = mdlPublic.GetListNoFromNameList(strInput)
            If strInput.Length < 1 Then
                MsgBox("请选择客房类型！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        ElseIf m_intDoWithType = 5 Then
            strInput = Trim(Me.ComboBox3.Text)
            If strInput.Length < 1 Then
                MsgBox("请选择客房属性！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        Else
            strInput = Trim(Me.TextBoxItem1.Text)
            If m_intDoWithType = 1 Then
                Dim intRowNo As Integer
                ' Mode 1 needs a whole number. For example, " 007" is trimmed, becomes 7 and is
                ' stored as "7". Text that is not a number raises an error, so control jumps to
                ' errHand and the form stays open with the flag unchanged.
                intRowNo = Convert.ToInt32(strInput)
                strInput = Trim(intRowNo.ToString)
            End If
        End If

        m_strDoWithVal = strInput

        ' The flag is set only after m_strDoWithVal is stored, so both fields are filled by the
        ' time the form closes.
        m_blnUpdateFlag = True
        Me.Close()

        Exit Sub
errHand:
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmRoomInformSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 acts like Button1 only while Button1 is enabled. Escape always cancels.
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomInformSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Call SetFormIcon(Me)
        ' The lists are filled before the index is set, so the handler that focuses ComboBox2
        ' finds its items already loaded.
        Call IntRoomTypeList()
        Me.ComboBox1.SelectedIndex = 0

        m_blnUpdateFlag = False

    End Sub

    Private Sub IntRoomTypeList()

        On Error GoTo errHand

        Me.ComboBox2.Items.Clear()
        ' The blank first entry in each list lets the box start empty, and an empty choice is
        ' rejected on confirm.
        Me.ComboBox2.Items.Add("")

        Me.ComboBox3.Items.Clear()
        Me.ComboBox3.Items.Add("")


        ' Single quotes in the chain number are doubled so that it stays inside the SQL string
        ' literal. MRID 1 marks rooms of the current chain.
        sqlstr = "SELECT 1 As MRID,ListNo,Room_Type From TR_Room_Type WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' MRID 2 marks attribute items of the current chain or of a blank chain. UNION also drops
        ' duplicate rows.
        sqlstr = sqlstr & " UNION SELECT 2 As MRID,ListNo,Item_Name AS Room_Type FROM TR_Basic_Item WHERE (Item_Type = '客房属性') AND (Chain_No = '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No = '')"

        ' Sorting by MRID puts all room types before all attributes, each group in ListNo order.
        sqlstr = sqlstr & " Order By MRID,ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)

        Dim lngI As Long

        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then

                Dim strRoomTypeName As String
                Dim strListNo As String
                Dim intMrid As Integer

                If mds.Tables(0).Rows.Count > 0 Then
                    For lngI = 0 To mds.Tables(0).Rows.Count - 1
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("MRID")) Then
                            intMrid = Trim(mds.Tables(0).Rows(lngI).Item("MRID"))
                        Else
                            intMrid = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ListNo")) Then
                            strListNo = Trim(mds.Tables(0).Rows(lngI).Item("ListNo"))
                        Else
                            strListNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_Type")) Then
                            strRoomTypeName = Trim(mds.Tables(0).Rows(lngI).Item("Room_Type"))
                        Else
                            strRoomTypeName = ""
                        End If

                        If intMrid = 1 Then
                            ' For example, ListNo "03" and type "Suite" become the item
                            ' "03|Suite".
                            strRoomTypeName = strListNo & "|" & strRoomTypeName
                            Me.ComboBox2.Items.Add(strRoomTypeName)
                        ElseIf intMrid = 2 Then
                            strRoomTypeName = Trim(strRoomTypeName)
                            Me.ComboBox3.Items.Add(strRoomTypeName)
                        End If

                    Next
                End If

            End If
            ' The dataset is emptied once its rows have been copied into the two lists.
            mds.Clear()
        End If

        ' Clearing the text leaves no entry selected, so the user must pick one.
        Me.ComboBox2.Text = ""
        Me.ComboBox3.Text = ""

        Exit Sub
errHand:
        Err.Clear()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        On Error GoTo errHand

        Dim intRow As Integer

        intRow = Me.ComboBox1.SelectedIndex

        ' Each case enables exactly one input and gives it focus. For modes 1 to 4 the text box
        ' caption also changes to describe what to type.
        Select Case intRow
            Case 0
                '''1.客房类型
                Me.ComboBox2.Enabled = True
                Me.TextBoxItem1.Enabled = False
                Me.ComboBox3.Enabled = False

                Me.ComboBox2.Focus()

            Case 1
                '''2.显示行号
                Me.ComboBox2.Enabled = False
                Me.TextBoxItem1.Enabled = True
                Me.TextBoxItem1.Caption = "显示行号:"

                Me.TextBoxItem1.Focus()

                Me.ComboBox3.Enabled = False

            Case 2
                '''3.客房电话
                Me.ComboBox2.Enabled = False
                Me.TextBoxItem1.Enabled = True
                Me.TextBoxItem1.Caption = "电话前缀:"

                Me.TextBoxItem1.Focus()

                Me.ComboBox3.Enabled = False

            Case 3
                '''4.客房锁号
                Me.ComboBox2.Enabled = False
                Me.TextBoxItem1.Enabled = True
                Me.TextBoxItem1.Caption = "锁号前缀:"

                Me.TextBoxItem1.Focus()

                Me.ComboBox3.Enabled = False

            Case 4
                '''5.公安房号
                Me.ComboBox2.Enabled = False
                Me.TextBoxItem1.Enabled = True
                Me.TextBoxItem1.Caption = "公安房号:"

                Me.TextBoxItem1.Focus()

                Me.ComboBox3.Enabled = False

            Case 5
                Me.ComboBox3.Enabled = True
                Me.ComboBox2.Enabled = False
                Me.TextBoxItem1.Enabled = False

                Me.ComboBox3.Focus()
        End Select

        Exit Sub
errHand:
        Err.Clear()

    End Sub

End Class
