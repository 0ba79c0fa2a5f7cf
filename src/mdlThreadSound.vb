' Holds the shared state for the sound worker: its thread objects, the two request slots and the
' flags the loop polls. PlayOneSound and PlayMsgSound post requests by writing a slot.
' StopThreadSound shuts the worker down.
Imports System.Threading
Imports System.Runtime.InteropServices
Module mdlThreadSound


    Const SND_FILENAME = &H20000
    Const SND_ALIAS = &H10000
    Const SND_SYNC = &H0

    Private Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" _
   (ByVal lpszSoundName As String, ByVal hModule As Int32, ByVal dwFlags As Int32) As Int32

#Region "线程ID"


    Public main_blnHaveRunThreadSound As Boolean

    Private myThreadFun As clsThreadFunSound
    Private myThreadDo As ThreadStart
    Private myThread As Thread


#End Region


#Region "停止线程"

    ''' <summary>
    ''' Clears the flags first so the loop can exit on its own, then aborts the thread and drops all
    ''' references.
    ''' </summary>
    Public Sub StopThreadSound()

        On Error GoTo Err

        main_blnHaveRunThreadSound = False

        If Not myThreadFun Is Nothing Then
            myThreadFun.m_blnIsStopScan = True
        End If

        If Not myThread Is Nothing Then
            myThread.Abort()
            myThread = Nothing
        End If

        If Not myThreadDo Is Nothing Then
            myThreadDo = Nothing
        End If

        If Not myThreadFun Is Nothing Then
            myThreadFun = Nothing
        End If

        Exit Sub
Err:
        Err.Clear()
    End Sub

#End Region

#Region "发送工作模式"

    Public Sub PlayOneSound(ByVal p_intSoundID As Integer)


        On Error GoTo Err

        ' When report flag 4 is off, the request is dropped rather than kept for later.
        If Not main_ParamList.m_blnReportCheckFlag(4) Then
            Exit Sub
        End If
        ' A plain write replaces any request not yet played; only 1 to 3 produce a sound.
        main_intSoundIndex = p_intSoundID
        Exit Sub
Err:
        Err.Clear()
    End Sub
    Public Sub PlayMsgSound(ByVal p_intMsgID As Integer)


        On Error GoTo Err

        If Not main_ParamList.m_blnReportCheckFlag(4) Then
            Exit Sub
        End If
        main_intSoundMsg = p_intMsgID
        Exit Sub
Err:
        Err.Clear()
    End Sub
#End Region


    Public main_blnExitAppSystemFlag As Boolean = False

    ''' <summary>
    ''' 0 in either slot means nothing is pending; the worker resets a slot to 0 after claiming it.
    ''' </summary>
    Public main_intSoundIndex As Integer = 0
    Public main_intSoundMsg As Integer = 0

End Module
