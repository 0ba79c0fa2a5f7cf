' Handles side actions on an open check-in record: adding a parking entry, checking whether the
' room's type has timed-rate entries, queuing a check-in SMS, changing rooms, saving remarks,
' reading ID cards into TR_Order_Room_List, and shifting the expected departure date. All queries
' go through the shared sqlstr and mds fields. m_blnIsFristRef is raised while the form updates
' itself, and m_blnUpdateFlag records that the record changed. Every routine uses On Error GoTo to
' clear errors, so a failure ends it without a message. Child dialogs are shown modally, their
' result fields are read, and then they are disposed.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '引用标志进行处理
    '按时房标志：0还没测试是否有按时,1无按时,2有按时

    Private Sub ButtonX10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX10.Click
        ' Any runtime error jumps to ErrProc and is cleared, so a failure to open the parking
        ' dialog ends silently.
        On Error GoTo ErrProc

        Dim frm As New frmParkingEdit

        ' The parking dialog opens in new mode for the current room bill list number, with
        ' m_strCListNo set to "0".
        frm.m_blnNewFlag = True
        frm.m_strBListNo = Trim(Me.m_strBListNo)
        frm.m_strCListNo = "0"
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing

        Exit Sub

ErrProc:
        Err.Clear()
    End Sub

    '是否有按时房情况
    Private Function HaveMoreRoomTime() As Boolean
        On Error GoTo ErrProc

        ' The result starts as False, so every early exit and any error returns False.
        HaveMoreRoomTime = False
        ' While m_blnIsFristRef is raised, the check is skipped and the cached flag is left
        ' untouched.
        If m_blnIsFristRef = True Then Exit Function

        If Trim(Me.m_strRoomNo).Length = 0 Then Exit Function

        ' m_intRoomTimeHaveMore caches the answer (0 untested, 1 none, 2 some), so the query runs
        ' only while it is 0.
        If m_intRoomTimeHaveMore = 0 Then

            ' The flag is set to 1 before querying, so a failed or empty query is not retried and
            ' later calls return False.
            m_intRoomTimeHaveMore = 1

            ' Counts timed-rate rows for the type of the current room within the current chain,
            ' joining the room to its type through TypeListNo.
            sqlstr = "SELECT COUNT(a.ListNo)AS RCount FROM TR_Room_Type_Time a,TR_Room_Type b,TR_Room_Inform c WHERE a.TypeListNo=b.ListNo"
            sqlstr = sqlstr & " And c.TypeListNo=b.ListNo And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And c.Room_No='" & Trim(Me.m_strRoomNo) & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If (mds.Tables.Count > 0) Then
                    If (mds.Tables(0).Rows.Count > 0) Then
                        If Not (IsDBNull(mds.Tables(0).Rows(0).Item("RCount"))) Then
                            ' For example, a count of 3 sets the flag to 2 and the function
                            ' returns True; a count of 0 leaves it at 1.
                            If mds.Tables(0).Rows(0).Item("RCount") > 0 Then
                                m_intRoomTimeHaveMore = 2
                            End If
                        End If
                    End If
                End If
                mds.Clear()
            End If

        End If

        If m_intRoomTimeHaveMore = 2 Then HaveMoreRoomTime = True


        Exit Function

ErrProc:
        Err.Clear()
    End Function
    '保存已发送短信
    Private Sub ButtonS1_Click(sender As Object, e As EventArgs) Handles ButtonS1.Click
        On Error GoTo ErrProc
        ' The button is disabled during the send so that repeated clicks cannot queue duplicate
        ' messages.
        If Not ButtonS1.Enabled Then Exit Sub
        ButtonS1.Enabled = False
        If Me.TextBoxM4.Enabled Then Me.TextBoxM4.Focus()
        ' The toast appears only when a message row was actually queued.
        If SendSitedSMS() Then
            ShowTostMessage(Me, "已发送住房短信！", 1000, True)
        End If

        ButtonS1.Enabled = True
        Exit Sub
ErrProc:
        Err.Clear()
    End Sub
    Private Function SendSitedSMS() As Boolean
        On Error GoTo ErrProc
        SendSitedSMS = False
        Dim strSiteSMS As String = ""
        Dim intEnabledFlag As Integer = 0
        Dim m_strTelNo As String = Trim(Me.TextBoxM4.Text)
        ' Numbers shorter than 10 characters after trimming are ignored without a message, so
        ' "1380013" (7 characters) returns False.
        If m_strTelNo.Length < 10 Then Exit Function
        ' Only the first row of the template named 住房短信 is used, for both the text and the enabled
        ' flag.
        sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='住房短信'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) Then
                        strSiteSMS = mds.Tables(0).Rows(0).Item("Item_Temp")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EnabledFlag")) Then
                        intEnabledFlag = mds.Tables(0).Rows(0).Item("EnabledFlag")
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' A missing row, a null flag or a flag of 0 all leave intEnabledFlag at 0, so nothing is
        ' queued and nothing is shown.
        If intEnabledFlag = 0 Then Exit Function
        ' A template shorter than 5 characters is treated as undefined, and the user is told.
        If strSiteSMS.Length < 5 Then
            ShowTostMessage(Me, "未定义""住房短信""模板！", 1000, True)
            Exit Function
        End If
        ' Each [%...%] placeholder is replaced with form or chain values, with dates written as
        ' yyyy-MM-dd; placeholders absent from the template have no effect.
        strSiteSMS = strSiteSMS.Replace("[%宾客名称%]", Trim(Me.TextBoxM1.Text))
        strSiteSMS = strSiteSMS.Replace("[%住房单号%]", Me.m_strOrderNo)
        strSiteSMS = strSiteSMS.Replace("[%客房类型%]", Me.LabelR3.Text)
        strSiteSMS = strSiteSMS.Replace("[%入住房号%]", Me.LabelR1.Text)
        strSiteSMS = strSiteSMS.Replace("[%入住时间%]", Me.DateTime2.Value.ToString("yyyy-MM-dd"))
        strSiteSMS = strSiteSMS.Replace("[%预离日期%]", Me.DateTime4.Value.ToString("yyyy-MM-dd"))
        strSiteSMS = strSiteSMS.Replace("[%分店名称%]", main_ParamList.m_strCurrentChainName)
        strSiteSMS = strSiteSMS.Replace("[%分店地址%]", main_ParamList.m_strCurrentChainAddres)
        strSiteSMS = strSiteSMS.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)


        ' Nothing is sent here. A row goes into Web_SMS_Item with state 0 and GETDATE() as both
        ' trade and send time, and single quotes in the number and text are doubled.
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,VIP_SubNo,VIP_SubName,Remarks,"
        sqlstr = sqlstr & "BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup) VALUES(GETDATE(),0,'" & Replace(m_strTelNo, "'", "''") & "'"
        sqlstr = sqlstr & ",'" & Replace(strSiteSMS, "'", "''") & "',GETDATE(),'" & main_ParamList.m_strCurrentChainNo & "','','','住房短信','',0,'','','',1)"

        ' True is returned only if the insert succeeds; otherwise the function falls through with
        ' False.
        If RunCommSql(sqlstr, True, False, False) = True Then

            Return True
        End If
        Exit Function
ErrProc:
        Err.Clear()
    End Function
    '更换房间，
    Private Sub ButtonR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR4.Click
        On Error GoTo ErrProc
        Dim strRoomNo As String = Trim(Me.LabelR1.Text)
        Dim strType As String = "在住房"
        Dim blnUpdateFlag As Boolean = False
        Dim strBListNo As String = Trim(Me.m_strBListNo)
        Dim strOrderNo As String = Trim(Me.m_strOrderNo)
        ' strType is a nonempty constant, so the dialog opens only when the room label, order
        ' number and bill list number are all nonempty.
        If strRoomNo.Length > 0 And strType.Length > 0 And strOrderNo.Length > 0 And strBListNo.Length > 0 Then
            Dim frm As New frmRoomChange
            frm.m_strOrderNo = Trim(strOrderNo)
            frm.m_strBListNo = Trim(strBListNo)
            frm.ShowDialog()
            ' The room-change dialog reports a change through m_blnUpdateFlag, which is copied to
            ' this form's own flag.
            If frm.m_blnUpdateFlag = True Then
                blnUpdateFlag = True
                Me.m_blnUpdateFlag = True
            End If
            frm.Dispose()
            frm = Nothing
        End If
        If blnUpdateFlag = True Then
            ' The reload runs with m_blnIsFristRef raised, so HaveMoreRoomTime returns False
            ' during it; the flag is lowered only after every step finishes.
            m_blnIsFristRef = True
            '清空操作行位置
            Call RefreshEditRowBack()
            Call InitOrderBillRoomInform()
            '初始化页1价格信息
            m_blnIsTimeFlag = Me.CheckBox2.Checked
            Me.GetRoomInform(False)

            Call RefreshButtonEnabled()
            Call InitBillDateTime()

            ' After reloading, the first tab is shown and the guest name box receives focus.
            Me.SuperTabControl1.SelectedTabIndex = 0
            If Me.TextBoxM1.Enabled = True Then
                Me.TextBoxM1.Focus()
            End If
            m_blnIsFristRef = False
        End If

        Exit Sub
ErrProc:
        Err.Clear()


    End Sub
    Private Sub ButtonF3_Click(sender As Object, e As System.EventArgs) Handles ButtonF3.Click
        '保存备注信息
        On Error GoTo ErrProc

        Dim strText As String = Trim(Me.TextBoxM11.Text)

        ' Any answer other than Yes cancels the save.
        If MsgBox("确实要保存修改后的描述信息吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Single quotes in the remark are doubled; the bill list number is appended unquoted, so
        ' it is expected to be numeric.
        sqlstr = "UPDATE TR_Order_Room_List SET Remarks='" & Replace(strText, "'", "''") & "' WHERE ListNo=" & Trim(Me.m_strBListNo)

        If RunCommSql(sqlstr, True, False, False) = True Then

            '写操作信息
            Call WriteUsedInform("结账补单:修改房间描述," & Me.m_strOldTextMS & "=>" & strText)

            Me.m_strOldTextMS = strText
            m_blnUpdateFlag = True
            ShowTostMessage(Me, "已成功保存备注信息！", 1000, True)

            If Me.TextBoxM11.Enabled = True Then
                Me.TextBoxM11.Focus()
            End If

        End If

        Exit Sub

ErrProc:
        Err.Clear()
    End Sub


    Private Sub 读身份证ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 读身份证ToolStripMenuItem.Click
        On Error GoTo ErrProc
        ' ID reading only works on an existing record, so a new form ignores the click.
        If Me.m_blnNewFlag Then Exit Sub
        Dim strBListNo As String = "0"
        Dim blnIsCurrent As Boolean = False
        Dim intIndex As Integer = -1
        ' The target row comes from the selected ListView item's Tag; with no selection,
        ' strBListNo stays "0" and the update targets ListNo=0.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                intIndex = ListView1.SelectedItems(0).Index
                strBListNo = Trim(ListView1.Items(intIndex).Tag)
                ' The on-screen guest fields are refreshed only when the selected row is the
                ' record open in this form; other rows change only in the database.
                If strBListNo = Me.m_strBListNo Then
                    blnIsCurrent = True
                End If
            End If
        End If
        Dim blnUpdateFlag As Boolean = False
        Dim frm As New frmManIDReader
        frm.ShowDialog(Me)
        If frm.m_blnUpdateFlag = True Then
            If blnIsCurrent = True Then
                Me.TextBoxM1.Text = frm.m_strCustomName
                Me.ComboBox1.Text = frm.m_strCustomSex
                Me.ComboBox4.Text = frm.m_strNation
                Me.TextBoxM2.Text = frm.m_strManIDNo
                Me.TextBoxM5.Text = frm.m_strAddress
                Me.DateTime1.Value = frm.m_datBorth
            End If

            ' The card's name, sex, nation, ID number, address and birth date are written to the
            ' main guest columns, with the ID type fixed to 身份证.
            sqlstr = "UPDATE TR_Order_Room_List SET Man_Name='" & Replace(frm.m_strCustomName, "'", "''") & "',Man_IDType='身份证'"
            sqlstr = sqlstr & ",Man_Sex='" & Replace(frm.m_strCustomSex, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_Nation='" & Replace(frm.m_strNation, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_IDNo='" & Replace(frm.m_strManIDNo, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_Address='" & Replace(frm.m_strAddress, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_Borth='" & frm.m_datBorth.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(strBListNo)
            If RunCommSql(sqlstr, True, True, False) = True Then
                ' intIndex is -1 when nothing is selected, so the list text is updated only for a
                ' selected row.
                If intIndex >= 0 Then
                    ListView1.Items(intIndex).SubItems(1).Text = frm.m_strCustomName
                End If
                ShowTostMessage(Me, "已经保存身份证信息！", 1000, True)
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrProc:
        Err.Clear()
    End Sub
    Private Sub 读身份证同住1ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 读身份证同住1ToolStripMenuItem.Click
        On Error GoTo ErrProc
        If Me.m_blnNewFlag Then Exit Sub
        ' This local m_strBListNo shadows the form field; the comparison below uses Me to reach
        ' the field.
        Dim m_strBListNo As String = "0"
        Dim blnIsCurrent As Boolean = False
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                m_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
                If m_strBListNo = Me.m_strBListNo Then
                    blnIsCurrent = True
                End If
            End If
        End If
        Dim blnUpdateFlag As Boolean = False
        Dim frm As New frmManIDReader
        frm.ShowDialog(Me)
        ' Same flow as the main-guest reader, but it fills the companion-1 controls and the
        ' A-suffixed columns and leaves the list text unchanged.
        If frm.m_blnUpdateFlag = True Then
            If blnIsCurrent = True Then
                Me.TextBoxA1.Text = frm.m_strCustomName
                Me.ComboBoxA1.Text = frm.m_strCustomSex
                Me.ComboBoxA2.Text = "身份证"
                Me.TextBoxA2.Text = frm.m_strManIDNo
                Me.TextBoxA3.Text = frm.m_strAddress
                Me.DateTimeA.Value = frm.m_datBorth
                Me.ComboBoxA3.Text = frm.m_strNation
            End If

            sqlstr = "UPDATE TR_Order_Room_List SET Man_NameA='" & Replace(frm.m_strCustomName, "'", "''") & "',Man_IDTypeA='身份证'"
            sqlstr = sqlstr & ",Man_SexA='" & Replace(frm.m_strCustomSex, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_NationA='" & Replace(frm.m_strNation, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_IDNoA='" & Replace(frm.m_strManIDNo, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_AddressA='" & Replace(frm.m_strAddress, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_BorthA='" & frm.m_datBorth.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strBListNo)
            If RunCommSql(sqlstr, True, True, False) = True Then

                ShowTostMessage(Me, "已经保存【同住1】身份证信息！", 1000, True)
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrProc:
        Err.Clear()
    End Sub

    Private Sub 读身份证同住2ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 读身份证同住2ToolStripMenuItem.Click
        On Error GoTo ErrProc
        If Me.m_blnNewFlag Then Exit Sub
        Dim m_strBListNo As String = "0"
        Dim blnIsCurrent As Boolean = False
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                m_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
                If m_strBListNo = Me.m_strBListNo Then
                    blnIsCurrent = True
                End If
            End If
        End If
        Dim blnUpdateFlag As Boolean = False
        Dim frm As New frmManIDReader
        frm.ShowDialog(Me)
        ' Same flow again for companion 2, writing the B-suffixed columns and controls.
        If frm.m_blnUpdateFlag = True Then
            If blnIsCurrent = True Then
                Me.TextBoxB1.Text = frm.m_strCustomName
                Me.ComboBoxB1.Text = frm.m_strCustomSex
                Me.ComboBoxB2.Text = "身份证"
                Me.TextBoxB2.Text = frm.m_strManIDNo
                Me.TextBoxB3.Text = frm.m_strAddress
                Me.DateTimeB.Value = frm.m_datBorth
                Me.ComboBoxB3.Text = frm.m_strNation
            End If

            sqlstr = "UPDATE TR_Order_Room_List SET Man_NameB='" & Replace(frm.m_strCustomName, "'", "''") & "',Man_IDTypeB='身份证'"
            sqlstr = sqlstr & ",Man_SexB='" & Replace(frm.m_strCustomSex, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_NationB='" & Replace(frm.m_strNation, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_IDNoB='" & Replace(frm.m_strManIDNo, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_AddressB='" & Replace(frm.m_strAddress, "'", "''") & "'"
            sqlstr = sqlstr & ",Man_BorthB='" & frm.m_datBorth.ToString("yyyy-MM-dd") & "'"
            sqlstr = sqlstr & " WHERE ListNo=" & Trim(m_strBListNo)
            If RunCommSql(sqlstr, True, True, False) = True Then
                ShowTostMessage(Me, "已经保存【同住2】身份证信息！", 1000, True)
            End If
        End If
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrProc:
        Err.Clear()
    End Sub

    '调整预离日期
    Private Sub LabelX5_Click(sender As Object, e As System.EventArgs) Handles LabelX5.Click
        On Error GoTo ErrProc

        ' TextBox1 holds the current stay length in days, which prefills the dialog.
        Dim intDefDays As Integer = main_ParamList.StringToLong(Me.TextBox1.Text)
        Dim intDays As Integer = intDefDays
        Dim frm As New frmCheckInEditDays
        frm.m_intDefDays = intDays
        frm.ShowDialog()
        ' If the dialog is cancelled, intDays keeps its starting value, the difference below is 0,
        ' and nothing changes.
        If frm.m_blnUpdateFlag = True Then
            intDays = frm.m_intDefDays
        End If

        frm.Dispose()
        frm = Nothing

        ' The departure date moves by the difference: going from 3 to 5 days gives +2, and going
        ' from 5 to 2 gives -3.
        intDefDays = intDays - intDefDays

        If intDefDays = 0 Then Exit Sub

        Me.TextBox1.Text = Trim(intDays.ToString)

        ' The flag is raised around this programmatic date change and lowered right after it.
        m_blnIsFristRef = True
        Me.DateTime4.Value = Me.DateTime4.Value.AddDays(intDefDays)
        m_blnIsFristRef = False

        Exit Sub

ErrProc:
        Err.Clear()
    End Sub
End Class
