''' 说明:
'''    当前酒店日期/夜审日期设置
Public Class frmSystemDate
    ''' <summary>
    ''' Public, so it can be read after the form closes; it is reset to False on load and set to
    ''' True only when Button1_Click runs to its end.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Stays "0" unless GetHotelDay reads a non-null ListNo; it is later spliced unquoted into the
    ''' UPDATE's WHERE ListNo clause.
    ''' </summary>
    Private m_strListNo As String
    ''' <summary>
    ''' The hotel date as loaded, with time stripped; Button1_Click compares the chosen date against
    ''' it to detect a backward move.
    ''' </summary>
    Private m_datOldHotelDay As Date

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F1 saves only while Button1 is enabled, which GetHotelDay turns off when loading fails.
    ''' </summary>
    Private Sub frmSystemDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub frmSystemDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetHotelDay must fill DateTime1 first, so the baseline taken next is the stored date
        ' rather than the control's default.
        GetHotelDay()
        m_datOldHotelDay = DateTime1.Value.Date
        m_blnUpdateFlag = False
    End Sub
    Private Sub GetHotelDay()
        On Error GoTo L0
        Dim datTemp As Date

        m_strListNo = "0"
        ' Fallback shown when the chain has no TR_Night_Date row or its SystemDate is null.
        datTemp = "2010-01-01"
        sqlstr = "SELECT ListNo,SystemDate FROM TR_Night_Date WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                        m_strListNo = Trim(mds.Tables(0).Rows(0)("ListNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SystemDate")) Then
                        datTemp = mds.Tables(0).Rows(0)("SystemDate")
                    End If
                End If
            End If
            mds.Clear()
        End If

        DateTime1.Value = datTemp

        ' Loads the audit time and auto flag into main_ParamList, which then seed DateTime2 and
        ' CheckBox1.
        main_ParamList.GetNightCheckInform(Trim(main_ParamList.m_strCurrentChainNo))
        DateTime2.Value = main_ParamList.m_datNightCheckTime
        CheckBox1.Checked = main_ParamList.m_blnNightCheckAutoFlag
        Exit Sub
' Any load error disables Button1, so the form cannot save partly loaded values.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Button1.Enabled = False
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim strOldHotelDay As Date
        Dim strNewHotelDay As Date = DateTime1.Value
        Dim datTemp As Date

        ' Only the time of day from DateTime2 is kept, pinned to a fixed date: picking 23:30:00
        ' gives 2010-01-01 23:30:00.
        datTemp = "2010-01-01 " & DateTime2.Value.ToString("HH:mm:ss")

        strOldHotelDay = m_datOldHotelDay
        ' Only a backward move runs TR_ReSetHotelDate. Answering No returns before any database
        ' write, and before the audit time and flag are set in main_ParamList.
        If strNewHotelDay < strOldHotelDay Then
            If MsgBox("确实要将酒店日期更改为 " & strNewHotelDay.ToString("yyyy-MM-dd") & " 吗,一旦更改," & strNewHotelDay.ToString("yyyy-MM-dd") & "以后的自动稽核房费和相关报表将自动删除！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                sqlstr = "EXECUTE TR_ReSetHotelDate '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & strNewHotelDay.ToString("yyyy-MM-dd") & "'"
                RunCommSql(sqlstr, True, False, False)
            Else
                Exit Sub
            End If
        End If

        ' Both branches store the same time and differ only in NightCheckFlag being 1 or 0.
        If CheckBox1.Checked = True Then
            sqlstr = "UPDATE Chain_Infor SET NightCheckFlag=1,NightCheckTime='" _
            & datTemp.ToString("yyyy-MM-dd HH:mm:ss") _
            & "' WHERE Chain_No='" & Replace(Trim(Trim(main_ParamList.m_strCurrentChainNo)), "'", "''") & "'"
        Else
            sqlstr = "UPDATE Chain_Infor SET NightCheckFlag=0,NightCheckTime='" _
            & datTemp.ToString("yyyy-MM-dd HH:mm:ss") _
            & "' WHERE Chain_No='" & Replace(Trim(Trim(main_ParamList.m_strCurrentChainNo)), "'", "''") & "'"
        End If
        ' The shared settings change only when the database write reports success, keeping memory
        ' in step with the stored values.
        If RunCommSql(sqlstr, True, False, False) = True Then
            main_ParamList.m_datNightCheckTime = datTemp
            main_ParamList.m_blnNightCheckAutoFlag = CheckBox1.Checked
        End If

        ' Updates the chain's row by the ListNo read at load if one exists, otherwise inserts a
        ' new row for the chain.
        sqlstr = "IF EXISTS (SELECT ListNo FROM TR_Night_Date WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        sqlstr = sqlstr & "') UPDATE TR_Night_Date SET SystemDate='" & Trim(strNewHotelDay.ToString("yyyy-MM-dd")) & "'"
        sqlstr = sqlstr & " WHERE ListNo=" & m_strListNo & _
            " ELSE INSERT INTO TR_Night_Date(Chain_No,SystemDate) VALUES('" _
         & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Trim(strNewHotelDay.ToString("yyyy-MM-dd")) & "')"
        RunCommSql(sqlstr, True, False, False)

        WriteUsedInform("修改夜审参数:酒店日期" & strNewHotelDay.ToString("yyyy-MM-dd") & _
        ",夜审时间" & Trim(datTemp.ToString("HH:mm:ss")))

        ' Reached only after all writes; an answer of No or any error leaves the flag False.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
' On error the message is shown and the form stays open, so the user can retry.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

End Class
