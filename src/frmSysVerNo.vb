Public Class frmSysVerNo
    ''' <summary>
    ''' Refreshes the version and update URL fields in main_ParamList, then copies them into the
    ''' three text boxes and sets the owner-mode checkbox from the database. These are the values
    ''' SaveSysVerNo later writes back.
    ''' </summary>
    Private Sub frmSysVerNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '    '根据虚拟酒店清单获取系统版本
        main_ParamList.GetSystemVerNoAndUpdateURL()
        TextBox1.Text = Trim(main_ParamList.m_lngVIPAppNewVerListNo.ToString())
        TextBox2.Text = Trim(main_ParamList.m_strAutoUpdateWebUrl)
        TextBox0.Text = Trim(main_ParamList.m_lngAutoUpdateAppIDWeb.ToString())
        '    '获取系统所有者模式
        GetSysOwnerMode()
        ' Only user numbers 8888 and 9901 can open the system settings dialog through ButtonX1.
        If main_ParamList.m_strUserNo = "8888" Or main_ParamList.m_strUserNo = "9901" Then
            ButtonX1.Enabled = True
        Else
            ButtonX1.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only after the UPDATE succeeds and main_ParamList has been synced. Any runtime
    ''' error jumps to L0, shows the message and returns False, so the form stays open.
    ''' </summary>
    Private Function SaveSysVerNo() As Boolean
        On Error GoTo L0
        Dim lngVerNo2 As Long, LIngVerNo3 As Long
        Dim strTmp As String
        Dim intSysOwnerMode As Integer
        SaveSysVerNo = False
        If CheckBox2.Checked = True Then
            intSysOwnerMode = 1
        Else
            intSysOwnerMode = 0
        End If
        '    '获取修改版本号
        LIngVerNo3 = Val(TextBox0.Text)
        ' Val reads the leading digits and ignores the rest, so "12abc" gives 12. Blank or
        ' non-numeric text gives 0, and that 0 would then be saved.
        lngVerNo2 = Val(TextBox1.Text)
        '    '更新数据表的系统版本号
        strTmp = Trim(TextBox2.Text)

        ' The URL is written only when CheckBox1 is ticked. Single quotes are doubled so that a
        ' URL such as a'b becomes a''b inside the SQL string literal.
        If CheckBox1.Checked = True Then
            sqlstr = "Update VIP_Config Set HotelRoomVerNo=" & Trim(lngVerNo2.ToString()) & ",AutoUpdateAppID=" & Trim(LIngVerNo3.ToString()) & ",AutoUpdateWebUrl='" & Trim(strTmp.Replace("'", "''")) & "',IsOwnerMode=" & Trim(intSysOwnerMode.ToString()) & " WHERE ListNo=1"
        Else
            sqlstr = "Update VIP_Config Set HotelRoomVerNo=" & Trim(lngVerNo2.ToString()) & ",AutoUpdateAppID=" & Trim(LIngVerNo3.ToString()) & ",IsOwnerMode=" & Trim(intSysOwnerMode.ToString()) & " WHERE ListNo=1"
        End If

        ' The in-memory values are updated only after the database accepts the change, so a failed
        ' update leaves main_ParamList unchanged.
        If RunCommSql(sqlstr, True, False, False) = False Then Exit Function
        main_ParamList.m_lngVIPAppNewVerListNo = lngVerNo2
        main_ParamList.m_lngAutoUpdateAppIDWeb = LIngVerNo3

        ' Mirrors the SQL branch above, so the cached URL and the stored URL stay in step.
        If CheckBox1.Checked = True Then
            main_ParamList.m_strAutoUpdateWebUrl = strTmp
        End If

        '    '更改完成
        SaveSysVerNo = True
        Exit Function
L0:
        MsgBox("保存失败！" & Err.Description, vbExclamation, "提示")
        Err.Clear()
        Exit Function
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '    '保存
        If SaveSysVerNo() = True Then Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the text in TextBox4 as a SQL command, but only when TextBox3 matches the fixed
    ''' verification code. Runtime errors are cleared without any message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        Dim strTmp1 As String, strTmp2 As String
        strTmp1 = Trim(TextBox3.Text)
        strTmp2 = Trim(TextBox4.Text)
        If strTmp1 = "<SQL_CONSOLE_CODE>" Then
            If RunCommSql(strTmp2, True, False, False) = True Then
                MsgBox("命令成功执行！", vbInformation, "提示")
            Else
                MsgBox("命令执行失败！", vbExclamation, "提示")
            End If
        Else
            MsgBox("验证码错误！", vbExclamation, "提示")
            Exit Sub
        End If
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the SQL query window modally behind the same verification code as Button3, and
    ''' disposes it once it is closed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        Dim strTmp1 As String
        strTmp1 = Trim(TextBox3.Text)
        If strTmp1 = "<SQL_CONSOLE_CODE>" Then
            Dim frmSF As New frmSqlFind
            frmSF.ShowDialog()
            frmSF.Dispose()
            frmSF = Nothing
        Else
            MsgBox("验证码错误！", vbExclamation, "提示")
            Exit Sub
        End If
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears CheckBox2 first, so a missing row, a null value or a query error all leave owner mode
    ''' shown as off. Any stored value above zero turns it on.
    ''' </summary>
    Private Sub GetSysOwnerMode()
        On Error GoTo L0
        CheckBox2.Checked = False
        sqlstr = "SELECT IsOwnerMode FROM VIP_Config WHERE ListNo=1"
        ' mds is a variable outside this method, so it is emptied before being replaced and
        ' emptied again after reading.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("IsOwnerMode")) Then
                        If mds.Tables(0).Rows(0)("IsOwnerMode") > 0 Then CheckBox2.Checked = True
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The settings dialog is modal, so Dispose runs only after the user closes it. Errors are
    ''' swallowed.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim frmSysC As New frmSysSet
        frmSysC.ShowDialog()
        frmSysC.Dispose()
        frmSysC = Nothing
        Exit Sub
L0:
        Err.Clear()
        Exit Sub
    End Sub

End Class
