''' <summary>
''' Shows one audit request record from TR_CheckItem_List and lets the user create it, edit its
''' text, approve it, reject it or cancel it. The caller sets m_blnIsNewFlag, and either m_intItemID
''' for a new request or m_strListNo for an existing one, before the form loads. Load fills the
''' labels, from the server clock and current user for a new request or through RefreshCheckItem for
''' an existing one, and then enables buttons from the status text in LabelT6. Every write SQL
''' doubles single quotes in text values, and the approve, reject and cancel updates only touch rows
''' whose ItemState is still 0. m_blnUpdateFlag is reset on load and set True after any successful
''' write, so the caller can read it once the form closes.
''' </summary>
Public Class frmCheckItemEdit

    Public m_blnIsNewFlag As Boolean
    Public m_strListNo As String
    Public m_blnUpdateFlag As Boolean
    Public m_intItemID As Integer
    Private m_strOldText As String
    Private m_datServerTime As Date

    ''' <summary>
    ''' F1 acts like Button1 only while it is enabled, so the keyboard cannot get round the state
    ''' gating done in Load; Escape closes like Button2. Any error is cleared and ignored.
    ''' </summary>
    Private Sub frmCheckItemEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_Renamed
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmCheckItemEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        Dim strItemName As String
        strItemName = ""
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        ' The server time is only displayed for a new request; the INSERT stamps TradeTime with
        ' GETDATE() on the database side instead.
        m_datServerTime = GetServerDate()

        If m_blnIsNewFlag = True Then
            LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            LabelT2.Text = Trim(main_ParamList.m_strUserName)
            ' Ids outside 1 to 11 leave strItemName empty, so LabelT3 shows nothing. The same
            ' id-to-name table is repeated in RefreshCheckItem.
            Select Case m_intItemID
                Case 1
                    strItemName = "删除过期账"
                Case 2
                    strItemName = "删除临时帐"
                Case 3
                    strItemName = "冲账"
                Case 4
                    strItemName = "结账返单当天"
                Case 5
                    strItemName = "结账返单过期"
                Case 6
                    strItemName = "更改房价当天"
                Case 7
                    strItemName = "更改房价隔天"
                Case 8
                    strItemName = "免费房"
                Case 9
                    strItemName = "日租转钟点"
                Case 10
                    strItemName = "钟点转日租"
                Case 11
                    strItemName = "其他"
            End Select
            LabelT3.Text = Trim(strItemName)
            Button5.Enabled = False
        Else
            ' A blank list number becomes "0", so the CLng(Val()) calls in the SQL always get a
            ' number; Val("12abc") would give 12.
            If Trim(m_strListNo) = "" Then m_strListNo = "0"
            Call RefreshCheckItem()
            If Trim(LabelT6.Text) = "等待处理" Then
                Button5.Enabled = True
            End If
        End If
        ' A new request never reaches the pending branch, because LabelT6 is still empty. It gets
        ' Button1 from m_blnIsNewFlag and has approve and reject disabled. An existing request
        ' that is no longer pending, or whose row was not found, has all three disabled.
        If Trim(LabelT6.Text) = "等待处理" Then
            Button1.Enabled = True
            ' Approve and reject need the "men_bar511" permission. Cancel (Button5) is enabled for
            ' any pending existing request.
            If GetUserLimits("men_bar511") = True Then
                Button3.Enabled = True
                Button4.Enabled = True
            Else
                Button3.Enabled = False
                Button4.Enabled = False
            End If
        Else
            Button1.Enabled = m_blnIsNewFlag
            Button3.Enabled = False
            Button4.Enabled = False
        End If
        ' The trimmed original text is kept so SaveCheckInform can log an "old->new" change.
        m_strOldText = Trim(TextBoxX1.Text)
        m_blnUpdateFlag = False
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_Renamed
        ' Only the applicant shown in LabelT2 may save. For a new request LabelT2 was filled with
        ' the current user, so this check always passes.
        If Trim(LabelT2.Text) <> Trim(main_ParamList.m_strUserName) Then
            Call ShowTostMessage(Me, "只有本人的申请信息才可以修改！", 3000, True)
            Exit Sub
        End If
        ' The form closes only when the save reports success; on failure it stays open with the
        ' user's text intact.
        If SaveCheckInform() = True Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the row for m_strListNo into the labels and text boxes through the shared mds dataset.
    ''' If no row matches, every field keeps the blank values set in Load.
    ''' </summary>
    Private Sub RefreshCheckItem()

        On Error GoTo err_Renamed

        Dim objData As Date
        Dim intValue As Integer
        Dim strItemName As String

        sqlstr = "SELECT * FROM TR_CheckItem_List WHERE ListNo=" & CLng(Val(m_strListNo))
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ' Each NULL column is shown as a blank label or empty text. Both date columns are
                ' formatted as yyyy-MM-dd HH:mm:ss.
                If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                    objData = CType(mds.Tables(0).Rows(0).Item("TradeTime"), Date)
                    LabelT1.Text = objData.ToString("yyyy-MM-dd HH:mm:ss")
                Else
                    LabelT1.Text = " "
                End If
                If IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) = False Then
                    LabelT2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("TradeMan"), String))
                Else
                    LabelT2.Text = ""
                End If
                strItemName = " "
                If IsDBNull(mds.Tables(0).Rows(0).Item("ItemID")) = False Then
                    intValue = CType(mds.Tables(0).Rows(0).Item("ItemID"), Integer)
                Else
                    intValue = 0
                End If
                Select Case intValue
                    Case 1
                        strItemName = "删除过期账"
                    Case 2
                        strItemName = "删除临时帐"
                    Case 3
                        strItemName = "冲账"
                    Case 4
                        strItemName = "结账返单当天"
                    Case 5
                        strItemName = "结账返单过期"
                    Case 6
                        strItemName = "更改房价当天"
                    Case 7
                        strItemName = "更改房价隔天"
                    Case 8
                        strItemName = "免费房"
                    Case 9
                        strItemName = "日租转钟点"
                    Case 10
                        strItemName = "钟点转日租"
                    Case 11
                        strItemName = "其他"
                End Select
                LabelT3.Text = strItemName
                If IsDBNull(mds.Tables(0).Rows(0).Item("ItemText")) = False Then
                    TextBoxX1.Text = Trim(CType(mds.Tables(0).Rows(0).Item("ItemText"), String))
                Else
                    TextBoxX1.Text = ""
                End If
                If IsDBNull(mds.Tables(0).Rows(0).Item("CheckText")) = False Then
                    TextBoxX2.Text = Trim(CType(mds.Tables(0).Rows(0).Item("CheckText"), String))
                Else
                    TextBoxX2.Text = ""
                End If
                If IsDBNull(mds.Tables(0).Rows(0).Item("CheckTime")) = False Then
                    objData = CType(mds.Tables(0).Rows(0).Item("CheckTime"), Date)
                    LabelT4.Text = objData.ToString("yyyy-MM-dd HH:mm:ss")
                Else
                    LabelT4.Text = " "
                End If
                If IsDBNull(mds.Tables(0).Rows(0).Item("CheckMan")) = False Then
                    LabelT5.Text = Trim(CType(mds.Tables(0).Rows(0).Item("CheckMan"), String))
                Else
                    LabelT5.Text = ""
                End If
                strItemName = " "
                ' A NULL ItemState counts as 0, which is pending. States 0 to 3 map to pending,
                ' passed, not passed and cancelled. Any other value leaves " ", which trims to "",
                ' so Load treats the row as processed and disables editing.
                If IsDBNull(mds.Tables(0).Rows(0).Item("ItemState")) = False Then
                    intValue = CType(mds.Tables(0).Rows(0).Item("ItemState"), Integer)
                Else
                    intValue = 0
                End If
                If intValue = 0 Then
                    strItemName = "等待处理"
                ElseIf intValue = 1 Then
                    strItemName = "通过"
                ElseIf intValue = 2 Then
                    strItemName = "未通过"
                ElseIf intValue = 3 Then
                    strItemName = "已取消"
                End If
                LabelT6.Text = Trim(strItemName)
            End If
            mds.Clear()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when the SQL runs successfully. Any runtime error jumps to the handler
    ''' with the result still False.
    ''' </summary>
    Private Function SaveCheckInform() As Boolean

        On Error GoTo err_Renamed

        SaveCheckInform = False

        If m_blnIsNewFlag = True Then
            sqlstr = "Insert Into TR_CheckItem_List(Chain_No,Chain_Name,TradeTime,TradeMan,ItemID,ItemText,ItemState,CheckTime,CheckMan,CheckText)"
            sqlstr = sqlstr & " VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainSimpName), "'", "''") & "',GETDATE(),"
            sqlstr = sqlstr & "'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & Trim(m_intItemID.ToString) & ",'" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'"
            ' A new row starts as ItemState 0 (pending), with a 1900-01-01 CheckTime and an empty
            ' checker and comment, which the approve, reject and cancel updates later overwrite.
            sqlstr = sqlstr & ",0,'1900-01-01','','')"
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("审核申请添加:" & Trim(LabelT3.Text) & "," & Trim(TextBoxX1.Text))
                SaveCheckInform = True
            End If
        Else
            ' An edit changes only ItemText, and only while the row is still pending.
            sqlstr = "UPDATE TR_CheckItem_List SET ItemText='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' WHERE ItemState=0 AND ListNo=" & CLng(Val(m_strListNo))
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call WriteUsedInform("审核申请修改:" & Trim(LabelT3.Text) & "," & m_strOldText & "->" & Trim(TextBoxX1.Text))
                SaveCheckInform = True
            End If
        End If
        Exit Function
err_Renamed:
        Err.Clear()
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_Renamed
        Dim strContent As String
        If Trim(LabelT6.Text) <> "等待处理" Then
            MsgBox("该信息已处理,不能取消！", vbExclamation, "提示")
            Exit Sub
        End If
        ' Approval requires a non-empty review comment. Focus moves to the comment box only if
        ' that box is enabled.
        strContent = Trim(TextBoxX2.Text)
        If strContent.Length = 0 Then
            MsgBox("清输入审核说明！", vbExclamation, "提示")
            If TextBoxX2.Enabled = True Then TextBoxX2.Focus()
            Exit Sub
        End If
        If MsgBox("确实要设置本次审核申请 通过 吗？", vbQuestion + vbYesNo, "提示") <> vbYes Then
            Exit Sub
        End If
        ' The ItemState=0 condition keeps an already processed request from being overwritten, for
        ' example when another user decided it after this form loaded.
        sqlstr = "UPDATE TR_CheckItem_List SET ItemState=1,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',"
        sqlstr = sqlstr & "CheckText='" & Replace(strContent, "'", "''") & "' WHERE ItemState=0 AND ListNo=" & CLng(Val(m_strListNo))
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("审核申请审核通过," & strContent)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_Renamed
        Dim strContent As String
        If Trim(LabelT6.Text) <> "等待处理" Then
            MsgBox("该信息已处理,不能取消！", vbExclamation, "提示")
            Exit Sub
        End If
        strContent = Trim(TextBoxX2.Text)
        If strContent.Length = 0 Then
            MsgBox("清输入审核说明！", vbExclamation, "提示")
            If TextBoxX2.Enabled = True Then TextBoxX2.Focus()
            Exit Sub
        End If
        If MsgBox("确实要设置本次审核申请 不通过 吗？", vbQuestion + vbYesNo, "提示") <> vbYes Then
            Exit Sub
        End If
        ' Same as approval except that ItemState becomes 2, meaning not passed.
        sqlstr = "UPDATE TR_CheckItem_List SET ItemState=2,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',"
        sqlstr = sqlstr & "CheckText='" & Replace(strContent, "'", "''") & "' WHERE ItemState=0 AND ListNo=" & CLng(Val(m_strListNo))
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("审核申请审核不通过," & strContent)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Cancel sets ItemState 3. Unlike approve and reject, the comment is optional: "dup" is stored
    ''' as "取消:dup", and an empty box stores "取消申请".
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo err_Renamed
        Dim strContent As String
        If Trim(LabelT6.Text) <> "等待处理" Then
            MsgBox("该信息已处理,不能取消！", vbExclamation, "提示")
            Exit Sub
        End If
        strContent = Trim(TextBoxX2.Text)
        If strContent.Length > 0 Then
            strContent = "取消:" & strContent
        Else
            strContent = "取消申请"
        End If
        If MsgBox("确实要设置本次审核申请 取消 吗？", vbQuestion + vbYesNo, "提示") <> vbYes Then
            Exit Sub
        End If
        ' CheckMan records whoever cancels, and the update is again limited to rows that are still
        ' pending.
        sqlstr = "UPDATE TR_CheckItem_List SET ItemState=3,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',"
        sqlstr = sqlstr & "CheckText='" & Replace(strContent, "'", "''") & "' WHERE ItemState=0 AND ListNo=" & CLng(Val(m_strListNo))
        If RunCommSql(sqlstr, True, False, False) = True Then
            Call WriteUsedInform("审核申请取消," & strContent)
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

End Class
