' Adds or edits one row of TR_Custom_Inform for the current chain, moves focus through the form
' when Enter is pressed, and switches the row's CustomState between '正常' and '注销'. Button1 calls
' SaveCustomInform, which uses m_blnIsNewFlag to choose between INSERT and UPDATE. After an INSERT
' it reads back the row's ListNo into m_strBListNo, and later updates and ButtonA1 target that
' ListNo. Methods share the sqlstr and mds fields for statements and query results.
' m_blnUpdateFlag is set after every successful write, and m_strOldCustomNo/m_strOldCustomName
' keep the last saved number and name for the log text.
Partial Public Class frmCustomInformEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True only when the INSERT or UPDATE command reports success. An empty field, a
    ''' duplicate number, a failed command or any runtime error leaves the result False.
    ''' </summary>
    Private Function SaveCustomInform() As Boolean
        On Error GoTo ErrHandle
        Dim blnCanSaveFlag As Boolean
        Dim dblHangLimit As Double
        Dim strSClientNo As String
        Dim strSClientName As String
        Dim strSGdsCustomName As String

        ' The result is set to False first so that each Exit Function, including the one in the
        ' error handler, reports failure.
        SaveCustomInform = False
        strSClientNo = Trim(TextBoxA1.Text)
        strSClientName = Trim(TextBoxA2.Text)

        ' Both values are trimmed, so a field holding only spaces counts as empty. When both are
        ' empty, focus goes to TextBoxA1 because it is tested first.
        If strSClientNo.Length = 0 Or strSClientName.Length = 0 Then
            MsgBox("协议编号和协议名称不能为空！", MsgBoxStyle.Exclamation, "提示")
            If strSClientNo.Length = 0 Then
                TextBoxA1.Focus()
            Else
                TextBoxA2.Focus()
            End If
            Exit Function
        End If

        ' The limit is parsed once here and written into both SQL branches as an unquoted numeric
        ' literal.
        dblHangLimit = main_ParamList.StringToDouble(TextBoxD2.Text)

        ' After a successful insert, m_blnIsNewFlag is set to False, so the next save from the
        ' same form takes the UPDATE branch for the same row.
        If m_blnIsNewFlag = True Then
            '添加协议信息
            blnCanSaveFlag = True

            strSGdsCustomName = ""

            ' The duplicate check is limited to the current Chain_No, so a CustomNo only has to be
            ' unique within one chain.
            sqlstr = "SELECT ListNo,CustomName FROM TR_Custom_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND CustomNo='" & SqlText(Trim(strSClientNo)) & "'"

            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    ' The save is blocked only when the first returned row has a non-null ListNo
                    ' greater than 0. That row's CustomName is then shown in the warning.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False AndAlso mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                        blnCanSaveFlag = False
                        If IsDBNull(mds.Tables(0).Rows(0).Item("CustomName")) = False Then
                            strSGdsCustomName = Trim(CType(mds.Tables(0).Rows(0).Item("CustomName"), String))
                        End If
                    End If
                End If
                mds.Clear()
            End If

            If blnCanSaveFlag = False Then
                MsgBox("已经存在协议编号为 " & strSClientNo & " 的协议信息,不能重复创建！" & vbCrLf & "协议名称:" & strSGdsCustomName, MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If

            ' The column list and the VALUES built below must stay in the same order, 34 entries
            ' each. For example, the 7th value is ComboBoxA1 (CustomType), and LinkManDepart takes
            ' ComboBoxB2 while LinkManDuty takes ComboBoxB4.
            sqlstr = "INSERT INTO TR_Custom_Inform(Chain_No,TradeTime,TradeMan,CustomNo,CustomName,CustomSpell,CustomType,"
            sqlstr = sqlstr & "CustomState,HangFlag,HangLimit,HangPswd,HangSumAll,ScoreSumAll,AgreeNo,"
            sqlstr = sqlstr & "AgreeType,AgreeDate,AgreeSaler,AgreeStart,AgreeEnd,AgreeSettlementType,"
            sqlstr = sqlstr & "LinkMan,LinkManSex,LinkTelNo,LinkFax,LinkManIDType,LinkManIDNo,LinkManBorth,"
            sqlstr = sqlstr & "LinkManAddress,LinkManDepart,LinkManDuty,LinkManLike,LinkManJH,Remarks,RateName) VALUES('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GETDATE()"
            sqlstr = sqlstr & ",'" & Trim(main_ParamList.m_strUserName) & "','" & SqlText(strSClientNo) & "','" & SqlText(strSClientName) & "','" & SqlText(Trim(TextBoxA3.Text)) & "','"

            ' A new row always starts with CustomState '正常' and with HangSumAll and ScoreSumAll at
            ' 0. CheckBox1 sets only HangFlag to 1 or 0. The limit and the password from TextBoxD1
            ' are stored in both cases.
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & SqlText(Trim(ComboBoxA1.Text)) & "','正常',1," & Trim(dblHangLimit.ToString) & ",'" & SqlText(Trim(TextBoxD1.Text)) & "',0,0"
            Else
                sqlstr = sqlstr & SqlText(Trim(ComboBoxA1.Text)) & "','正常',0," & Trim(dblHangLimit.ToString) & ",'" & SqlText(Trim(TextBoxD1.Text)) & "',0,0"
            End If

            ' Dates are written as yyyy-MM-dd text, so only the date part is saved. For example, a
            ' picker value of 5 March 2021 14:30 is stored as '2021-03-05'.
            sqlstr = sqlstr & ",'" & SqlText(Trim(TextBoxA4.Text)) & "','" & SqlText(Trim(ComboBoxA2.Text)) & "','" & DateTime1.Value.ToString("yyyy-MM-dd") & "','" & SqlText(Trim(ComboBoxA3.Text))
            sqlstr = sqlstr & "','" & DateTime2.Value.ToString("yyyy-MM-dd") & "','" & DateTime3.Value.ToString("yyyy-MM-dd") & "','" & SqlText(Trim(TextBoxA5.Text))
            sqlstr = sqlstr & "','" & SqlText(Trim(TextBoxB1.Text)) & "','" & SqlText(Trim(ComboBoxB1.Text)) & "','" & SqlText(Trim(TextBoxB2.Text)) & "','" & SqlText(Trim(TextBoxB3.Text)) & "','"
            sqlstr = sqlstr & SqlText(Trim(ComboBoxB3.Text)) & "','" & SqlText(Trim(TextBoxB4.Text)) & "','" & DateTime4.Value.ToString("yyyy-MM-dd") & "','" & SqlText(Trim(TextBoxB5.Text))
            sqlstr = sqlstr & "','" & SqlText(Trim(ComboBoxB2.Text)) & "','" & SqlText(Trim(ComboBoxB4.Text)) & "','" & SqlText(Trim(TextBoxC1.Text)) & "','" & SqlText(Trim(TextBoxC2.Text)) & "','" & SqlText(Trim(TextBoxC3.Text)) & "','" & SqlText(Trim(TextBoxP1.Text)) & "')"

            ' The same chain and number test is placed in front of the INSERT inside one
            ' statement. If a matching row appears after the SELECT above, the INSERT is skipped
            ' instead of adding a second row.
            sqlstr = "IF NOT EXISTS(SELECT ListNo FROM TR_Custom_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND CustomNo='" & SqlText(strSClientNo) & "') " & sqlstr


            ' The INSERT does not return the new ListNo, so it is looked up by chain and number.
            ' m_strBListNo is cleared first, so it stays empty if that lookup finds nothing.
            If RunCommSql(sqlstr, True, False, False) = True Then
                m_strBListNo = ""
                m_blnUpdateFlag = True
                m_blnIsNewFlag = False
                sqlstr = "SELECT ListNo FROM TR_Custom_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND CustomNo='" & SqlText(Trim(strSClientNo)) & "'"

                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then _
                            m_strBListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                    End If
                    mds.Clear()
                End If
                ' The log text holds number|name followed by the ListNo that was read back.
                Call WriteUsedInform("添加协议客户:" & strSClientNo & "|" & strSClientName & "," & m_strBListNo)

                ' These fields hold the values just saved, so the next edit can log them as the
                ' "before" part.
                m_strOldCustomNo = strSClientNo
                m_strOldCustomName = strSClientName
                SaveCustomInform = True
            End If
        Else
            '修改原单
            blnCanSaveFlag = True
            strSGdsCustomName = ""

            sqlstr = "SELECT ListNo,CustomName FROM TR_Custom_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            ' The edit check excludes the row itself through ListNo<>m_strBListNo. Keeping the
            ' same CustomNo passes, but taking the number of another row in the same chain is
            ' refused.
            sqlstr = sqlstr & " AND CustomNo='" & SqlText(Trim(strSClientNo)) & "' AND ListNo<>" & m_strBListNo

            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False AndAlso mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                        blnCanSaveFlag = False
                        If IsDBNull(mds.Tables(0).Rows(0).Item("CustomName")) = False Then
                            strSGdsCustomName = Trim(CType(mds.Tables(0).Rows(0).Item("CustomName"), String))
                        End If
                    End If
                End If
                mds.Clear()
            End If

            If blnCanSaveFlag = False Then
                MsgBox("已经存在协议编号为 " & strSClientNo & " 的协议信息,不能重复！" & vbCrLf & "协议名称:" & strSGdsCustomName, MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If


            ' The UPDATE rewrites every editable column. It does not set CustomState, TradeTime,
            ' TradeMan, HangSumAll or ScoreSumAll; CustomState is changed by ButtonA1.
            sqlstr = "UPDATE TR_Custom_Inform SET CustomNo='" & SqlText(strSClientNo) & "',CustomName='" & SqlText(strSClientName) & "',CustomSpell='" & SqlText(Trim(TextBoxA3.Text)) & "'"
            If CheckBox1.Checked = True Then
                sqlstr = sqlstr & ",CustomType='" & SqlText(Trim(ComboBoxA1.Text)) & "',HangFlag=1,HangLimit=" & Trim(dblHangLimit.ToString) & ",HangPswd='" & SqlText(Trim(TextBoxD1.Text)) & "'"
            Else
                sqlstr = sqlstr & ",CustomType='" & SqlText(Trim(ComboBoxA1.Text)) & "',HangFlag=0,HangLimit=" & Trim(dblHangLimit.ToString) & ",HangPswd='" & SqlText(Trim(TextBoxD1.Text)) & "'"
            End If
            sqlstr = sqlstr & ",AgreeNo='" & SqlText(Trim(TextBoxA4.Text)) & "',AgreeType='" & SqlText(Trim(ComboBoxA2.Text)) & "',AgreeDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & ",AgreeSaler='" & SqlText(Trim(ComboBoxA3.Text)) & "',AgreeStart='" & DateTime2.Value.ToString("yyyy-MM-dd") & "',AgreeEnd='" & DateTime3.Value.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & ",AgreeSettlementType='" & SqlText(Trim(TextBoxA5.Text)) & "',LinkMan='" & SqlText(Trim(TextBoxB1.Text)) & "',LinkManSex='" & SqlText(Trim(ComboBoxB1.Text)) & "'"
            sqlstr = sqlstr & ",LinkTelNo='" & SqlText(Trim(TextBoxB2.Text)) & "',LinkFax='" & SqlText(Trim(TextBoxB3.Text)) & "',LinkManIDType='" & SqlText(Trim(ComboBoxB3.Text)) & "',LinkManIDNo='" & SqlText(Trim(TextBoxB4.Text)) & "'"
            sqlstr = sqlstr & ",LinkManBorth='" & DateTime4.Value.ToString("yyyy-MM-dd") & "',LinkManAddress='" & SqlText(Trim(TextBoxB5.Text)) & "',LinkManDepart='" & SqlText(Trim(ComboBoxB2.Text)) & "'"
            sqlstr = sqlstr & ",LinkManDuty='" & SqlText(Trim(ComboBoxB4.Text)) & "',LinkManLike='" & SqlText(Trim(TextBoxC1.Text)) & "',LinkManJH='" & SqlText(Trim(TextBoxC2.Text)) & "',Remarks='" & SqlText(Trim(TextBoxC3.Text)) & "'"
            ' The target row is the ListNo held in m_strBListNo.
            sqlstr = sqlstr & ",RateName='" & SqlText(Trim(TextBoxP1.Text)) & "' WHERE ListNo=" & Trim(m_strBListNo)

            If RunCommSql(sqlstr, True, False, False) = True Then

                m_blnUpdateFlag = True

                SaveCustomInform = True
            End If

            ' The log pairs the previous and the new values. For example, "A01|Hotel=>A02|Hotel
            ' Ltd,15" for ListNo 15.
            Call WriteUsedInform("添加协议客户:" & m_strOldCustomNo & "|" & m_strOldCustomName & "=>" & strSClientNo & "|" & strSClientName & "," & m_strBListNo)
            m_strOldCustomNo = strSClientNo
            m_strOldCustomName = strSClientName
        End If
        Exit Function
ErrHandle:
        ' A runtime error ends the save without a message, and the result stays False.
        Err.Clear()
        Exit Function
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        '保存
        On Error GoTo subButton1_ClickErr
        ' The button is disabled while the save runs, so a second click is ignored. It is enabled
        ' again on both the normal path and the error path.
        If Button1.Enabled = False Then Exit Sub
        Me.Button1.Enabled = False
        Dim blnIsNewFlag As Boolean
        ' The flag is copied before the save because SaveCustomInform clears m_blnIsNewFlag after
        ' an insert. The copy tells whether this click created the record, and only in that case
        ' are Button3, Button4, Button5 and ButtonA1 enabled.
        blnIsNewFlag = m_blnIsNewFlag
        If SaveCustomInform() = True Then
            ShowTostMessage(Me, "已成功保存协议信息！", 500, True)
            If blnIsNewFlag = True Then
                Me.Button3.Enabled = True
                Me.Button4.Enabled = True
                Me.Button5.Enabled = True
                Me.ButtonA1.Enabled = True
            End If
        End If
        Me.Button1.Enabled = True
        Exit Sub
subButton1_ClickErr:
        Me.Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        '退出
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Enter handlers form a fixed chain: TextBoxA1 → ComboBoxA1 → TextBoxA2 → TextBoxA4 →
    ''' ComboBoxA2 → ComboBoxA3 → TextBoxA5 → TextBoxB1. The focus order differs from the A1..A5
    ''' numbering.
    ''' </summary>
    Private Sub TextBoxA1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxA1.Focus()
        End If
    End Sub

    Private Sub ComboBoxA1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxA2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler serves both TextBoxA2 and TextBoxA3, so Enter in either one moves to TextBoxA4.
    ''' This skips TextBoxA3 when moving on from the name field.
    ''' </summary>
    Private Sub TextBoxA2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA3.KeyDown, TextBoxA2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxA4.Focus()
        End If
    End Sub

    Private Sub TextBoxA4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA4.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxA2.Focus()
        End If
    End Sub

    Private Sub ComboBoxA2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxA3.Focus()
        End If
    End Sub

    Private Sub ComboBoxA3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxA3.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxA5.Focus()
        End If
    End Sub

    Private Sub TextBoxA5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxA5.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxB1.Focus()
        End If
    End Sub

    '联系订房人员部分
    Private Sub TextBoxB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxB1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The contact part continues TextBoxB1 → ComboBoxB1 → TextBoxB2 → TextBoxB3 → ComboBoxB2 →
    ''' ComboBoxB3 → ComboBoxB4 → TextBoxB4 → TextBoxB5 → TextBoxC1 → TextBoxC2 → TextBoxC3.
    ''' </summary>
    Private Sub ComboBoxB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxB2.Focus()
        End If
    End Sub

    Private Sub TextBoxB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxB3.Focus()
        End If
    End Sub

    Private Sub TextBoxB3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxB2.Focus()
        End If
    End Sub

    Private Sub ComboBoxB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxB3.Focus()
        End If
    End Sub

    Private Sub ComboBoxB3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBoxB4.Focus()
        End If
    End Sub

    Private Sub ComboBoxB4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBoxB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxB4.Focus()
        End If
    End Sub

    Private Sub TextBoxB4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxB5.Focus()
        End If
    End Sub

    Private Sub TextBoxB5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxB5.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxC1.Focus()
        End If
    End Sub

    Private Sub TextBoxC1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxC1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxC2.Focus()
        End If
    End Sub

    Private Sub TextBoxC2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxC2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxC3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' While m_blnFristRefresh is True, nothing is regenerated. An empty or blank name clears
    ''' TextBoxA3. Otherwise TextBoxA3, which is saved as CustomSpell, is overwritten from
    ''' mHZtoSM.HZtoSMEx of the trimmed name, replacing any text typed there by hand.
    ''' </summary>
    Private Sub TextBoxA2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxA2.TextChanged
        On Error GoTo subTextBoxA2_TextChangedErr
        Dim strInputContent As String
        Dim strGdsChina As String
        ' With this guard, filling TextBoxA2 while the flag is True does not replace the
        ' CustomSpell value already shown in TextBoxA3.
        If m_blnFristRefresh = True Then Exit Sub
        If Len(Trim(TextBoxA2.Text)) < 1 Then
            TextBoxA3.Text = ""
            Exit Sub
        End If
        strInputContent = Trim(TextBoxA2.Text)
        strGdsChina = mHZtoSM.HZtoSMEx(strInputContent)
        TextBoxA3.Text = strGdsChina
        Exit Sub
subTextBoxA2_TextChangedErr:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' ButtonA1's Tag tracks the row state. "1" means the row is '注销', and the button restores it.
    ''' Any other Tag, including an empty or missing one, means the button deactivates the row. The
    ''' label, the button text and the Tag change only after the user confirms and the UPDATE
    ''' succeeds, so the button always offers the opposite of the stored state.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo subButtonA1_ClickErr
        Dim strTempContent As String
        Select Case Trim(CType(ButtonA1.Tag, String))
            Case "1"
                strTempContent = "确实要恢复已注销的账户为正常使用状态吗？"
                If MsgBox(strTempContent, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' The UPDATE changes only CustomState of the row in m_strBListNo, and the
                    ' other columns keep their values.
                    sqlstr = "UPDATE TR_Custom_Inform SET CustomState='正常' WHERE ListNo=" & Trim(m_strBListNo)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        Me.LabelT3.Text = "正常"
                        ButtonA1.Text = "注销 账户"
                        ButtonA1.Tag = "0"
                        m_blnUpdateFlag = True
                        WriteUsedInform("协议客户:恢复已注销的账户 " & Trim(TextBoxA1.Text) & "|" & Trim(TextBoxA2.Text))
                    End If
                End If
            Case Else
                strTempContent = "确实要注销该账户吗？"
                If MsgBox(strTempContent, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    sqlstr = "UPDATE TR_Custom_Inform SET CustomState='注销' WHERE ListNo=" & Trim(m_strBListNo)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        Me.LabelT3.Text = "注销"
                        ButtonA1.Text = "恢复 账户"
                        ' Setting Tag to "1" sends the next click to the restore case.
                        ButtonA1.Tag = "1"
                        m_blnUpdateFlag = True
                        WriteUsedInform("协议客户:注销账户 " & Trim(TextBoxA1.Text) & "|" & Trim(TextBoxA2.Text))
                    End If
                End If
        End Select
        Exit Sub
subButtonA1_ClickErr:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can be placed inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil, which the database reads back as O'Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function
End Class
