''' <summary>
''' Keeps a recipient list in ListView1 and queues one SMS row per recipient into the Web_SMS_Item
''' table. Each row holds a row number, name, member number, phone and remarks. Rows come from the
''' member-picker dialog, from AddOnItemToView, or from the add and edit dialogs. Button1
''' personalises the typed text for each row, inserts it through RunCommSql, and marks each inserted
''' row with Tag "1" and a pale colour, so that later sends and edits skip it. m_blnUpdateFlag turns
''' true once any message is queued, so a caller can read it after the form closes. Every handler
''' clears errors in its error label, so a failure just ends that handler.
''' </summary>
Public Class frmSMSSendEdit
    Public m_blnUpdateFlag As Boolean
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub frmSMSSendEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Text = ""
        Me.Label4.Text = ""
        ' Shows the selected chain number and name joined by "|". The chain number itself is read
        ' again from main_ParamList for each inserted row.
        Me.TextBox7.Text = Trim(mdlPublic.main_ParamList.m_strSelChainNo) & "|" & Trim(mdlPublic.main_ParamList.m_strSelChainName)
        ' Resets the character counter, which TextBox1_TextChanged then keeps current.
        Me.TextBox8.Text = "已输 0 字"
        m_blnUpdateFlag = False
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo lErrorHandler
        Dim objFrm As New frmVoucherVIPList
        Dim blnFlag As Boolean
        '-----------------设置获取的值--------------------
        objFrm.m_objListView = Me.ListView1
        objFrm.ShowDialog()
        blnFlag = objFrm.m_blnUpdateFlag
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo lErrorHandler
        Dim intIndex As Integer
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要从目录中删除 " & Trim(Me.ListView1.SelectedItems.Item(0).SubItems(1).Text) & "的信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    intIndex = Me.ListView1.SelectedItems.Item(0).Index
                    ' The other rows keep their numbers. Button4 numbers a new row from Count+1,
                    ' so after deleting row 2 of 3 the next added row is also numbered 3.
                    Me.ListView1.Items.Item(intIndex).Remove()
                End If
            End If
        End If
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo lErrorHandler
        Dim objFrm As frmSMSSendEditItem
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' Rows already queued (Tag "1") open no edit dialog.
                If Not (Trim(Me.ListView1.SelectedItems.Item(0).Tag) = "1") Then
                    objFrm = New frmSMSSendEditItem
                    objFrm.m_blnIsNewFlag = False
                    objFrm.m_strSubName = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(1).Text)
                    objFrm.m_strSubNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(2).Text)
                    objFrm.m_strSubTelNo = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(3).Text)
                    objFrm.m_strRemarks = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(4).Text)
                    objFrm.ShowDialog()
                    ' Values are written back only when the dialog reports a change, and each one
                    ' is trimmed as it is copied.
                    If objFrm.m_blnUpdateFlag = True Then
                        Me.ListView1.SelectedItems.Item(0).SubItems(1).Text = Trim(objFrm.m_strSubName)
                        Me.ListView1.SelectedItems.Item(0).SubItems(2).Text = Trim(objFrm.m_strSubNo)
                        Me.ListView1.SelectedItems.Item(0).SubItems(3).Text = Trim(objFrm.m_strSubTelNo)
                        Me.ListView1.SelectedItems.Item(0).SubItems(4).Text = Trim(objFrm.m_strRemarks)
                    End If
                    objFrm.Dispose()
                    objFrm = Nothing
                End If
            End If
        End If
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo lErrorHandler
        Dim objFrm As New frmSMSSendEditItem
        Dim objItem As ListViewItem
        objFrm.m_blnIsNewFlag = True
        objFrm.m_strSubName = ""
        objFrm.m_strSubNo = ""
        objFrm.m_strSubTelNo = ""
        objFrm.m_strRemarks = ""
        objFrm.ShowDialog()
        If objFrm.m_blnUpdateFlag = True Then
            objItem = New ListViewItem
            ' Rows added here get no Tag, and Trim of an empty Tag gives "", so Button1 treats
            ' them as unsent.
            objItem.Text = Trim((Me.ListView1.Items.Count + 1).ToString)
            objItem.SubItems.Add(Trim(objFrm.m_strSubName))
            objItem.SubItems.Add(Trim(objFrm.m_strSubNo))
            objItem.SubItems.Add(Trim(objFrm.m_strSubTelNo))
            objItem.SubItems.Add(Trim(objFrm.m_strRemarks))
            Me.ListView1.Items.Add(objItem)
        End If
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row runs the same edit path as Button5, including the check that skips
        ' queued rows.
        Me.Button5_Click(sender, e)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo lErrorHandler
        Dim objDateTime As Date
        Dim varLastBillNo1 As String, varLastBillNo2 As String
        Dim intIdx As Integer, strSMSTexts As String = "", strNewSMSText As String
        Dim intItemCount As Integer, intSendCount As Integer
        Dim strVIPSubNo As String, strVIPSubName As String, strManTelNo As String
        Dim strSMSText As String

        Me.Label4.Text = ""
        intSendCount = 0
        strSMSText = Trim(Me.TextBox1.Text)
        intItemCount = Me.ListView1.Items.Count
        If intItemCount > 0 Then
            ' An empty message stops the send before any server call or insert.
            If strSMSText = "" Then
                MsgBox("请输入要发送的短信内容！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            objDateTime = GetServerDate()
            varLastBillNo1 = "批量发送>"
            ' The separators are stripped below, leaving a 14-digit yyyyMMddHHmmss string. It is
            ' stored as BillListNo on every row of this click, and varLastBillNo1 goes into
            ' Remarks.
            varLastBillNo2 = objDateTime.ToString("yyyy-MM-dd HH:mm:ss")
            varLastBillNo2 = varLastBillNo2.Replace("-", "")
            varLastBillNo2 = varLastBillNo2.Replace(" ", "")
            varLastBillNo2 = varLastBillNo2.Replace(":", "")

            For intIdx = 0 To intItemCount - 1
                ' Skipping rows tagged "1" means a second click retries only the rows that failed
                ' or were too short.
                If Not (Trim(Me.ListView1.Items(intIdx).Tag) = "1") Then
                    strManTelNo = Trim(Me.ListView1.Items(intIdx).SubItems(3).Text)
                    strVIPSubNo = Trim(Me.ListView1.Items(intIdx).SubItems(2).Text)
                    ' After this, one leading "0" is removed from the phone, and only numbers
                    ' still longer than 10 characters are queued. For example, "012345678901" (12)
                    ' becomes "12345678901" (11) and is sent, while "0123456789" becomes 9
                    ' characters and is skipped without a message.
                    strVIPSubName = Trim(Me.ListView1.Items(intIdx).SubItems(1).Text)
                    '----------------------去掉电话号码中 “0”--------------------------
                    If Mid(strManTelNo, 1, 1) = "0" Then
                        '---------------------去掉“0”------------------------------
                        strManTelNo = Mid(strManTelNo, 2)
                    End If
                    '----------------------输入内容处理-------------------------------
                    '--------------------- ’##‘用 ’姓名‘ 代替-------------------------
                    '---------------------  ’**‘用 ’会员号‘ 代替-------------------------
                    If Len(strManTelNo) > 10 Then
                        '------------------应是正确的电话号码，大于10位------------------
                        strNewSMSText = Replace(strSMSText, "##", strVIPSubName)
                        ' "##" was already replaced by the name, and "**" now becomes the member
                        ' number. For example, "Hi ##, card **" with name Li and number 1001 gives
                        ' "Hi Li, card 1001". A name containing "**" would also be replaced at
                        ' this step.
                        strNewSMSText = Replace(strNewSMSText, "**", strVIPSubNo)
                        strNewSMSText = strSMSTexts & strNewSMSText
                        '------------------------------------------------------------
                        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
                        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup,SMS_IsAuto)"
                        ' Single quotes are doubled so values fit inside SQL string literals.
                        ' SMS_State starts at 0, and both TradeTime and SMS_SendTime take the
                        ' database server's GetDate().
                        sqlstr = sqlstr & "Values(GetDate(),0,'" & Trim(strManTelNo).Replace("'", "''") & "','" & Trim(strNewSMSText).Replace("'", "''") & "',GetDate(),'" & Trim(main_ParamList.m_strSelChainNo).Replace("'", "''") & "','"
                        ' The trailing literals set SMS_Retry 0, empty group, account and result
                        ' fields, SMS_IsGroup 0 and SMS_IsAuto 1.
                        sqlstr = sqlstr & Trim(strVIPSubNo).Replace("'", "''") & "','" & Trim(strVIPSubName).Replace("'", "''") & "','" & varLastBillNo1 & "','" & varLastBillNo2 & "',0,'','','',0,1)"
                        ' Only a successful insert colours the row, sets Tag "1" and counts it. A
                        ' failed row keeps its state and stays eligible next time.
                        If (RunCommSql(sqlstr, True, False, False)) Then
                            Me.ListView1.Items(intIdx).ForeColor = Color.PowderBlue
                            Me.ListView1.Items(intIdx).Tag = "1"
                            intSendCount = intSendCount + 1
                        End If
                        '-------------------------------------------------------------
                    End If
                End If
            Next
            Me.Label4.Text = "目录:" & Trim(Str(intItemCount)) & "条,发送" & Trim(Str(intSendCount)) & "条"
            ' intSendCount counts only this click. With 5 rows, where 3 were queued earlier and 2
            ' now, 2 is not 5, so the partial branch runs and Button1 stays enabled.
            If intItemCount = intSendCount Then
                Call WriteUsedInform("批量发送短信")
                MsgBox("已成功发送到缓冲区！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Me.Button1.Enabled = False
                m_blnUpdateFlag = True
                Me.ListView1.Refresh()
            ElseIf intSendCount > 0 Then
                Call WriteUsedInform("批量发送短信")
                MsgBox("已成功发送部分信息到缓冲区！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                m_blnUpdateFlag = True
                Me.ListView1.Refresh()
            Else
                MsgBox("未发送任何信息到缓冲区！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            End If
        Else
            MsgBox("请选择或添加要发送的手机号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        End If
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo lErrorHandler
        Dim strText As String
        strText = Trim(Me.TextBox1.Text)
        ' The count uses the trimmed text, so leading and trailing spaces are not counted,
        ' although Button1 also sends the trimmed text.
        Me.TextBox8.Text = "已输 " & strText.Length.ToString & " 字"
        Exit Sub
lErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Public entry for other code to add one recipient. It returns True only when a row was added,
    ''' and False for a duplicate phone or on error.
    ''' </summary>
    Public Function AddOnItemToView(ByVal p_strManName As String, ByVal p_strTelNo As String, ByVal p_strSubNo As String) As Boolean
        On Error GoTo lErrorHandler
        Dim objItem As ListViewItem
        Dim intItemCount As Integer
        AddOnItemToView = False
        intItemCount = Me.ListView1.Items.Count
        If JudgeByTelNo(p_strTelNo) = True Then
            '----------------有相同的電話了-------------------------------------------
        Else
            objItem = New ListViewItem
            intItemCount = intItemCount + 1
            objItem.Text = Trim(intItemCount.ToString)
            ' Column order is name, member number, phone, then a single-space remark. This matches
            ' the SubItems indexes 1–4 read by Button1 and Button5.
            objItem.SubItems.Add(p_strManName)
            objItem.SubItems.Add(p_strSubNo)
            objItem.SubItems.Add(p_strTelNo)
            objItem.SubItems.Add(" ")
            ' Tag "0" marks the row as unsent. The member number is also kept in the name cell's
            ' Tag.
            objItem.Tag = "0"
            objItem.SubItems(1).Tag = Trim(p_strSubNo)
            '-----------------------------------------------------------------------------
            Me.ListView1.Items.Add(objItem)
            AddOnItemToView = True
        End If
        Exit Function
lErrorHandler:
        Err.Clear()
        AddOnItemToView = False
    End Function
    ''' <summary>
    ''' Returns True on the first row whose trimmed column 3 equals the trimmed phone, queued rows
    ''' included. It returns False when there is no match, the list is empty, or an error occurs.
    ''' </summary>
    Private Function JudgeByTelNo(ByVal p_strTelNo As String) As Boolean
        On Error GoTo lErrorHandler
        Dim intItemNumber As Integer, intIndex As Integer
        Dim strTelNo As String
        JudgeByTelNo = False
        strTelNo = Trim(p_strTelNo)
        '-------------------------------------------------------------
        intItemNumber = Me.ListView1.Items.Count
        If intItemNumber > 0 Then
            For intIndex = 0 To intItemNumber - 1
                ' The comparison uses the stored text before Button1 strips the leading zero, so
                ' "0123…" and "123…" count as different numbers here.
                If Trim(Me.ListView1.Items(intIndex).SubItems(3).Text) = strTelNo Then
                    Return True
                End If
            Next
        End If
        Exit Function
lErrorHandler:
        Err.Clear()
        JudgeByTelNo = False
    End Function
End Class
