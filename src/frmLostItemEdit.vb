' Registers a found item or edits and marks as collected an existing row of TR_Lost_List. The
' caller sets m_blnNewFlag and, when editing, m_strListNo before showing the form, then reads
' m_blnUpdateFlag after it closes. Load reads the server time, fills defaults, lets
' InitLostItemInform overwrite them from the stored row, and then enables Button3 according to the
' new flag, the collected status and the user's permission. Button1 (or F1) saves through
' SaveItem, which inserts or updates. Button3 marks the item collected, and both close the form
' only on success.
Imports DevComponents.DotNetBar

Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.Editors

Public Class frmLostItemEdit
    ''' <summary>
    ''' When True, the row read is skipped and SaveItem inserts; otherwise SaveItem updates the row
    ''' keyed by m_strListNo.
    ''' </summary>
    Public m_blnNewFlag As Boolean         '是否新增
    ''' <summary>
    ''' Reset to False at load and set True only after a successful save or collection, so the
    ''' caller can tell whether anything changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean      '数据修改标志
    ''' <summary>
    ''' Concatenated unquoted after ListNo=, so it must hold a numeric key.
    ''' </summary>
    Public m_strListNo As String           '单号
    ''' <summary>
    ''' Read once at load and used as the default pickup time, the displayed operation time and the
    ''' inserted TradeTime, so an insert records when the form opened, not when it was saved.
    ''' </summary>
    Private m_datServerTime As DateTime    '服务器时间

    '================================================================
    '处理键盘事件,Esc关闭窗口
    '================================================================
    Private Sub frmLostItemEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Keys act only while the matching button is enabled, so F1 cannot save an item already
        ' collected.
        If e.KeyCode = Keys.Escape Then                    'Esc关闭窗口
            If Me.Button2.Enabled Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub
    '=========================================================
    '窗口初始化
    '=========================================================
    Private Sub frmLostItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to err_err and is cleared silently, skipping the button-state steps and
        ' the flag reset that follow.
        On Error GoTo err_err
        '得到服务器时间
        m_datServerTime = GetServerDate()

        TextBox1.Text = ""                 '遗失物品名称
        TextBox2.Text = ""                 '遗失物品人员名称
        TextBox3.Text = ""                 '遗失物品描述备注
        TextBox4.Text = ""                 '遗失物品领取备注

        ' These values are defaults for a new entry; when editing, InitLostItemInform replaces
        ' them.
        DateTime1.Value = m_datServerTime
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = main_ParamList.m_strUserName
        LabelT3.Text = "未领取"            '遗失物品状态
        LabelT4.Text = ""                  '遗失物品领取时间
        LabelT5.Text = ""                  '遗失物品领取人员
        '初始化
        Call InitLostItemInform()
        If m_blnNewFlag Then
            Button3.Enabled = False
        Else
            Button3.Enabled = True
        End If

        ' A collected item can be neither saved nor collected again; Esc still closes the form.
        If Trim(LabelT3.Text) = "已领取" Then
            Button1.Enabled = False
            Button3.Enabled = False
        End If

        '检查领取权限 bar460
        If Not GetUserLimits("men_bar460") Then
            Button3.Enabled = False
        End If

        m_blnUpdateFlag = False
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '================================================================
    '初始化遗失物品数据
    '================================================================
    Private Sub InitLostItemInform()
        On Error GoTo err_err

        Dim datTemp As DateTime

        ' A new entry or a blank list number keeps the defaults set in Load.
        If m_blnNewFlag Then Exit Sub
        '单号
        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub
        sqlstr = "SELECT * FROM TR_Lost_List WHERE ListNo=" & m_strListNo
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub
        ' Only the first returned row is used; with no rows, the controls keep their defaults.
        If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
            '遗失物品名称
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("LostName")) Then
                TextBox1.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("LostName")))
            Else
                TextBox1.Text = ""
            End If
            '遗失物品人员名称（捡到物品的人）
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("PickUpMan")) Then
                TextBox2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("PickUpMan")))
            Else
                TextBox2.Text = ""
            End If
            '遗失物品描述（捡到物品时描述的物品情况）
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("PickUpComm")) Then
                TextBox3.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("PickUpComm")))
            Else
                TextBox3.Text = ""
            End If
            '遗失物品领取相关说明备注
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("GetComm")) Then
                TextBox4.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("GetComm")))
            Else
                TextBox4.Text = ""
            End If
            '遗失物品拾物时间
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("PickUpTime")) Then
                ' A null PickUpTime leaves the server time from Load in the picker.
                DateTime1.Value = CDate(mds.Tables(0).Rows(0).Item("PickUpTime"))
            End If
            '遗失物品操作时间
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                datTemp = CDate(mds.Tables(0).Rows(0).Item("TradeTime"))
                LabelT1.Text = datTemp.ToString("yyyy-MM-dd HH:mm:ss")
            Else
                LabelT1.Text = ""
            End If
            '遗失物品操作人员
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                LabelT2.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("TradeMan")))
            Else
                LabelT2.Text = ""
            End If

            '遗失物品状态
            LabelT3.Text = "未领取"
            '遗失物品状态0为未领取，1为已领取
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("LostState")) AndAlso mds.Tables(0).Rows(0).Item("LostState") > 0 Then
                LabelT3.Text = "已领取"
            End If

            '遗失物品领取时间
            LabelT4.Text = ""
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("GetTime")) Then
                datTemp = CDate(mds.Tables(0).Rows(0).Item("GetTime"))
                ' Inserts store GetTime as 2001-01-01, so this year test shows a blank for that
                ' stored value; for example, 2001-01-01 stays blank while a 2023 time is
                ' displayed.
                If datTemp.Year > 2001 Then
                    LabelT4.Text = datTemp.ToString("yyyy-MM-dd HH:mm:ss")
                End If
            End If
            '遗失物品领取人员
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("GetMan")) Then
                LabelT5.Text = CStr(mds.Tables(0).Rows(0).Item("GetMan"))
            Else
                LabelT5.Text = ""
            End If
        End If
        mds.Clear()
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '=========================================================
    'SQL 文本中的单引号转义
    '=========================================================
    Private Function SqlText(ByVal strValue As String) As String
        ' Doubling each quote, for example O'Brien to O''Brien, keeps the value inside its quoted
        ' SQL literal.
        Return Replace(strValue, "'", "''")
    End Function
    '=========================================================
    '保存遗失物品信息 
    '=========================================================
    Private Function SaveItem() As Boolean
        On Error GoTo err_err
        ' The result stays False after a validation failure, a failed command or an error, which
        ' shows its message and returns False.
        SaveItem = False
        Dim strNewName As String = Trim(TextBox1.Text)            '遗失物品名称
        Dim strPickUpMan As String = Trim(TextBox2.Text)          '拾物人员
        If strNewName.Length = 0 Then
            MsgBox("请输入物品名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strPickUpMan.Length = 0 Then
            MsgBox("请输入拾物人员名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If m_blnNewFlag Then
            '增加
            sqlstr = "INSERT INTO TR_Lost_List(Chain_No,TradeTime,TradeMan,LostName,LostState,PickUpTime,PickUpMan,PickUpComm,GetTime,GetMan,GetComm)"
            ' New rows start with LostState 0, a GetTime of 2001-01-01 and an empty GetMan; the
            ' chain number and user come from main_ParamList.
            sqlstr = sqlstr & " VALUES('" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & SqlText(main_ParamList.m_strUserName) & "','" & SqlText(strNewName) & "',0,'" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & SqlText(strPickUpMan) & "','" & SqlText(Trim(TextBox3.Text)) & "','2001-01-01','','" & SqlText(Trim(TextBox4.Text)) & "')"
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("失物登记:" & strNewName & ",拾物人:" & strPickUpMan)
                SaveItem = True
            End If
        Else
            '修改
            sqlstr = "Update TR_Lost_List Set LostName='" & SqlText(strNewName) & "',PickUpTime='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",PickUpMan='" & SqlText(strPickUpMan) & "',PickUpComm='" & SqlText(Trim(TextBox3.Text)) & "'"
            sqlstr = sqlstr & ",GetComm='" & SqlText(Trim(TextBox4.Text)) & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strListNo)
            SaveItem = RunCommSql(sqlstr, True, False, False)
            ' The log entry is written only when RunCommSql succeeds, as for insert.
            If SaveItem Then Call WriteUsedInform("修改遗失物品:" & strNewName & ",拾物人:" & strPickUpMan)
        End If
        Exit Function
err_err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' On failure the form stays open with the input intact for correction.
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    '===========================================================
    '物品领取
    '===========================================================
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_err
        ' A collection note is required; it is written to GetComm and replaces any note saved
        ' earlier.
        If Trim(TextBox4.Text).Length = 0 Then
            MsgBox("请输入领取说明！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        ' GetTime comes from the database clock at the moment of collection rather than from
        ' m_datServerTime, and GetMan is the current user.
        sqlstr = "UPDATE TR_Lost_List SET LostState=1,GetTime=GETDATE(),GetMan='" & SqlText(main_ParamList.m_strUserName) & "',GetComm='" & SqlText(Trim(TextBox4.Text)) & "' WHERE ListNo=" & m_strListNo
        If RunCommSql(sqlstr, True, False, False) Then
            Call WriteUsedInform("遗失物品领取:" & Trim(TextBox1.Text) & ",领取说明:" & Trim(TextBox4.Text))
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    '=============================================================
    '捡到物品名称
    '=============================================================
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter moves focus from the item name to the finder name and then to the description.
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub
    '=============================================================
    '捡到物品人员名称
    '=============================================================
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox3.Focus()
        End If
    End Sub
End Class
