Imports DevComponents.DotNetBar
Public Class frmMaintainEdit
    '相关变量
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Set to False on each load and to True only after a successful save, just before the form
    ''' closes, so a caller can read it after closing to tell whether a record was written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Record number of the row being edited. A blank value becomes "0" on load, and every query
    ''' converts it with CLng(Val(...)), so text such as "12a" resolves to 12 and non-numeric text
    ''' resolves to 0.
    ''' </summary>
    Public m_strListNo As String     '记录号

    '--------------
    Private m_datServerTime As Date

    ''' <summary>
    ''' Escape closes the form. F1 saves, but only when the save button is enabled, so F1 cannot
    ''' save past the permission check made on load. Any error here is cleared and ignored.
    ''' </summary>
    Private Sub frmMaintainEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo handleErr
        '按键事件
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
        Exit Sub
handleErr:
        Err.Clear()
    End Sub

    Private Sub frmMaintainEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Gives the later CLng(Val(...)) conversions a numeric string, so they never see blank
        ' text.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"

        '加载基础项目
        Call InitBasicItem()

        '初始化相关信息
        Call InitControl()

        '检查相关权限
        If m_blnNewFlag = False Then  '修改信息
            ' The permission is only checked when editing an existing record; in new mode the save
            ' button keeps its designer state.
            If mdlPublic.GetUserLimits("men_bar524") = True Then
                Me.Button1.Enabled = True
            Else
                Me.Button1.Enabled = False
            End If
        End If
        ' Cleared after initialisation so that only a later successful save can set it to True.
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' The form closes only when the save succeeds; on a failed check or a failed write it stays
    ''' open with the input intact, so the user can correct it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo handleErr
        '保存信息
        If SaveMaintainInform() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
handleErr:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        '关闭信息
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the maintenance-type list with item names for the current chain plus those with an
    ''' empty chain number, sorted by name. The empty first entry lets the combo start blank.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo handleErr
        Dim i As Integer = 0
        Dim k As Integer = 0
        '初始化基础数据信息
        '加载所有基础数据项目
        Me.ComboBox1.Items.Add("")
        '-------------------
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='工程维护类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is a shared dataset that InitControl also uses, so it is cleared before reuse and
        ' again after the rows are copied out.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    For i = 0 To k - 1
                        ' Null names are skipped rather than added as blank entries.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox1.Text = ""
        Exit Sub
handleErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sets defaults from the server time, which stand as the values for a new record. In edit mode
    ''' it then overwrites them from the TR_Maintain_List row matching m_strListNo.
    ''' </summary>
    Private Sub InitControl()
        '初始化相关列表
        On Error GoTo handleErr
        '获取系统时间
        m_datServerTime = GetServerDate()

        '获取时间
        Dim myTime As Date = m_datServerTime

        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = Trim(main_ParamList.m_strUserName)
        Me.DateTime1.Value = m_datServerTime
        Me.DateTime2.Value = m_datServerTime
        '----------------
        If m_blnNewFlag = True Then Exit Sub
        '获取工程维护记录
        sqlstr = "SELECT * FROM TR_Maintain_List WHERE ListNo=" & CLng(Val(Trim(m_strListNo)))
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' myTime carries forward across the date fields: a null column keeps the
                    ' previous value. For example, with StartTime 08:00 and EndTime null, both
                    ' pickers show 08:00; if TradeTime is also null, the label shows 08:00 too.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartTime")) Then
                        myTime = CDate(mds.Tables(0).Rows(0).Item("StartTime"))
                    End If
                    Me.DateTime1.Value = myTime

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                        myTime = CDate(mds.Tables(0).Rows(0).Item("EndTime"))
                    End If
                    Me.DateTime2.Value = myTime

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        myTime = CDate(mds.Tables(0).Rows(0).Item("TradeTime"))
                    End If
                    LabelT1.Text = myTime.ToString("yyyy-MM-dd HH:mm")

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        LabelT2.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomNo")) Then
                        Me.TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("RoomNo"))
                    Else
                        Me.TextBox1.Text = ""
                    End If

                    ' DoType is added to the combo items even if it is already listed, so a stored
                    ' type that no longer appears in the basic items can still be displayed and
                    ' kept.
                    Dim strDoType As String
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DoType")) Then
                        strDoType = Trim(mds.Tables(0).Rows(0).Item("DoType"))
                    Else
                        strDoType = ""
                    End If
                    If strDoType.Length > 0 Then
                        ComboBox1.Items.Add(strDoType)
                        ComboBox1.Text = strDoType
                    Else
                        ComboBox1.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        Me.TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        Me.TextBox2.Text = ""
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
handleErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when validation passes and the SQL command reports success. Remarks are
    ''' checked before type, so an empty remark is reported first. A failed write or a runtime error
    ''' returns False.
    ''' </summary>
    Private Function SaveMaintainInform() As Boolean
        On Error GoTo handleErr
        Dim blnFlag As Boolean = False
        Dim strDoType As String
        Dim strRoomNo, strMemo As String
        Dim myTime As Date

        '提取变量
        strMemo = Trim(Me.TextBox2.Text)
        strRoomNo = Trim(Me.TextBox1.Text)
        strDoType = Trim(Me.ComboBox1.Text)

        '检查相关信息
        If strMemo.Length = 0 Then
            ShowTostMessage(Me, "维护说明不能为空,请输入维护说明！", 3000, True)
            Me.TextBox2.Focus()
            Return blnFlag
        End If
        If strDoType.Length = 0 Then
            ShowTostMessage(Me, "维护类型不能为空！", 2000, True)
            If Me.ComboBox1.Enabled = True Then Me.ComboBox1.Focus()
            Return blnFlag
        End If
        ' Apostrophes in the remark are stored as "~", so "it's" is saved as "it~s". Apostrophes
        ' in room number and type are doubled instead, so "A'1" is stored unchanged.
        strMemo = strMemo.Replace("'", "~")
        strRoomNo = strRoomNo.Replace("'", "''")

        If m_blnNewFlag = True Then   '添加新记录时
            ' A new record takes TradeTime from the database clock via GETDATE(), and takes the
            ' user and chain from main_ParamList. The two picker values are written as yyyy-MM-dd
            ' HH:mm:ss text.
            sqlstr = "INSERT INTO TR_Maintain_List(TradeTime,TradeMan,StartTime,EndTime,RoomNo,"
            sqlstr = sqlstr & "DoType,Chain_No,Remarks)"
            sqlstr = sqlstr & "VALUES(GETDATE(),'" & Trim(main_ParamList.m_strUserName) & "','"
            sqlstr = sqlstr & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",'" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','"
            sqlstr = sqlstr & strRoomNo & "','" & strDoType.Replace("'", "''") & "','" & Trim(main_ParamList.m_strCurrentChainNo)
            sqlstr = sqlstr & "','" & strMemo & "')"
            If RunCommSql(sqlstr, True, False, False) = True Then
                ' The usage log is written only after the insert succeeds.
                Call WriteUsedInform("工程维护:添加维护," & strDoType)
                Return True
            End If
        Else                         '修改信息
            ' An update rewrites only times, room, type and remarks; TradeTime, TradeMan and
            ' Chain_No keep their stored values.
            sqlstr = "UPDATE TR_Maintain_List SET StartTime='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",EndTime='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "',RoomNo='" & strRoomNo & "'"
            sqlstr = sqlstr & ",DoType='" & strDoType.Replace("'", "''") & "',Remarks='" & strMemo & "' WHERE ListNo=" & CLng(Val(m_strListNo))
            If RunCommSql(sqlstr, True, False, False) = True Then
                ' As with the insert, the log entry follows only a successful update.
                Call WriteUsedInform("工程维护:修改维护," & strDoType)
                Return True
            End If
        End If
        Return blnFlag
handleErr:
        Err.Clear()
        Return blnFlag
    End Function

    ''' <summary>
    ''' Enter in the room-number box moves focus to the remarks box, and only when that box is
    ''' enabled.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then  '回车触发
            '获取焦点
            If Me.TextBox2.Enabled = True Then TextBox2.Focus()
        End If
    End Sub
End Class
