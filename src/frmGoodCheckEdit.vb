''' <summary>
''' A form that registers a new stored-goods entry in TR_Goods_Check, edits an existing one, or
''' marks one as collected. On load it fills default values from the time read at open and the
''' current user, then InitLostItemInform replaces them with the stored row when an existing ListNo
''' is being edited. Save validates the fields and runs SaveItem's INSERT or UPDATE; a new entry
''' then opens frmRPTGoods through Button4_Click before the form closes. Callers set m_blnNewFlag
''' and m_strListNo before showing the form, and m_blnUpdateFlag is True after close only if a save
''' or collection succeeded.
''' </summary>
Public Class frmGoodCheckEdit
    ''' <summary>
    ''' True means a new entry: loading is skipped, SaveItem inserts instead of updating, and
    ''' Button3 and Button4 start disabled.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Key of the edited row; it goes through CLng, so a non-numeric value raises an error, and an
    ''' empty value skips loading.
    ''' </summary>
    Public m_strListNo As String
    ''' <summary>
    ''' Captured once at load; the insert uses it as TradeTime, so the stored time is when the form
    ''' opened, not when Save was pressed.
    ''' </summary>
    Dim m_datServerTime As DateTime

    ''' <summary>
    ''' Escape triggers Button2 (close) and F1 triggers Button1 (save), each only while that button
    ''' is enabled, matching what a mouse click could do.
    ''' </summary>
    Private Sub frmGoodCheckEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '------------------------------------------------------------
        If (e.KeyCode = Keys.Escape) Then
            If (Button2.Enabled) Then
                Call Button2_Click(sender, e)
            End If
        ElseIf (e.KeyCode = Keys.F1) Then
            If (Button1.Enabled) Then
                Call Button1_Click(sender, e)
            End If
        End If
        '------------------------------------------------------------
    End Sub

    Private Sub frmGoodCheckEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------
        On Error GoTo ErrorHandler

        ' Defaults are set before InitLostItemInform so that, when a stored row exists, its values
        ' overwrite them; for a new entry these defaults remain on screen.
        m_datServerTime = GetServerDate()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = main_ParamList.m_strUserName
        ' A new entry shows "not collected", with collection time and user equal to the
        ' registration ones.
        LabelT3.Text = "未取回"
        LabelT4.Text = LabelT1.Text
        LabelT5.Text = main_ParamList.m_strUserName
        ' Returns at once for a new entry or an empty ListNo.
        Call InitLostItemInform()

        If (m_blnNewFlag) Then
            Button3.Enabled = False '取回按钮稍后再能操作
            Button4.Enabled = False
        Else
            Button3.Enabled = True
            Button4.Enabled = True
        End If

        ' This label only reads "collected" when InitLostItemInform found GetOutFlag > 0; saving
        ' and collecting are then blocked, while Button4 stays usable.
        If (Trim(LabelT3.Text) = "已取回") Then
            ' 如果已设置取回,则不再允许任何操作
            Button1.Enabled = False
            Button3.Enabled = False '不再能操作
        End If
        ' Reset here so the caller sees False unless a later save or collection succeeds.
        m_blnUpdateFlag = False
        '-------------------------------------
        Exit Sub
' Any load error is discarded, leaving the form open with whatever fields were already filled.
ErrorHandler:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------
    Private Sub InitLostItemInform()
        '-------------------------------------------------------------------------
        On Error GoTo ErrorHandler
        Dim m_datTradeTime As DateTime
        '-------------------------------------------------------------------------

        If (Me.m_blnNewFlag) Then Exit Sub
        '-------------------------------------------------------------------------
        m_strListNo = Trim(m_strListNo)
        If (m_strListNo.Length = 0) Then Exit Sub
        '检测数据库

        sqlstr = "SELECT * FROM TR_Goods_Check WHERE ListNo=" & CLng(m_strListNo)
        ' Only the first returned row is read; if no row matches, the defaults from load stay
        ' visible.
        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If (mds.Tables.Count > 0) Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' 进行初始化赋值操作
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("GoodsNo")) = False) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("GoodsNo"))
                    Else
                        TextBox1.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("GuestName")) = False) Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("GuestName"))
                    Else
                        TextBox2.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("RoomNo")) = False) Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0).Item("RoomNo"))
                    Else
                        TextBox3.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False) Then
                        TextBox4.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox4.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False) Then
                        m_datTradeTime = CDate(mds.Tables(0).Rows(0).Item("TradeTime"))
                        LabelT1.Text = m_datTradeTime.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        LabelT1.Text = ""
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) = False) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        LabelT2.Text = ""
                    End If
                    ' Reset to "not collected" first; a null or zero GetOutFlag keeps it, while a
                    ' value of 1 (as set by Button3) changes it to "collected".
                    LabelT3.Text = "未取回"
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("GetOutFlag")) = False) Then
                        If (mds.Tables(0).Rows(0).Item("GetOutFlag") > 0) Then LabelT3.Text = "已取回"
                    End If
                    LabelT4.Text = ""
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("GetOutTime")) = False) Then
                        m_datTradeTime = CDate(mds.Tables(0).Rows(0).Item("GetOutTime"))
                        ' New rows store '2001-01-01' as GetOutTime, so any date in 2001 or
                        ' earlier is treated as unset and shown blank.
                        If (m_datTradeTime.Year > 2001) Then
                            LabelT4.Text = m_datTradeTime.ToString("yyyy-MM-dd HH:mm:ss")
                        End If
                    End If
                    If (IsDBNull(mds.Tables(0).Rows(0).Item("GetOutMan")) = False) Then
                        LabelT5.Text = mds.Tables(0).Rows(0).Item("GetOutMan")
                    Else
                        LabelT5.Text = ""
                    End If
                End If
            End If
            ' Empties the shared dataset's tables once the values have been copied into the
            ' controls.
            mds.Clear()
        End If
        '-------------------------------------
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------
    Private Function SaveItem() As Boolean
        '------------------------------------
        On Error GoTo ErrorHandler
        ' Returns True only when the SQL command succeeds; an empty goods number or remarks shows
        ' a warning and returns False, while guest name and room may be empty.
        Dim i As Integer
        Dim strGoodNo, strRemarks As String
        '-------------------------------------------------------------------------
        SaveItem = False
        strGoodNo = Trim(TextBox1.Text)
        strRemarks = Trim(TextBox4.Text)
        If (strGoodNo.Length = 0) Then
            MsgBox("请输入物品寄存编号！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        ElseIf (strRemarks.Length = 0) Then
            MsgBox("请输入寄存说明信息！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If (Me.m_blnNewFlag) Then
            '新增的情况
            sqlstr = "INSERT INTO TR_Goods_Check(Chain_No,TradeTime,TradeMan,GoodsNo,GuestName,RoomNo,Remarks,GetOutFlag,GetOutTime,GetOutMan)"
            ' Each text value has its single quotes doubled before being placed inside a SQL
            ' string literal, e.g. O'Neil becomes O''Neil.
            sqlstr &= " VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr &= "','" & Replace(main_ParamList.m_strUserName, "'", "''") & "','" & Replace(strGoodNo, "'", "''") & "','" & Replace(Trim(TextBox2.Text), "'", "''") & "','" & Replace(Trim(TextBox3.Text), "'", "''")
            ' New rows start uncollected: GetOutFlag 0, the 2001-01-01 placeholder time that
            ' InitLostItemInform hides, and an empty collector name.
            sqlstr &= "','" & Replace(strRemarks, "'", "''") & "',0,'2001-01-01','')"
            If (RunCommSql(sqlstr, True, False, False)) Then
                ' The log entry is written only after a successful insert; its return value is not
                ' checked.
                i = WriteUsedInform("物品寄存登记:寄存号" & strGoodNo & ",说明:" & strRemarks)
                SaveItem = True
            End If
        Else
            ' 更新操作
            sqlstr = "Update TR_Goods_Check Set GoodsNo='" & Replace(strGoodNo, "'", "''") & "',GuestName='" & Replace(Trim(TextBox2.Text), "'", "''") & "',RoomNo='" & Replace(Trim(TextBox3.Text), "'", "''") & "'"
            ' The update leaves TradeTime, TradeMan and the collection fields unchanged; a
            ' non-numeric ListNo makes CLng raise an error, which the handler reports.
            sqlstr &= ",Remarks='" & Replace(strRemarks, "'", "''") & "' WHERE ListNo=" & CLng(Trim(m_strListNo))
            SaveItem = RunCommSql(sqlstr, True, False, False)
            If (SaveItem) Then i = WriteUsedInform("修改物品寄存:" & strGoodNo & ",说明:" & strRemarks)

        End If
        '-------------------------------------
        Exit Function
ErrorHandler:
        ' The error text is shown and the function returns False, so Button1_Click re-enables
        ' saving.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function
    '-------------------------------------------------------------------------

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' 关闭窗体
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Captured before saving so the choice to open the slip form depends on the mode the form
        ' was opened in.
        Dim blnIsNew As Boolean = m_blnNewFlag
        '-------------------------------------
        On Error GoTo ErrorHandler
        If (Button1.Enabled = False) Then Exit Sub
        ' Disabled while saving so a second click or F1 cannot submit the same entry twice.
        Button1.Enabled = False
        '-------------------------------------------------------------------------
        If (SaveItem() = True) Then
            If (blnIsNew) Then
                Button4.Enabled = True
                ' Opens frmRPTGoods with the values just entered; m_strListNo is still the value
                ' passed in, because the new row's ListNo is not read back.
                Call Button4_Click(sender, e)
            End If
            m_blnUpdateFlag = True
            Me.Close()
        Else
            ' Re-enabled after a failed validation or SQL error so the user can correct the fields
            ' and retry.
            Button1.Enabled = True
        End If
        Exit Sub
ErrorHandler:
        Button1.Enabled = True
        Err.Clear()
        '-------------------------------------
    End Sub
    '--------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '--------------------------------------------------------------
        On Error GoTo ErrorHandler
        Dim i As Integer
        '--------------------------------------------------------------
        i = MsgBox("确实要设置寄存物品已取回吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "寄存物品——提示")
        If (i = MsgBoxResult.Yes) Then
            ' GETDATE() stamps the collection time from the database server clock, not
            ' m_datServerTime; GetOutFlag=1 is what makes the label show "collected" on the next
            ' open.
            sqlstr = "UPDATE TR_Goods_Check SET GetOutFlag=1,GetOutTime=GETDATE(),GetOutMan='" & Replace(main_ParamList.m_strUserName, "'", "''") & "' WHERE ListNo=" & CLng(m_strListNo)
            If (RunCommSql(sqlstr, True, False, False)) Then
                i = WriteUsedInform("寄存物品取回:寄存编号" & Trim(TextBox1.Text) & ",说明:" & Trim(TextBox4.Text))
                m_blnUpdateFlag = True '刷新列表信息
                ' The form closes only when the update succeeds; on failure it stays open with the
                ' flag unchanged.
                Me.Close()
            End If
        Else
            Exit Sub
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '------------------------------------------------------------------------

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter moves through the fields in order 1 → 2 → 3 → 4; the last field has no handler, so
        ' Enter there does nothing here.
        If (e.KeyCode = Keys.Enter) Then
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            TextBox4.Focus()
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '-------------------------------------
        On Error GoTo ErrorHandler
        ' Passes the trimmed on-screen values to frmRPTGoods, shows it modally, and disposes it
        ' once it closes.
        Dim f As New frmRPTGoods

        f.m_strJBNo = Trim(TextBox1.Text)
        f.m_strListNo = Trim(m_strListNo)
        f.m_strManName = Trim(TextBox2.Text)
        f.m_strRoomNo = Trim(TextBox3.Text)
        f.m_strRemarks = Trim(TextBox4.Text)
        ' For a new entry this text has no seconds ("yyyy-MM-dd HH:mm" from load), while a loaded
        ' row includes them.
        f.m_strTradeTime = Trim(LabelT1.Text)
        f.m_strUserName = Trim(LabelT2.Text)
        f.ShowDialog()
        f.Dispose()
        f = Nothing
        '-------------------------------------
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '-------------------------------------------------------------------------------------------------
End Class
