''' <summary>
''' Form that turns a day count into an encoded date string and saves it as a configuration item;
''' Button1 validates, computes, encodes and stores it, while Button2 just closes.
''' </summary>
Public Class frmSysSet

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to label 100, which clears it and leaves the form open with
        ' nothing saved.
        On Error GoTo 100
        Dim InputDt As Date
        Dim SaveStr As String
        Dim InputTag As Long


        InputTag = Convert.ToInt64(NumericUpDown1.Value)
        If InputTag = 0 Then
            MsgBox("参数必须大于零！", 0 + 48, "提示")
            Exit Sub
        End If


        ' Only values 1 to 98 count days from the server's date; zero was rejected above, and
        ' anything else gets the fixed distant date.
        If InputTag < 0 Then
            InputDt = "2070-01-01"

        ElseIf InputTag < 99 And InputTag > 0 Then
            InputDt = GetServerDate.Date
            InputDt = InputDt.AddDays(InputTag)
        Else
            InputDt = "2070-01-01"
        End If

        SaveStr = InputDt.ToString("yyyy-MM-dd")
        SaveStr = Replace(SaveStr, "-", "")
        ' The eight date digits are placed in the order 5,1,7,2,6,3,8,4, each after fixed filler
        ' text, giving a 21-character string.
        SaveStr = "20" & Mid(SaveStr, 5, 1) & "2" & Mid(SaveStr, 1, 1) & "1" & Mid(SaveStr, 7, 1) _
                                            & "0" & Mid(SaveStr, 2, 1) & "1" & Mid(SaveStr, 6, 1) _
                                            & "20" & Mid(SaveStr, 3, 1) & "01" & Mid(SaveStr, 8, 1) _
                                            & "0" & Mid(SaveStr, 4, 1) & "10"
        Call main_ParamList.SaveTRConfigItemToDB("系统夜审自动执行审核时间RPT", SaveStr)

        Me.Close()
        Exit Sub


100:
        Err.Clear()
    End Sub
End Class
