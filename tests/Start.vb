' The program's start as My.Application runs it (a process of its own: its main window's close
' releases the program's globals), and the data layer's own refusal of an unconditioned update.
Imports System.Diagnostics

Public Class StartTests

    ''' <summary>The X windows on the display, one "id "title"" line each (xwininfo, from x11-utils).</summary>
    Private Shared Function Windows() As String
        Dim objInfo As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        objInfo.EnvironmentVariables("LC_ALL") = "C.UTF-8"
        Using objRun As Process = Process.Start(objInfo)
            Windows = objRun.StandardOutput.ReadToEnd()
            objRun.WaitForExit()
        End Using
    End Function

    ''' <summary>On a fresh database frmMain's Load runs the licence check, which refuses: its message
    ''' shows before any login, and answering it closes the main window and ends the program.</summary>
    <Fact>
    Public Sub StartIsRefusedByTheLicenceCheckBeforeAnyLogin()
        Dim strDir As String = IO.Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        Dim objStart As New ProcessStartInfo("mono", "HotelRoomT6.exe") With {.WorkingDirectory = strDir, .UseShellExecute = False}
        Using objApp As Process = Process.Start(objStart)
            Dim strBox As String = ""
            Dim datEnd As Date = Now.AddSeconds(60)
            Do While strBox.Length = 0 AndAlso Now < datEnd AndAlso Not objApp.HasExited
                Threading.Thread.Sleep(500)
                strBox = Array.Find(Windows().Split(ChrW(10)), Function(s) s.Contains("""授权提示""")) & ""
            Loop
            Try
                Assert.Contains("授权提示", strBox)
                Assert.DoesNotContain("""用户登录...""", Windows())
                Process.Start("xdotool", "key --window " & strBox.Trim().Split(" "c)(0) & " Return").WaitForExit()
                Assert.True(objApp.WaitForExit(30000), "the program did not end after its refusal")
                Assert.Equal(0, objApp.ExitCode)
            Finally
                If Not objApp.HasExited Then objApp.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpdateWithoutWhereIsRefusedBeforeItIsSent()
        ProgramSession.Start()
        ProgramSession.Messages.Clear()
        Assert.False(RunCommSql("UPDATE TR_Config SET Item_Value='x'"))
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("没有包含条件语句"))
        Assert.Equal(0, GetDateSet("SELECT Item_Value FROM TR_Config WHERE Item_Value='x'", False).Tables(0).Rows.Count)
    End Sub
End Class
