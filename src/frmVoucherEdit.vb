''' <summary>
''' Shows one voucher row from TR_Vouchers_Item and lets the user change its state or remarks. The
''' caller sets m_strListNo, then shows the form. Load clears the display, RefreshReport copies the
''' row into labels and fields, and the shown state decides which action buttons are enabled. Each
''' action runs one UPDATE through RunCommSql, sets m_blnUpdateFlag and usually closes the form, so
''' the caller can read the flag afterwards to decide whether to reload its list. All handlers
''' swallow errors through On Error, so a failure leaves the form open with no message.
''' </summary>
Public Class frmVoucherEdit
    ''' <summary>
    ''' Reset to False on Load and set to True by every path that sends an UPDATE, including the
    ''' expiry path that keeps the form open.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean  '数据更新标志，True 数据有更新 False 数据未更新
    Public m_strListNo As String   '记录编号
    ''' <summary>
    ''' Filled from Item_Days in RefreshReport; Button1 uses it as the day count when computing
    ''' EndTime, so it stays 0 when the column is null.
    ''' </summary>
    Private m_intSelDays As Integer  '有效天数
    ''' <summary>
    ''' Start and end of the daily valid window, read in RefreshReport and shown together in
    ''' LabelT15 as HH:mm.
    ''' </summary>
    Private m_datTime1 As DateTime
    Private m_datTime2 As DateTime

    Private Sub frmVoucherEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Esc键 并且 按钮有效 退出
        On Error GoTo errProc
        ' KeyPreview is on, so the form sees these keys before the focused control. A shortcut
        ' only acts when its button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Me.Button0.Enabled Then
                ' Esc goes through the same handler as the close button, so the form closes
                ' without saving.
                Call Button0_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.MButton1.Enabled Then
                ' F1 saves only the remarks, through the same path as clicking MButton1.
                Call MButton1_Click(sender, e)
            End If
        End If
        Exit Sub
errProc:
        ' Any error raised by the called handler ends here and is discarded.
        Err.Clear()
    End Sub

    Private Sub frmVoucherEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""
        LabelT8.Text = ""
        LabelT9.Text = ""
        LabelT10.Text = ""
        LabelT11.Text = ""
        LabelT12.Text = ""
        LabelT14.Text = ""
        LabelT15.Text = ""
        TextBox1.Text = ""
        ' These defaults stay in place when the record has no days or time window.
        m_intSelDays = 0
        ' Both window times start equal, so a record with no window fields shows the same start
        ' and end time.
        m_datTime1 = Now()
        m_datTime2 = m_datTime1

        ' This must run before the Select below, which reads the state text it fills in.
        Call RefreshReport()

        '设置按钮状态
        Select Case Trim(LabelT5.Text)
            Case "登记"
                ' State 0 (registered) allows activation (Button1) and cancellation (Button3), but
                ' not use.
                Button1.Enabled = True
                Button2.Enabled = False
                Button3.Enabled = True
            Case "激活"
                ' State 1 (activated) allows only use (Button2).
                Button1.Enabled = False
                Button2.Enabled = True
                Button3.Enabled = False
            Case "使用"
                ' States 2, 3 and 4 are final here, so all three actions are off; MButton1 stays
                ' enabled so remarks can still be saved. If the label text matches no case, for
                ' example after a failed load, the buttons keep whatever Enabled values they
                ' already had.
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
            Case "取消"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
            Case "过期"
                Button1.Enabled = False
                Button2.Enabled = False
                Button3.Enabled = False
        End Select
        ' Without this right every action button is disabled, overriding the state rules above.
        ' The shortcut keys check Enabled, so they are blocked too.
        If GetUserLimits("men_bar536") = False Then
            MButton1.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
        End If
        ' Set last so that nothing during loading counts as an update.
        m_blnUpdateFlag = False
    End Sub

    Private Sub RefreshReport()
        Dim strTemp As String
        Dim datTemp As Date
        Dim dbTemp As Double
        On Error GoTo errProc
        ' m_strListNo is put into the SQL without quotes, so the caller must set it to a numeric
        ' key before the form loads.
        sqlstr = "Select * From TR_Vouchers_Item Where ListNo=" & m_strListNo
        ' The dataset is reused between loads, so it is cleared before it is filled again.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Item_No is read without a DBNull check. Any error from here on jumps to
                    ' errProc, which leaves later labels at their Load defaults and skips the
                    ' final mds.Clear.
                    LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Item_No"))
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Type")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Item_Type"))
                    Else
                        LabelT2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Value")) Then
                        dbTemp = mds.Tables(0).Rows(0).Item("Item_Value")
                        ' Double.ToString gives the shortest form, so 50 shows as "50" and 12.5
                        ' shows as "12.5".
                        LabelT3.Text = Trim(dbTemp.ToString)
                    Else
                        LabelT3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Days")) Then
                        m_intSelDays = mds.Tables(0).Rows(0).Item("Item_Days")
                        LabelT4.Text = Trim(m_intSelDays.ToString)
                    Else
                        LabelT4.Text = ""
                    End If
                    ' A null state, or a code outside 0 to 4, keeps this default. For example,
                    ' Item_State 7 shows as registered, and Load then enables Button1 and Button3.
                    strTemp = "登记"
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_State")) Then
                        Select Case mds.Tables(0).Rows(0).Item("Item_State")
                            Case 0
                                strTemp = "登记"
                            Case 1
                                strTemp = "激活"
                            Case 2
                                strTemp = "使用"
                            Case 3
                                strTemp = "取消"
                            Case 4
                                strTemp = "过期"
                        End Select
                    End If
                    LabelT5.Text = strTemp
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) Then
                        datTemp = mds.Tables(0).Rows(0).Item("TradeTime")
                        ' Only the date part is shown for the trade time.
                        LabelT6.Text = datTemp.ToString("yyyy-MM-dd")
                    Else
                        LabelT6.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) Then
                        LabelT7.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    Else
                        LabelT7.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("StartTime")) Then
                        datTemp = mds.Tables(0).Rows(0).Item("StartTime")
                        ' A 1900 date marks "not set" and is shown as blank.
                        If datTemp.Year = 1900 Then
                            LabelT8.Text = ""
                        Else
                            LabelT8.Text = datTemp.ToString("yyyy-MM-dd HH:mm")
                        End If
                    Else
                        LabelT8.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SendMan")) Then
                        LabelT9.Text = Trim(mds.Tables(0).Rows(0).Item("SendMan"))
                    Else
                        LabelT9.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                        datTemp = mds.Tables(0).Rows(0).Item("EndTime")
                        If datTemp.Year = 1900 Then
                            LabelT10.Text = ""
                        Else
                            LabelT10.Text = datTemp.ToString("yyyy-MM-dd")
                        End If
                    Else
                        LabelT10.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedTime")) Then
                        datTemp = mds.Tables(0).Rows(0).Item("UsedTime")
                        If datTemp.Year = 1900 Then
                            LabelT11.Text = ""
                        Else
                            LabelT11.Text = datTemp.ToString("yyyy-MM-dd HH:mm")
                        End If
                    Else
                        LabelT11.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedMan")) Then
                        ' Unlike most fields, UsedMan and Sub_No are copied without trimming.
                        LabelT12.Text = mds.Tables(0).Rows(0).Item("UsedMan")
                    Else
                        LabelT12.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_No")) Then
                        LabelT13.Text = mds.Tables(0).Rows(0).Item("Sub_No")
                    Else
                        LabelT13.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    Else
                        TextBox1.Text = ""
                    End If

                    '所属分店
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Chain_No")) Then
                        strTemp = Trim(mds.Tables(0).Rows(0).Item("Chain_No"))
                    Else
                        strTemp = ""
                    End If
                    ' An empty branch is shown as "所有", meaning usable at any branch.
                    If Trim(strTemp) = "" Then
                        strTemp = "所有"
                    End If
                    LabelT14.Text = strTemp

                    '有效时段
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time1")) Then
                        m_datTime1 = mds.Tables(0).Rows(0).Item("Time1")
                    Else
                        ' A missing time window falls back to 1900-01-01, which shows as 00:00.
                        m_datTime1 = CDate("1900-01-01")
                    End If
                    ' For example, Time1 at 08:30 and Time2 at 22:00 give "08:30至22:00", and two
                    ' null columns give "00:00至00:00".
                    strTemp = m_datTime1.ToString("HH:mm")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Time2")) Then
                        m_datTime2 = mds.Tables(0).Rows(0).Item("Time2")
                    Else
                        m_datTime2 = CDate("1900-01-01")
                    End If
                    strTemp += "至" & m_datTime2.ToString("HH:mm")
                    LabelT15.Text = strTemp
                End If
            End If
            ' The row has already been copied into the labels and module fields, so the shared
            ' dataset is emptied.
            mds.Clear()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub MButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MButton1.Click
        On Error GoTo errProc
        ' An empty list number does nothing and keeps the form open; the same guard is used by
        ' every action below.
        If (Trim(m_strListNo).Length > 0) Then
            ' Single quotes are doubled so the remark stays one SQL string literal.
            sqlstr = "UPDATE TR_Vouchers_Item SET Remarks='" & Replace(Trim(TextBox1.Text), "'", "''") & "' WHERE ListNo=" & m_strListNo
            Call RunCommSql(sqlstr, True, False, False)
            ' The remark is written whatever the voucher's state, so no Item_State condition
            ' appears in the WHERE clause.
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc
        If (Trim(m_strListNo).Length > 0) Then
            'TR_Vouchers
            sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=1,StartTime=GETDATE(),EndTime=DATEADD(day," & Trim(m_intSelDays.ToString) & ",GETDATE())"
            ' SendMan records the logged-in user who activated the voucher.
            sqlstr += ",SendMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',Remarks='" & Replace(Trim(TextBox1.Text), "'", "''") & "'"
            ' Only a registered voucher (state 0) can be activated.
            sqlstr += " WHERE ListNo=" & Trim(m_strListNo) & " AND Item_State=0"
            ' If the state is no longer 0, the UPDATE matches no rows, yet the flag is still set
            ' and the form still closes.
            Call RunCommSql(sqlstr, True, False, False)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim datTemp As Date
        Dim strTemp As String
        On Error GoTo errProc
        If (Trim(m_strListNo).Length > 0) Then
            ' The branch label shows "所有" for an empty Chain_No, so it is turned back to empty
            ' before comparing.
            strTemp = Trim(LabelT14.Text)
            If strTemp = "所有" Then
                strTemp = ""
            End If
            ' An empty branch means any branch may redeem it; otherwise it must equal the current
            ' branch.
            If strTemp = "" Or strTemp = main_ParamList.m_strCurrentChainNo Then
                ' The server date is used rather than the local clock, so expiry does not depend
                ' on the workstation's time setting.
                datTemp = GetServerDate()
                '过期判断
                If main_ParamList.StringToDate(LabelT10.Text) < datTemp.Date Then
                    '修改状态
                    sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=4 WHERE ListNo=" & Trim(m_strListNo) & " AND Item_State=1"
                    Call RunCommSql(sqlstr, True, False, False)
                    m_blnUpdateFlag = True
                    MsgBox("该电子券已过期，不能继续使用！", MsgBoxStyle.Exclamation, "提示")
                    ' This path leaves the form open after writing, so the user sees the message
                    ' while the caller still sees m_blnUpdateFlag as True once the form closes.
                    Exit Sub
                Else
                    'TR_Vouchers
                    sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=2,UsedTime=GETDATE(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                    sqlstr += ",Remarks='" & Replace(Trim(TextBox1.Text), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo) & " AND Item_State=1"
                    Call RunCommSql(sqlstr, True, False, False)
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            Else
                ' A branch mismatch writes nothing and does not change the update flag.
                MsgBox("该电子券不能在本分店使用！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errProc
        If (Trim(m_strListNo).Length > 0) Then
            '修改状态
            sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=3,UsedTime=GETDATE(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            ' The Item_State=0 condition limits cancellation to registered vouchers, which matches
            ' Button3 being enabled only for that state.
            sqlstr += ",Remarks='" & Replace(Trim(TextBox1.Text), "'", "''") & "' WHERE ListNo=" & Trim(m_strListNo) & " AND Item_State=0"
            Call RunCommSql(sqlstr, True, False, False)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

End Class
