''' <summary>
''' Lets a user regenerate the night-audit reports for a range of past hotel dates. Load reads
''' m_datHotelDate, so it must be set before the form is shown; Load also enables the run button
''' only when GetUserLimits grants "men_bar520". The run handler checks the date range, then walks
''' it one day at a time. For each day it calls a reset procedure and, only if that succeeds, four
''' follow-up report procedures. It adds one ListView row per day and counts the days whose reset
''' succeeded or failed. Escape acts as the close button and F1 as the run button.
''' </summary>
Public Class frmNightCheckReReport
    Public m_datHotelDate As Date
    Private Sub frmNightCheckReReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonA2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' Checking Enabled stops F1 from getting past the permission check, or from starting a
            ' second run while the button is disabled during a run.
            If Me.ButtonA1.Enabled = True Then
                ButtonA1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmNightCheckReReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers default to the day before the current hotel date, which is the latest date
        ' the run checks accept.
        Me.DateTimeA1.Value = m_datHotelDate.AddDays(-1)
        Me.DateTimeA2.Value = Me.DateTimeA1.Value
        If GetUserLimits("men_bar520") = True Then
            ButtonA1.Enabled = True
        Else
            ButtonA1.Enabled = False
        End If
    End Sub

    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        Me.Close()
    End Sub

    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click

        On Error GoTo RunError
        ' The button is disabled for the whole run so that a repeated click or F1 press cannot
        ' start the run again part-way through.
        If ButtonA1.Enabled = False Then
            Exit Sub
        End If
        Me.ButtonA1.Enabled = False
        Dim intREDay, intOKDay, intNODay As Integer
        Dim datHotelDate As Date
        intREDay = DateDiff(DateInterval.Day, Me.DateTimeA1.Value, Me.DateTimeA2.Value)
        If intREDay < 0 Then
            MsgBox("清正确设置要重新生成报表的酒店日期范围！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            Me.ButtonA1.Enabled = True
            Exit Sub
        End If
        ' The end date must be strictly earlier than the current hotel date, so choosing that date
        ' itself is rejected.
        If Date.Compare(Me.DateTimeA2.Value, Me.m_datHotelDate) >= 0 Then
            MsgBox("重新生成报表的日期必须小于当前酒店日期！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            Me.ButtonA1.Enabled = True
            Exit Sub
        End If
        Me.ListView1.Items.Clear()
        intOKDay = 0
        intNODay = 0
        intREDay = intREDay + 1
        datHotelDate = Me.DateTimeA1.Value
        Me.ProgressBar1.Minimum = 0
        Me.ProgressBar1.Maximum = intREDay + 1
        Me.ProgressBar1.Visible = True
        LabelA.Text = "正在重新生成酒店营业日报表:" & datHotelDate.ToString("yyyy-MM-dd")
        LabelA.Visible = True

        For intI As Integer = 1 To intREDay
            LabelA.Text = "正在重新生成酒店营业日报表:" & datHotelDate.ToString("yyyy-MM-dd")
            LabelA.Refresh()
            ' Each call passes the chain number, trimmed and with single quotes doubled, and the
            ' day as a yyyy-MM-dd string literal.
            sqlstr = "EXECUTE TR_AutoCheckNightReSetReport " & "'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                  & "','" & datHotelDate.ToString("yyyy-MM-dd") & "'"
            Dim sqlstr2 As String = "EXECUTE TR_AutoReportSitedList " & "'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                   & "','" & datHotelDate.ToString("yyyy-MM-dd") & "'"
            Dim sqlstr3 As String = "EXECUTE TR_SaveNightDayReport " & "'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                   & "','" & datHotelDate.ToString("yyyy-MM-dd") & "'"
            Dim sqlstr4 As String = "EXECUTE GY_AutoReportSitedList " & "'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                   & "','" & datHotelDate.ToString("yyyy-MM-dd") & "'"
            Dim sqlstr5 As String = "EXECUTE TR_AutoReportCustomSource " & "'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                      & "','" & datHotelDate.ToString("yyyy-MM-dd") & "'"
            ' Only the reset procedure decides whether the day counts as a success. The four
            ' follow-up results are just added to the row text as OK or FL.
            If RunCommSql(sqlstr, True, False, False) = True Then
                Dim lit As New ListViewItem
                Dim strMsg As String = datHotelDate.ToString("yyyy-MM-dd") & " 重新生成报表成功！"
                If RunCommSql(sqlstr2, True, False, False) = True Then
                    strMsg = strMsg & "住房统计OK"
                Else
                    strMsg = strMsg & "住房统计FL"
                End If
                If RunCommSql(sqlstr3, True, False, False) = True Then
                    strMsg = strMsg & ",营业日报OK"
                Else
                    strMsg = strMsg & ",营业日报FL"
                End If
                If RunCommSql(sqlstr4, True, False, False) = True Then
                    strMsg = strMsg & ",公寓报表OK"
                Else
                    strMsg = strMsg & ",公寓报表FL"
                End If
                If RunCommSql(sqlstr5, True, False, False) = True Then
                    strMsg = strMsg & ",渠道OK"
                Else
                    strMsg = strMsg & ",渠道FL"
                End If
                lit.Text = strMsg
                Me.ListView1.Items.Add(lit)
                ListView1.Refresh()
                ' The usage log gets an entry only for days whose reset succeeded.
                WriteUsedInform("重新生成营业日报表:" & datHotelDate.ToString("yyyy-MM-dd"))
                intOKDay = intOKDay + 1
            Else
                Dim lit As New ListViewItem
                lit.Text = datHotelDate.ToString("yyyy-MM-dd") & " 重新生成报表失败！"
                ' A failed reset gets a cyan row so it stands out among the successful days.
                lit.BackColor = Color.Cyan
                Me.ListView1.Items.Add(lit)
                Me.ListView1.Refresh()
                intNODay = intNODay + 1
            End If
            datHotelDate = datHotelDate.AddDays(1)
            If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then
                Me.ProgressBar1.Value = Me.ProgressBar1.Value + 1
            End If

        Next
        Me.ProgressBar1.Value = Me.ProgressBar1.Maximum
        LabelA.Text = "成功执行 " & Trim(intOKDay.ToString) & ",失败 " & Trim(intNODay.ToString)
        LabelA.Refresh()
        Me.ButtonA1.Enabled = True
        Exit Sub
' Any runtime error ends the run with a message, leaving the label and bar as they were.
RunError:
        ' Re-enabling the button lets the user retry. Rows for days finished before the error stay
        ' in the list.
        MsgBox("重新生成报表出错：" & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
        Me.ButtonA1.Enabled = True

    End Sub
End Class
