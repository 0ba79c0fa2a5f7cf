' Runs as a worker loop that polls two shared sound-request slots every 500 ms. Each pending
' request is claimed atomically and played as a WAV from the application's Sound folder. The loop
' stops when its own stop flag or the application exit flag is set.
Imports System.Threading
Imports System.Runtime.InteropServices
Public Class clsThreadFunSound
    ''' <summary>
    ''' SND_FILENAME tells PlaySound the name is a file path; with no async flag the call blocks
    ''' until the sound finishes.
    ''' </summary>
    Const SND_FILENAME = &H20000
    Const SND_ALIAS = &H10000
    Const SND_SYNC = &H0
    Public m_blnIsStopScan As Boolean
    Private Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" _
   (ByVal lpszSoundName As String, ByVal hModule As Int32, ByVal dwFlags As Int32) As Int32
    Public Sub New()
        Me.m_blnIsStopScan = False
    End Sub


    Public Sub ANSIStart()
        On Error GoTo Err

        While Not Me.m_blnIsStopScan And Not main_blnExitAppSystemFlag
            If main_blnHaveRunThreadSound Then
                If main_ParamList.m_blnReportCheckFlag(4) Then
                    Dim FileName As String = ""

                    Dim intSoundIndex As Integer = main_intSoundIndex
                    ' CompareExchange resets the slot to 0 only if it still holds the value just
                    ' read; for example, a 2 becomes 0 and the file plays. A different request
                    ' written in between stays pending. Values outside 1 to 3 are left in place
                    ' and ignored.
                    If intSoundIndex > 0 And intSoundIndex < 4 AndAlso Interlocked.CompareExchange(main_intSoundIndex, 0, intSoundIndex) = intSoundIndex Then
                        If intSoundIndex = 1 Then
                            FileName = "消费成功.wav"
                        ElseIf intSoundIndex = 2 Then
                            FileName = "扣款成功.wav"
                        ElseIf intSoundIndex = 3 Then
                            FileName = "刷卡失败.wav"
                        End If
                        FileName = main_ParamList.m_strAppPath + "Sound\" + FileName
                        ' Playback blocks this loop, so several requests posted meanwhile collapse
                        ' into whichever value is in the slot afterwards.
                        PlaySound(FileName, 0, SND_FILENAME) '打开系统基本标识音
                    End If

                    Dim intSoundMsg As Integer = main_intSoundMsg
                    If intSoundMsg > 0 And intSoundMsg < 4 AndAlso Interlocked.CompareExchange(main_intSoundMsg, 0, intSoundMsg) = intSoundMsg Then
                        If intSoundMsg = 1 Then
                            FileName = "有消息.wav"
                        ElseIf intSoundMsg = 2 Then
                            FileName = "有退房.wav"
                        ElseIf intSoundMsg = 3 Then
                            FileName = "计时提醒.wav"
                        End If
                        FileName = main_ParamList.m_strAppPath + "Sound\" + FileName
                        PlaySound(FileName, 0, SND_FILENAME) '打开系统基本标识音
                    End If
                End If
            End If
            System.Threading.Thread.Sleep(500)
        End While
        Exit Sub
' Any error ends the loop, and with it the thread.
Err:
        Err.Clear()
    End Sub

End Class
