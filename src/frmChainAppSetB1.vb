''' <summary>
''' Edits one row of TR_AppNews_RoomType. In edit mode, Load fills the text boxes and the three
''' state checkboxes from the row whose ListNo is m_strListNo. In new mode, Load starts Timer1,
''' whose first tick opens the room-type picker. Save turns the fields into an INSERT (under
''' m_strAListNo) or an UPDATE (by ListNo), logs it, sets m_blnUpdateFlag and closes. Callers set
''' m_blnNewFlag and the list numbers before showing the form, then read m_blnUpdateFlag afterwards
''' to learn whether anything was saved.
''' </summary>
Public Class frmChainAppSetB1
    Public m_blnUpdateFlag As Boolean               '修改标志
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Parent number written as AListNo on insert; it is pasted unquoted into the SQL, so it must
    ''' be numeric text.
    ''' </summary>
    Public m_strAListNo As String = "0"
    Public m_strListNo As String
    Private Sub Button0_Click(sender As Object, e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub frmChainAppSetB1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes without touching m_blnUpdateFlag, so the caller sees no change.
            Call Button0_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainAppSetB1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' These defaults stand for ItemState 0 and remain whenever no row is loaded.
        CheckR1.Checked = True
        CheckR2.Checked = False
        CheckR3.Checked = False
        If m_blnNewFlag = False Then          '1.初始化信息
            Call InitAppRoomType()
        Else
            ' The timer defers the modal picker until after Load returns, so this form is already
            ' up beneath it.
            Timer1.Enabled = True
        End If
        If Trim(m_strListNo) = "" Then m_strListNo = "0"
        ' Reset here so that only a successful save reports a change.
        m_blnUpdateFlag = False
    End Sub

    Private Sub InitAppRoomType()
        On Error GoTo L0
        Dim dblTemp As Double, intTemp As Integer
        If m_blnNewFlag = True Then Exit Sub
        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub
        '1.查询房型
        sqlstr = "SELECT * FROM TR_AppNews_RoomType WHERE ListNo=" + m_strListNo
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub
        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                    TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                Else
                    TextBox1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomPrice")) Then
                    dblTemp = mds.Tables(0).Rows(0).Item("RoomPrice")
                    TextBox2.Text = Trim(dblTemp.ToString)
                Else
                    TextBox2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) Then
                    intTemp = mds.Tables(0).Rows(0).Item("RoomCount")
                    TextBox3.Text = Trim(intTemp.ToString)
                Else
                    TextBox3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemState")) Then
                    intTemp = mds.Tables(0).Rows(0).Item("ItemState")
                Else
                    intTemp = 0
                End If
                ' ItemState 1 selects CheckR2 and 2 selects CheckR3; any other value, including a
                ' null read as 0, selects CheckR1.
                If intTemp = 1 Then
                    CheckR1.Checked = False
                    CheckR2.Checked = True
                    CheckR3.Checked = False
                ElseIf intTemp = 2 Then
                    CheckR1.Checked = False
                    CheckR2.Checked = False
                    CheckR3.Checked = True
                Else
                    CheckR1.Checked = True
                    CheckR2.Checked = False
                    CheckR3.Checked = False
                End If
            End If
        End If
        mds.Clear()
        Exit Sub
L0:
        ' Any error abandons loading silently, leaving the fields as set so far.
        Err.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strRoomType As String, fltRoomPrice As Double, intRoomCount As Integer, intItemState As Integer
        strRoomType = Trim(TextBox1.Text)
        fltRoomPrice = main_ParamList.StringToDouble(TextBox2.Text)
        ' CInt throws on values beyond Integer range, for example 3000000000; the handler then
        ' swallows the error and nothing is saved.
        intRoomCount = CInt(main_ParamList.StringToLong(TextBox3.Text))
        ' If both CheckR2 and CheckR3 are checked, CheckR2 wins and the state is 1.
        If CheckR2.Checked = True Then
            intItemState = 1
        ElseIf CheckR3.Checked = True Then
            intItemState = 2
        Else
            intItemState = 0
        End If
        '1.检查录入状态
        If strRoomType.Length = 0 Then
            ShowTostMessage(Me, "请客房类型！", 1000, True)
            Exit Sub
        End If
        '2.保存
        If m_blnNewFlag Then
            ' ListNo is not supplied, so the new row's key is never known to this form.
            sqlstr = "INSERT INTO TR_AppNews_RoomType(AListNo,Room_Type,RoomPrice,RoomCount,ItemState) VALUES(" + Trim(m_strAListNo) + ","
            sqlstr = sqlstr + "'" + Replace(strRoomType, "'", "''") + "'," + Trim(fltRoomPrice.ToString) + "," + Trim(intRoomCount.ToString) + "," + Trim(intItemState.ToString) + ")"
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("添加优惠活动：添加房型:" + strRoomType)
                m_blnUpdateFlag = True
                ' The form closes only when the command succeeds; on failure it stays open with
                ' its input intact.
                Me.Close()
            End If
        Else
            sqlstr = "UPDATE TR_AppNews_RoomType SET Room_Type='" + Replace(Trim(strRoomType), "'", "''") + "',RoomPrice=" + Trim(fltRoomPrice.ToString) + ",RoomCount=" + Trim(intRoomCount.ToString)
            sqlstr = sqlstr + ",ItemState=" + Trim(intItemState.ToString) + " Where ListNo=" + m_strListNo
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("修改优惠活动:修改房型" + strRoomType)
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        Dim objFrmRoomT As New frmChainAppRoomTypeList
        objFrmRoomT.ShowDialog()
        ' Fields are overwritten only when the picker reports a selection; cancelling leaves them
        ' unchanged.
        If objFrmRoomT.m_blnUpdateFlag Then
            TextBox1.Text = Trim(objFrmRoomT.m_strRoomType)
            TextBox2.Text = CStr(objFrmRoomT.m_fltRoomPrice)
            TextBox3.Text = CStr(objFrmRoomT.m_intRoomCount)
        End If
        objFrmRoomT.Dispose()
        objFrmRoomT = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first keeps the picker from reopening on later ticks.
        Timer1.Enabled = False
        Call Button3_Click(sender, e)
    End Sub
End Class
