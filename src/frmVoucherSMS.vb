''' <summary>
''' Lets a user pair a list of electronic vouchers (ListView1) with a list of phone recipients
''' (ListView2) and issue them, optionally queuing one text message per recipient. Vouchers come
''' from a selection dialog; recipients come from a VIP dialog or an Excel sheet, and the delete
''' buttons renumber the first column after a removal. Button2_Click requires the voucher count to
''' equal the recipient count times the per-person count in TextBox9. It then gives each consecutive
''' block of vouchers to the next recipient, updates TR_Vouchers_Item for each voucher and inserts
''' one Web_SMS_Item row per recipient. Handled rows are tagged "1" so a repeated send skips them,
''' and m_blnUpdateFlag is set once any voucher has been issued.
''' </summary>
Public Class frmVoucherSMS
    Public m_blnUpdateFlag As Boolean
    Private Sub frmVoucherSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        Label4.Text = ""
        ' The per-person voucher count defaults to 1; Button2_Click also treats 0 or unparsable
        ' input as 1.
        TextBox9.Text = "1"
        TextBox7.Text = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        TextBox8.Text = "已输 0 字"
        m_blnUpdateFlag = False
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo L0
        Dim p_strText As String
        p_strText = Trim(TextBox1.Text)
        ' Counts the trimmed text, so leading and trailing spaces are not counted and each
        ' character, including a Chinese one, counts as one.
        TextBox8.Text = "已输 " & p_strText.Length.ToString & " 字"

        Exit Sub
L0:

        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim p_vouchcount As Integer
        Dim i As Integer
        Dim p_smsindex As Integer
        Dim p_vouchindex As Integer
        p_vouchcount = main_ParamList.StringToLong(TextBox9.Text)
        p_smsindex = 0
        Label4.Text = ""
        p_vouchindex = 0
        If p_vouchcount = 0 Then
            p_vouchcount = 1
        End If

        Dim p_strText As String
        Dim m_vouch_num As Integer
        p_strText = Trim(TextBox1.Text)
        m_vouch_num = ListView1.Items.Count
        ' Empty message text only blocks sending when SMS is enabled; with SMS off, vouchers are
        ' issued without any message.
        If p_strText = "" And CheckBox1.Checked = True Then
            MsgBox("请输入要发送的短信内容！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        If m_vouch_num > 0 Then
            ' Example: 6 vouchers, 3 phones and 2 per person pass (6 = 3 × 2); 5 vouchers would
            ' stop here with a count summary.
            If ListView1.Items.Count <> ListView2.Items.Count * p_vouchcount Then
                MsgBox("要发送的电子券数量 和 手机数量不一致！" & vbCrLf & "电子券数量：" & Trim(ListView1.Items.Count.ToString) & vbCrLf & "手机数量：" & Trim(ListView2.Items.Count.ToString) & vbCrLf & "每人券数：" & Trim(p_vouchcount.ToString) & " 张", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Dim p_columnindex As Integer
            Dim p_vouchcalcount As Integer
            Dim p_strvouchins As String
            p_columnindex = 0
            p_vouchcalcount = 0
            p_strvouchins = ""
            Dim p_tempstr As DateTime
            p_tempstr = mdlPublic.GetServerDate()
            Dim p_templetSendMan As String
            Dim p_tempstrTelNo As String
            Dim p_tempstrVIPName As String
            Dim p_tempstrVIPCode As String
            p_templetSendMan = "批量发送>"
            p_tempstrTelNo = p_tempstr.ToString("yyyy-MM-dd HH:mm:ss")
            p_tempstrTelNo = p_tempstrTelNo.Replace("-", "")
            p_tempstrTelNo = p_tempstrTelNo.Replace(" ", "")
            p_tempstrTelNo = p_tempstrTelNo.Replace(":", "")
            ' Primes the recipient fields from the first phone row; they are overwritten as each
            ' voucher is processed.
            p_tempstrTelNo = Trim(ListView2.Items(p_columnindex).SubItems(2).Text)
            p_tempstrVIPName = Trim(ListView2.Items(p_columnindex).SubItems(1).Text)
            p_tempstrVIPCode = Trim(ListView2.Items(p_columnindex).SubItems(1).Tag)
            ' One pass past the last voucher queues the last recipient's SMS.
            For i = 0 To m_vouch_num Step 1

                ' p_vouchcalcount counts vouchers in the current recipient's block. Once it
                ' reaches p_vouchcount, the next pass flushes that recipient's SMS and starts the
                ' next block. Trace with 2 per person and 4 vouchers: i=0,1 fill recipient 0, i=2
                ' flushes recipient 0, i=3 fills recipient 1, and the extra i=4 flushes recipient
                ' 1.
                If p_vouchcalcount < p_vouchcount Then
                    p_vouchcalcount = p_vouchcalcount + 1
                Else
                    If CheckBox1.Checked = True Then
                        ' Only numbers longer than 10 characters get an SMS. The number tested is
                        ' the one read while processing this block's vouchers, after its leading
                        ' "0" was removed.
                        If Len(p_tempstrTelNo) > 10 Then
                            Dim p_tmpsms As String
                            ' p_strvouchins is built as "/code1/code2", so the leading slash is
                            ' dropped to give "code1/code2".
                            If Mid(p_strvouchins, 1, 1) = "/" Then
                                p_strvouchins = Mid(p_strvouchins, 2)
                            End If
                            ' Template placeholders: "##" becomes the VIP name and "**" becomes
                            ' the slash-joined voucher numbers for this recipient.
                            p_tmpsms = Replace(p_strText, "##", p_tempstrVIPName)
                            p_tmpsms = Replace(p_tmpsms, "**", p_strvouchins)
                            mdlDataBase.sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup,SMS_IsAuto)"
                            ' Every text value has single quotes doubled before concatenation into
                            ' the SQL. The row is queued with state 0 and tagged with the
                            ' batch-send remark in p_templetSendMan.
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & "Values(GetDate(),0,'" & Replace(Trim(p_tempstrTelNo), "'", "''") & "','" & Replace(Trim(p_tmpsms), "'", "''") & "',GetDate(),'" & Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''") & "','"
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & Replace(Trim(p_tempstrVIPCode), "'", "''") & "','" & Replace(Trim(p_tempstrVIPName), "'", "''") & "','" & p_templetSendMan & "','',0,'','','',0,1)"
                            If mdlDataBase.RunCommSql(mdlDataBase.sqlstr, False, False, False) = True Then
                                ' Only a successful insert marks the phone row as messaged and
                                ' counts toward p_smsindex.
                                ListView2.Items(p_columnindex).ForeColor = Color.PowderBlue
                                ListView2.Items(p_columnindex).Tag = "1"
                                p_smsindex = p_smsindex + 1
                            End If
                        End If
                    End If
                    p_strvouchins = ""
                    ' Restarts at 1, not 0, because the voucher at the current i is the first of
                    ' the new block.
                    p_vouchcalcount = 1
                    p_columnindex = p_columnindex + 1
                End If
                ' The i < m_vouch_num guard skips the extra final pass. Vouchers already tagged
                ' "1" from an earlier send are skipped but still count toward their recipient's
                ' block, so the pairing stays aligned.
                If i < m_vouch_num AndAlso Trim(ListView1.Items(i).SubItems(1).Tag) <> "1" Then
                    p_tempstrTelNo = Trim(ListView2.Items(p_columnindex).SubItems(2).Text)
                    p_tempstrVIPName = Trim(ListView2.Items(p_columnindex).SubItems(1).Text)
                    p_tempstrVIPCode = Trim(ListView2.Items(p_columnindex).SubItems(1).Tag)
                    ' A single leading "0" is removed, so an 11-digit number is still accepted
                    ' after a prefixed 0 is dropped.
                    If Mid(p_tempstrTelNo, 1, 1) = "0" Then
                        p_tempstrTelNo = Mid(p_tempstrTelNo, 2)
                    End If

                    Dim p_vouchcode As String
                    Dim p_vouchitem As String
                    p_vouchcode = Trim(ListView1.Items(i).Tag)
                    p_vouchitem = Trim(ListView1.Items(i).SubItems(1).Text)
                    p_strvouchins = p_strvouchins & "/" & p_vouchitem

                    ' And binds tighter than Or: a voucher is issued when SMS is off, or when SMS
                    ' is on and the phone is long enough.
                    If Len(p_tempstrTelNo) > 10 And CheckBox1.Checked = True Or CheckBox1.Checked = False Then
                        ' update state
                        ListView1.Items(i).ForeColor = Color.PowderBlue
                        ListView1.Items(i).SubItems(1).Tag = "1"
                        ' Activates the voucher, starting its validity now and ending Item_Days
                        ' days later. Sub_No is only written when the recipient row carries a VIP
                        ' code.
                        mdlDataBase.sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=1,StartTime=GETDATE(),EndTime=DATEADD(day,Item_Days,GETDATE())"
                        If p_tempstrVIPCode.Length > 0 Then
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",SendMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',Sub_No='" & Replace(p_tempstrVIPCode, "'", "''") & "'"
                        Else
                            mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",SendMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                        End If
                        ' The Item_State=0 condition means an already-active voucher is not
                        ' changed again.
                        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " WHERE ListNo=" & Trim(p_vouchcode) & " AND Item_State=0"
                        mdlDataBase.RunCommSql(mdlDataBase.sqlstr, True, False, False)
                        ' p_vouchindex counts vouchers whose update was issued; it drives the
                        ' full, partial or none result below.
                        p_vouchindex = p_vouchindex + 1
                    End If
                End If
            Next i

            Label4.Text = "目录:" & Trim(Str(m_vouch_num)) & "张,发送" & Trim(Str(p_vouchindex)) & "张,短信 " & Trim(p_smsindex.ToString) & "条"
            ' When every voucher was issued, the form closes and cannot resend. A partial result
            ' keeps the form open, so a retry skips vouchers already tagged "1".
            If m_vouch_num = p_vouchindex Then
                MsgBox("已成功发送到缓冲区！", MsgBoxStyle.Information, "提示")
                Button2.Enabled = False
                m_blnUpdateFlag = True
                Me.Close()
            Else
                If p_vouchindex > 0 Then
                    MsgBox("已成功发送部分信息到缓冲区！", MsgBoxStyle.Information, "提示")
                    m_blnUpdateFlag = True
                    ListView1.Refresh()
                Else
                    MsgBox("未发送任何信息到缓冲区！", MsgBoxStyle.Exclamation, "提示")
                End If
            End If
        Else
            MsgBox("请选择或添加要发送的手机号！", MsgBoxStyle.Exclamation, "提示")
        End If


        Exit Sub
L0:

        Err.Clear()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim pFm As New frmVoucherSelList
        ' Gives the selection dialog this form's ListView1 to work with.
        pFm.m_lvListView = Me.ListView1
        pFm.ShowDialog()
        pFm.Dispose()
        pFm = Nothing
        Exit Sub
L0:

        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择的电子券吗？电子券号：" & Trim(ListView1.SelectedItems(0).SubItems(1).Text), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' Only the first selected voucher is removed, even if several are selected.
                    ListView1.SelectedItems(0).Remove()
                    RefreshItemListNo()
                End If
            End If
        End If



        Exit Sub
L0:

        Err.Clear()
    End Sub
    Private Sub RefreshItemListNo()
        On Error GoTo L0
        Dim i As Integer
        Dim iLen As Integer
        iLen = ListView1.Items.Count
        If iLen > 0 Then
            For i = 0 To (iLen - 1) Step 1
                ' Renumbers the first column 1..n so numbering stays contiguous after a removal.
                ListView1.Items(i).Text = Trim((i + 1).ToString)
            Next i
        End If


        Exit Sub
L0:

        Err.Clear()
    End Sub
    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo L0
        Dim p_file As String
        p_file = ""
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "Office2010|*.xlsx|Office2003|*.xls"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            p_file = Trim(OpenFileDialog1.FileName)
        End If
        If p_file.Length > 0 Then
            ImportDataFromExcel(p_file)
        End If


        Exit Sub
L0:

        Err.Clear()
    End Sub
    Public Function ImportDataFromExcel(ByVal p_strFileName As String) As Boolean
        On Error GoTo L0
        ImportDataFromExcel = False
        ' Accepts any extension matching .xls followed by anything, such as .xls or .xlsx.
        If System.IO.Path.GetExtension(p_strFileName) Like ".xls*" = False Then
            MsgBox("导入Excel失败!失败原因：选择的不是Excel文件", MsgBoxStyle.Exclamation, "错误提示")
            Exit Function
        End If

        Dim strConn As String
        ' HDR=False with IMEX=1 reads the first sheet row as data and reads mixed columns as text.
        strConn = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & p_strFileName & ";Extended Properties='Excel 8.0;HDR=False;IMEX=1'"

        Dim oleConn As New System.Data.OleDb.OleDbConnection(strConn)
        oleConn.Open()
        Dim strSQL As String
        ' Only a worksheet named Sheet1 is read; a missing sheet raises an error, which is
        ' reported in the handler below.
        strSQL = "SELECT * FROM  [Sheet1$]  "
        Dim oleDa As New System.Data.OleDb.OleDbDataAdapter(strSQL, oleConn)
        Dim oleDs As New System.Data.DataSet
        oleDa.Fill(oleDs, "Sheet1")
        oleConn.Close()
        If oleDs.Tables.Count > 0 Then

            If oleDs.Tables(0).Rows.Count > 0 Then
                Dim p_rows As Long
                p_rows = oleDs.Tables(0).Rows.Count
                ProgressBar1.Minimum = 0
                ' The maximum is rows + 2, so the per-row increments, capped by the check below,
                ' never overflow it.
                ProgressBar1.Maximum = 1 + p_rows + 1
                ProgressBar1.Visible = True
                Dim i As Long
                For i = 0 To p_rows - 1 Step 1
                    Dim p_strTelNo As String
                    Dim p_vipname As String
                    Dim p_strtext As String
                    Dim p_lvitem As ListViewItem

                    ' Column layout: 0 is the name, 1 is the phone number and 2 is the free text
                    ' read by GetColRowText.
                    If IsDBNull(oleDs.Tables(0).Rows(i)(0)) = False Then
                        p_vipname = Trim(oleDs.Tables(0).Rows(i)(0).ToString)
                    Else
                        p_vipname = ""
                    End If
                    If IsDBNull(oleDs.Tables(0).Rows(i)(1)) = False Then
                        p_strTelNo = Trim(oleDs.Tables(0).Rows(i)(1).ToString)
                    Else
                        p_strTelNo = ""
                    End If
                    p_strtext = GetColRowText(oleDs.Tables(0).Rows(i))

                    ' Only numbers of exactly 11 characters are added; other rows are skipped
                    ' silently but still advance the progress bar.
                    If p_strTelNo.Length = 11 Then
                        p_lvitem = New ListViewItem
                        p_lvitem.Text = Trim((ListView2.Items.Count + 1).ToString)
                        p_lvitem.SubItems.Add(p_vipname)
                        p_lvitem.SubItems.Add(p_strTelNo)
                        p_lvitem.SubItems.Add(p_strtext)
                        ' An empty VIP code means voucher updates for imported recipients leave
                        ' Sub_No unchanged.
                        p_lvitem.SubItems(1).Tag = ""
                        ListView2.Items.Add(p_lvitem)
                    End If
                    If ProgressBar1.Value < ProgressBar1.Maximum Then
                        ProgressBar1.Value = ProgressBar1.Value + 1
                    End If
                Next i
                ' Returns True only when the sheet had at least one row; an empty sheet returns
                ' False without a message.
                ImportDataFromExcel = True
                ProgressBar1.Value = ProgressBar1.Maximum
                ProgressBar1.Visible = False
            End If
        End If
        Exit Function
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "导入文件错误")
        ProgressBar1.Visible = False
        Err.Clear()
    End Function
    Private Function GetColRowText(ByVal p_Row As DataRow) As String
        On Error GoTo L0
        GetColRowText = ""
        ' A sheet with fewer than three columns raises an error here, which the handler turns into
        ' an empty string.
        If IsDBNull(p_Row(2)) = False Then
            GetColRowText = Trim(p_Row(2).ToString)
        End If
        Exit Function
L0:
        Err.Clear()
        GetColRowText = ""
    End Function

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo L0
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择的 电话项目 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' As with vouchers, only the first selected phone row is removed and the list
                    ' is then renumbered.
                    ListView2.SelectedItems(0).Remove()
                    RefreshItemListNoTel()
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshItemListNoTel()
        On Error GoTo L0
        Dim i As Integer
        Dim iLen As Integer
        iLen = ListView2.Items.Count
        If iLen > 0 Then
            For i = 0 To (iLen - 1) Step 1
                ListView2.Items(i).Text = Trim((i + 1).ToString)
            Next i
        End If
        Exit Sub
L0:

        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0
        Dim pFm As New frmVoucherVIPList
        ' Gives the VIP dialog this form's ListView2 to work with.
        pFm.m_objListView = Me.ListView2
        pFm.ShowDialog()
        pFm.Dispose()
        pFm = Nothing
        Exit Sub
L0:

        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo L0
        If CheckBox1.Checked = True Then
            ' With SMS unchecked the message box is disabled and sending only issues the vouchers.
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
