' Edits one guest-history record in TR_His_Custom_Temp, either a customer feedback or a revisit
' entry, chosen by m_intTypeID. The caller sets the public fields before showing the form. Load
' fills default values, sets captions for the type and, for an existing record, overwrites the
' defaults from the database. Button1 or F1 runs SaveItem, which inserts or updates the record and
' writes a usage log entry. After the form closes, the caller can read m_blnUpdateFlag to learn
' whether anything was saved.
Imports DevComponents.DotNetBar

Public Class frmHisCustomItemEdit
    ''' <summary>
    ''' Load uses the revisit captions only for 1, so any other value gets the feedback captions.
    ''' SaveItem writes feedback log text only for 0, and the value is stored as TypeID on insert.
    ''' </summary>
    Public m_intTypeID As Integer       '0客户反馈，1回访
    ''' <summary>
    ''' Concatenated unquoted into the INSERT as HListNo, so it must be numeric text.
    ''' </summary>
    Public m_strHListNo As String
    Public m_blnNewFlag As Boolean      '新建记录
    ''' <summary>
    ''' Reset to False in Load and set True only after SaveItem succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean   '更新标志
    ''' <summary>
    ''' Read only when m_blnNewFlag is False, and it is placed unquoted into the SELECT and UPDATE.
    ''' </summary>
    Public m_strListNo As String        '修改单号
    ''' <summary>
    ''' Taken once at load, it seeds the date picker and the trade-time label shown for a new
    ''' record.
    ''' </summary>
    Dim m_datServerTime As DateTime
    '========================================================================================
    '处理键盘控制
    '========================================================================================
    Private Sub frmHisCustomItemEdit_KeyDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then     '按ESC直接退出
            ' Keys act only while the matching button is enabled, so F1 cannot save once loading
            ' has disabled Button1.
            If Button2.Enabled Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            '保存信息
            If Button1.Enabled Then Button1_Click(sender, e)
        End If
    End Sub
    Private Sub frmHisCustomItemEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo errlabel
        ' Defaults are set before InitLostItemInform so that an existing row's values replace
        ' them.
        m_datServerTime = GetServerDate()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox0.Text = ""
        DateTime1.Value = m_datServerTime
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = main_ParamList.m_strUserName
        If m_intTypeID = 1 Then
            Me.Text = "客史资料回访记录"
            LabelA1.Text = "回访日期："
            LabelA2.Text = "回访内容："
            LabelA3.Text = "回访结果："
        Else
            Me.Text = "客史资料客户反馈"
            LabelA1.Text = "反馈日期："
            LabelA2.Text = "反馈内容："
            LabelA3.Text = "反馈结果："
        End If
        Call InitLostItemInform()
        ' Focus is moved after the form is shown. Tick disables the timer, so it fires only once.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        Exit Sub
errlabel:
        ' Any load failure is swallowed, leaving the form partly filled.
        Err.Clear()
    End Sub
    '初始化显示
    Private Sub InitLostItemInform()
        On Error GoTo errlabel
        ' New records and a blank list number keep the defaults from Load.
        If m_blnNewFlag Then Exit Sub
        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub
        sqlstr = "SELECT * FROM TR_His_Custom_Temp WHERE ListNo=" + m_strListNo
        mds = GetDateSet(sqlstr, True, False)
        ' A missing dataset, like any error below, jumps to errlabel, which disables Button1 so a
        ' record that failed to load cannot be saved over.
        If mds Is Nothing Then GoTo errlabel
        If mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Text1")) Then
                    TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Text1"))
                Else
                    TextBox1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Text2")) Then
                    TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("Text2"))
                Else
                    TextBox2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomNo")) Then
                    TextBox0.Text = Trim(mds.Tables(0).Rows(0).Item("RoomNo"))
                Else
                    TextBox0.Text = ""
                End If
                ' A null ItemDay leaves the server date from Load, whereas other null fields are
                ' blanked.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemDay")) Then
                    DateTime1.Value = mds.Tables(0).Rows(0).Item("ItemDay")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                    Dim dt1 As DateTime
                    dt1 = mds.Tables(0).Rows(0).Item("TradeTime")
                    LabelT1.Text = dt1.ToString("yyyy-MM-dd HH:mm:ss")
                Else
                    LabelT1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                    LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                Else
                    LabelT2.Text = ""
                End If
            End If
        End If
        ' Clear empties the rows of the shared dataset after the values are copied.
        mds.Clear()
        Exit Sub
errlabel:
        Button1.Enabled = False
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        Dim strRoomNo As String
        Dim strText1 As String
        Dim strText2 As String
        On Error GoTo errlabel
        ' The insert branch returns True only when RunCommSql succeeds. Otherwise control falls
        ' through to Exit Function with False.
        SaveItem = False

        strRoomNo = Trim(TextBox0.Text)
        strText1 = Trim(TextBox1.Text)
        strText2 = Trim(TextBox2.Text)
        If m_blnNewFlag Then
            sqlstr = "INSERT INTO TR_His_Custom_Temp(HListNo,TradeTime,TradeMan,ItemDay,TypeID,Text1,Text2,RoomNo)"
            ' Single quotes are doubled in text values. TradeTime comes from the server's
            ' GetDate(), and ItemDay is stored as a date only, e.g. 2024-03-05.
            sqlstr += " VALUES(" + Trim(m_strHListNo) + ",GetDate(),'" + Replace(main_ParamList.m_strUserName, "'", "''") + "','" + DateTime1.Value.ToString("yyyy-MM-dd") + "'"
            sqlstr += "," + Trim(m_intTypeID.ToString) + ",'" + Replace(strText1, "'", "''") + "','" + Replace(strText2, "'", "''") + "','" + Replace(strRoomNo, "'", "''") + "')"
            If RunCommSql(sqlstr, True, False, False) Then
                If m_intTypeID = 0 Then
                    WriteUsedInform("客户反馈:" + DateTime1.Value.ToString("yyyy-MM-dd") + ",房号:" + strRoomNo)
                Else
                    WriteUsedInform("回访记录:" + DateTime1.Value.ToString("yyyy-MM-dd"))
                End If
                Return True
            End If
        Else
            ' The update leaves HListNo, TradeTime, TradeMan and TypeID unchanged, and ItemDay
            ' here includes the picker's time of day.
            sqlstr = "Update TR_His_Custom_Temp Set RoomNo='" + Replace(strRoomNo, "'", "''") _
            + "',ItemDay='" + DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") + "'"
            sqlstr += ",Text1='" + Replace(strText1, "'", "''") + "',Text2='" + Replace(strText2, "'", "''") + "' WHERE ListNo=" + Trim(m_strListNo)
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If SaveItem Then
                If m_intTypeID = 0 Then
                    WriteUsedInform("修改客户反馈:" + DateTime1.Value.ToString("yyyy-MM-dd") + ",房号:" + strRoomNo)
                Else
                    WriteUsedInform("修改回访记录:" + DateTime1.Value.ToString("yyyy-MM-dd"))
                End If
            End If
        End If
        Exit Function
errlabel:
        ' The error is shown and the function returns False, so Button1_Click keeps the form open.
        MsgBox(Err.Description, vbExclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form closes only after a successful save, so a failed save keeps the user's input
        ' for another try.
        If SaveItem() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errlabel
        Timer1.Enabled = False
        TextBox1.Focus()
        Exit Sub
errlabel:
        Err.Clear()
    End Sub
End Class
