''' <summary>
''' A dialog for changing the cleaner and cleaning type recorded for one room. The caller sets
''' m_strUserName, m_intOldDoType, m_fltOldValue and m_strRoomNo before showing it. On load, the
''' cleaner lists are filled from TR_Basic_Item and the check boxes are set from the old type. On
''' confirm, the chosen type is mapped to a number and a room-type value is looked up if the type
''' changed. The result is then published through m_strUserName, m_intNewDoType, m_fltNewValue and
''' m_blnUpdateFlag. Both queries reuse the shared mds and sqlstr.
''' </summary>
Public Class frmReportRoomStateEdit

    '原清扫人员
    Public m_strUserName As String
    ''' <summary>
    ''' Cleaning type and value as passed in by the caller; they are compared against the new
    ''' selection but never changed here.
    ''' </summary>
    Public m_intOldDoType As Integer
    Public m_fltOldValue As Double
    '新清扫人员
    Public m_intNewDoType As Integer
    Public m_fltNewValue As Double
    ''' <summary>
    ''' Room number that GetRoomClearValue filters on; it must be set before confirming.
    ''' </summary>
    Public m_strRoomNo As String

    ''' <summary>
    ''' Reset to False on load and set True only after a confirmed change, so the caller can tell a
    ''' confirm from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' F1 confirms and Escape cancels, but only while the matching button is enabled.
    ''' </summary>
    Private Sub frmReportRoomStateEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combo boxes are filled before the defaults are applied, and the flag is cleared last.
    ''' </summary>
    Private Sub frmReportRoomStateEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '初始化信息
        InitBasicItem()
        '初始化
        InitDefInform()

        m_blnUpdateFlag = False

    End Sub
    Private Sub InitDefInform()
        On Error GoTo ErrorHandler

        ' New values start equal to the old ones, so a cancelled dialog reports no difference.
        m_intNewDoType = m_intOldDoType
        m_fltNewValue = m_fltOldValue

        Select Case m_intOldDoType
            ' Types 1 and 2 leave all check boxes untouched. Any value not listed, such as 0,
            ' checks the first box of each group.
            Case 1
            Case 2
            Case 3
                CheckBox1.Checked = False
                CheckBox2.Checked = True
                CheckBox3.Checked = False
                CheckBox4.Checked = False

                CheckBoxB1.Checked = False
                CheckBoxB2.Checked = True
                CheckBoxB3.Checked = False
                CheckBoxB4.Checked = False
            Case 4
                CheckBox1.Checked = False
                CheckBox2.Checked = False
                CheckBox3.Checked = True
                CheckBox4.Checked = False

                CheckBoxB1.Checked = False
                CheckBoxB2.Checked = False
                CheckBoxB3.Checked = True
                CheckBoxB4.Checked = False
            Case 5
                CheckBox1.Checked = False
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = True

                CheckBoxB1.Checked = False
                CheckBoxB2.Checked = False
                CheckBoxB3.Checked = False
                CheckBoxB4.Checked = True
            Case Else
                CheckBox1.Checked = True
                CheckBox2.Checked = False
                CheckBox3.Checked = False
                CheckBox4.Checked = False

                CheckBoxB1.Checked = True
                CheckBoxB2.Checked = False
                CheckBoxB3.Checked = False
                CheckBoxB4.Checked = False
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' The current cleaner is added first, so it appears in both lists even if TR_Basic_Item lacks
    ''' it; a name found in both places is listed twice. On error the lists may stay partly filled.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler

        '清扫人员
        ComboBox1.Items.Add(Trim(m_strUserName))
        ComboBox2.Items.Add(Trim(m_strUserName))

        ' Single quotes in the chain number are doubled so the SQL string literal stays intact.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Type='清扫人员'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim imds, i As Integer
                imds = mds.Tables(0).Rows.Count
                If imds > 0 Then
                    For i = 0 To imds - 1
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(CType(mds.Tables(0).Rows(i)("Item_Name"), String)))
                            ComboBox2.Items.Add(Trim(CType(mds.Tables(0).Rows(i)("Item_Name"), String)))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Setting Text shows the current cleaner even if no list entry matches exactly.
        ComboBox1.Text = Trim(m_strUserName)
        ComboBox2.Text = Trim(m_strUserName)

        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo ErrorHandler

        Dim intMinus As Integer
        Dim strCleanMan As String


        strCleanMan = Trim(ComboBox2.Text)
        If strCleanMan.Length < 1 Then
            ShowTostMessage(Me, "请选择新清扫人员！", 1200, True)
            Exit Sub
        End If

        ' Maps the B group to a type: B2→3, B3→4, B4→5, otherwise 1. If several boxes are checked,
        ' the first match in that order wins.
        intMinus = 1
        If CheckBoxB2.Checked = True Then
            intMinus = 3
        ElseIf CheckBoxB3.Checked = True Then
            intMinus = 4
        ElseIf CheckBoxB4.Checked = True Then
            intMinus = 5
        End If
        m_intNewDoType = intMinus

        ' Rejects a change that keeps both the cleaner and the cleaning type; m_strUserName is
        ' compared trimmed.
        If strCleanMan = Trim(m_strUserName) And m_intNewDoType = m_intOldDoType Then
            ShowTostMessage(Me, "请选择新清扫人员！", 1200, True)
            Exit Sub
        End If

        ' The name field is overwritten, so after a confirm the caller reads the new cleaner from
        ' m_strUserName.
        m_strUserName = strCleanMan

        ' A changed cleaner with an unchanged type keeps the old value. For example, old type 3
        ' changed to B3 gives type 4, so the value comes from Room_OkVal2.
        If m_intNewDoType <> m_intOldDoType Then
            m_fltNewValue = GetRoomClearValue(m_intNewDoType)
        Else
            m_fltNewValue = m_fltOldValue
        End If
        m_blnUpdateFlag = True
        Close()
        Exit Sub
' A lookup error re-raised by GetRoomClearValue lands here, so the dialog stays open with the flag
' still False.
ErrorHandler:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Returns 0 when there is no matching room row or the column is null; errors are passed to the caller.
    ''' </summary>
    Private Function GetRoomClearValue(ByVal p_intTypeID As Integer) As Double
        On Error GoTo ErrorHandler

        GetRoomClearValue = 0

        If mds IsNot Nothing Then mds.Clear()
        ' Joins the room to its room type through TypeListNo = ListNo, limited to the current
        ' chain. Only the first returned row is read.
        sqlstr = "SELECT b.Room_OkVal,b.Room_OkVal1,b.Room_OkVal2,b.Room_OkVal3 FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo" & _
            " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    ' Type 3, 4 or 5 reads Room_OkVal1, 2 or 3. Any other type, including 1, reads
                    ' Room_OkVal.
                    Select Case p_intTypeID
                        Case 3
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_OkVal1")) = False Then GetRoomClearValue = CType(mds.Tables(0).Rows(0)("Room_OkVal1"), Double)
                        Case 4
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_OkVal2")) = False Then GetRoomClearValue = CType(mds.Tables(0).Rows(0)("Room_OkVal2"), Double)
                        Case 5
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_OkVal3")) = False Then GetRoomClearValue = CType(mds.Tables(0).Rows(0)("Room_OkVal3"), Double)
                        Case Else
                            If IsDBNull(mds.Tables(0).Rows(0)("Room_OkVal")) = False Then GetRoomClearValue = CType(mds.Tables(0).Rows(0)("Room_OkVal"), Double)
                    End Select
                End If
            End If
            mds.Clear()
        End If

        Exit Function
ErrorHandler:
        ' Re-raising passes the original number, source and description to Button1_Click's
        ' handler.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
End Class
