' Starts or finds an external PayForIF.exe helper and exchanges data with it through window
' messages and text files in a shared folder. RunPayForDoWith creates the frmPayForIFMsg window.
' It then locates the helper's window by title, or launches the exe with this window's handle as
' its argument, and shows the form modally while the exchange runs. PayForHook subclasses a window
' so WindowProc can catch WMA_PayForInterPro and pass wParam to the form's ReturnVal before
' forwarding every message to the previous procedure. PayForCreateIFPath sets the exchange folder
' used by PayForSaveData and PayForReadData, so it must run before them.
Imports System.Threading

Module mdlPayForLib
    ''' <summary>
    ''' Matches a 32-bit window procedure signature so an instance can be installed as a window's
    ''' procedure through SetWindowLong.
    ''' </summary>
    Private Delegate Function WindowProcA(ByVal hwnd As Int32, ByVal msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32

    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Int32
    Private Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Int32, ByVal hwnd As Int32, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32) As Int32
    ''' <summary>
    ''' Two overloads: this one installs a delegate as the window procedure; the next writes a raw
    ''' address or value, as when restoring the old procedure or filling GWL_USERDATA.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As WindowProcA) As Int32
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Int32, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Int32) As Int32
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Int32
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Int32, ByRef lpdwProcessId As Int32) As Int32

    Private Const GWL_WNDPROC As Int16 = -4
    ''' <summary>
    ''' The user-data slot keeps the previous window procedure so WindowProc can forward messages to
    ''' it.
    ''' </summary>
    Private Const GWL_USERDATA As Int16 = -21
    Private Const SW_SHOWNORMAL As Int16 = 1

    ''' <summary>
    ''' Posted to the helper when it is already running, and watched for by WindowProc on replies.
    ''' </summary>
    Public Const WMA_PayForInterPro As Int32 = 1280 '自定义消息用于跨程序通讯 WM_USER+0
    Public Const WM_PayForReadSend As Int16 = 111 '系统发送支付消息代码
    Public Const WM_PayForReadRecv As Int16 = 112 '返回系统支付消息代码
    Public Const WM_MyPayForOkSend As Int16 = 113 '支付完成发送消息
    Public Const WM_PayForLinkTest As Int16 = 199 '测试服务跟踪(有响应)代码
    ''' <summary>
    ''' Exchange file names, joined to main_strPayLibPath by the read and write functions.
    ''' </summary>
    Public Const TEM_PayForReadTxt As String = "PayForW.TXT" '读取系统信息文件名
    Public Const TEM_PayForSaveTxt As String = "PayForR.TXT" '返回系统信息文件名

    Public main_lngPayForIFHwnd As Int32 '扫码支付服务与数据采集通讯handle
    Public main_lngPayForMeHwnd As Int32 '数据采集通讯辅助窗体handle
    ''' <summary>
    ''' Held in a module field so the delegate stays alive while native code calls it through the
    ''' installed pointer.
    ''' </summary>
    Private KeyboardHookDelegate As WindowProcA '消息回调函数
    ''' <summary>
    ''' Shared request and result record; RunPayForDoWith resets its return fields before each run.
    ''' </summary>
    Public main_payItem As New clsPayForItem '微信数据通讯处理对像(一台电脑只能有一个例子，为防止多线程冲突，加入互锁)
    Private main_strPayLibPath As String '文件交换目录
    Private mfrmPayForIFMsg As frmPayForIFMsg '数据采集通讯窗体

    Public Function RunPayForDoWith() As Boolean '运行微信服务

        On Error GoTo RunPayForDoWith_Error

        Dim lngWind As Int32
        Dim lngRunTime As Int32
        Dim lngRet As Int32
        Dim blnRun As Boolean

        Dim strPPath As String
        Dim strExec As String
        Dim strPara As String
        Dim strDpath As String
        Dim strFile As String

        RunPayForDoWith = False
        strPPath = My.Application.Info.DirectoryPath
        ' "D:\App" becomes "D:\App\PayForLib\", and a path already ending in "\" gets no second
        ' backslash.
        If Microsoft.VisualBasic.Right(strPPath, 1) = "\" Then
            strPPath = strPPath & "PayForLib\"
        Else
            strPPath = strPPath & "\PayForLib\"
        End If

        blnRun = False

        main_payItem.m_intReturnID = 0
        main_payItem.m_strReturnText = ""
        main_payItem.m_strTradeTypeName = ""

        ' Reading Handle forces the native window to exist so its handle can be passed to the
        ' helper.
        mfrmPayForIFMsg = New frmPayForIFMsg '初始化辅助窗体"PayForMe"
        main_lngPayForMeHwnd = mfrmPayForIFMsg.Handle.ToInt32
        lngWind = FindWindow(vbNullString, "扫码支付服务IF...") '查找微信数据采集通讯窗体是否运行

        If lngWind = 0 Then '未运行，需要启动
            blnRun = False
        Else '已运行
            main_lngPayForIFHwnd = lngWind
            blnRun = True
            ' When the helper is already running, this window's handle is posted in both wParam
            ' and lParam to announce it.
            lngRet = PostMessage(main_lngPayForIFHwnd, WMA_PayForInterPro, main_lngPayForMeHwnd, main_lngPayForMeHwnd)
        End If

        If Not blnRun Then
            strDpath = ""  '程序启动路径
            strPara = Trim(main_lngPayForMeHwnd.ToString)  '程序启动参数
            strExec = "open" '使用程序打开
            strFile = strPPath & "PayForIF.exe" '完整路径和程序名称
            lngRet = ShellExecute(main_lngPayForMeHwnd, strExec, strFile, strPara, strDpath, SW_SHOWNORMAL)
            ' ShellExecute returns a value greater than 32 on success; only then is the helper
            ' window polled for.
            If lngRet > 32 Then
                lngRunTime = 0
                ' Polls up to 200 times at 50 ms, about ten seconds, for the helper window to
                ' appear.
                Do Until lngWind <> 0 Or lngRunTime >= 200
                    lngWind = FindWindow(vbNullString, "扫码支付服务IF...")
                    Thread.Sleep(50)
                    lngRunTime = lngRunTime + 1
                Loop
            End If
            If lngWind <> 0 Then
                main_lngPayForIFHwnd = lngWind
                blnRun = True
                Thread.Sleep(500)
            Else
                blnRun = False
            End If

        End If

        If blnRun Then
            mfrmPayForIFMsg.ShowStartGXIF()
            ' ShowDialog blocks until the form closes, and only this path returns True.
            mfrmPayForIFMsg.ShowDialog()
            RunPayForDoWith = True
        Else
            ' Return ID 2 marks that the helper could not be found or started.
            main_payItem.m_intReturnID = 2
            mfrmPayForIFMsg.Close()
        End If
        mfrmPayForIFMsg.Dispose()
        mfrmPayForIFMsg = Nothing
        Exit Function
RunPayForDoWith_Error:
        Err.Clear()
    End Function

    Public Function PayForHook(ByVal hwnd As Int32) As Int32 '建立消息钩子

        On Error GoTo PayForHook_Error

        ' The previous procedure is returned and also stored in GWL_USERDATA; the caller keeps the
        ' return value to pass to PayForUnhook.
        KeyboardHookDelegate = New WindowProcA(AddressOf WindowProc)
        PayForHook = SetWindowLong(hwnd, GWL_WNDPROC, KeyboardHookDelegate)
        SetWindowLong(hwnd, GWL_USERDATA, PayForHook)
        Exit Function
PayForHook_Error:
        PayForHook = 0
        Err.Clear()
    End Function

    Public Sub PayForUnhook(ByVal hwnd As Int32, ByVal lpWndProc As Int32) '释放消息钩子

        On Error GoTo PayForUnhook_Error

        Dim lngRet As Int32

        ' Restores the procedure that PayForHook returned, after which WindowProc no longer sees
        ' this window's messages.
        lngRet = SetWindowLong(hwnd, GWL_WNDPROC, lpWndProc)
        Exit Sub
PayForUnhook_Error:
        Err.Clear()
    End Sub

    Private Function WindowProc(ByVal hw As Int32, ByVal uMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32 '异步接收消息
        On Error GoTo WindowProc_Error

        Dim lngRet As Int32

        If uMsg = WMA_PayForInterPro Then
            ' Uses mfrmPayForIFMsg, which exists only while RunPayForDoWith is running. The
            ' message values are shown in Text1 for tracing.
            mfrmPayForIFMsg.Text1.Text = "MeWnd=" & main_lngPayForMeHwnd & vbNewLine & "Msg=" & CStr(uMsg) & vbNewLine & "WParam=" & CStr(wParam) & vbNewLine & "LParam=" & CStr(lParam)
            mfrmPayForIFMsg.ReturnVal(wParam)
        End If

        ' The previous procedure stored by PayForHook is read back from user data so every message
        ' still reaches it.
        lngRet = GetWindowLong(hw, GWL_USERDATA)
        WindowProc = CallWindowProc(lngRet, hw, uMsg, wParam, lParam)

        Exit Function
WindowProc_Error:
        Err.Clear()
    End Function

    Public Function PayForSaveData(ByVal strData As String, ByVal strFileName As String) As Boolean '写入微信命令值

        On Error GoTo PayForSaveData_Error

        Dim strFile As String

        PayForSaveData = False

        ' Before PayForCreateIFPath runs, the path is empty and the bare file name is used
        ' relative to the current directory.
        strFile = main_strPayLibPath & strFileName
        ' Both file functions use fixed file number 1, so calls must not overlap. Output mode
        ' replaces any existing content.
        FileOpen(1, strFile, OpenMode.Output)
        PrintLine(1, strData)
        FileClose(1)
        PayForSaveData = True
        Exit Function
PayForSaveData_Error:
        FileClose(1)
        Err.Clear()
    End Function

    Public Function PayForReadData(ByVal strFileName As String) As String
        On Error GoTo PayForReadData_Error

        Dim strFile As String
        Dim strData As String
        Dim strStr As String

        PayForReadData = ""
        strData = ""

        strFile = main_strPayLibPath & strFileName
        FileOpen(1, strFile, OpenMode.Input)
        ' Each line is re-terminated with vbNewLine, so a file holding "abc" reads back as "abc"
        ' plus a line break. A missing file yields "".
        Do While Not EOF(1)
            strStr = LineInput(1)
            strData = strData & strStr & vbNewLine
        Loop
        PayForReadData = strData
        FileClose(1)
        Exit Function
PayForReadData_Error:
        FileClose(1)
        Err.Clear()
    End Function

    Public Sub PayForCreateIFPath()

        On Error GoTo PayForCreateIFPath_Error

        Dim strPId As String

        ' The exchange folder is fixed, and the helper must use the same one.
        strPId = "C:\PayLibTxt\"
        Call CreateNewFilePathIF(strPId)
        main_strPayLibPath = strPId
        Exit Sub
PayForCreateIFPath_Error:
        Err.Clear()
    End Sub

    Private Sub CreateNewFilePathIF(ByVal p_strFilePath As String)

        On Error GoTo CreateNewFilePathIF_Error

        ' MkDir raises an error when the folder already exists; the error is cleared, so repeated
        ' calls leave the folder as is.
        MkDir(p_strFilePath)
        Exit Sub
CreateNewFilePathIF_Error:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Carries one payment request and its reply; ClearAll resets all nine fields to empty or zero.
    ''' </summary>
    Friend Class clsPayForItem
        Public m_strItemName As String '描述，支付文本信息
        Public m_strRemarks As String '备注说明，收款用户数据描述
        Public m_lngPayForVal As Int64 '支付金额，单位分,入账为分
        Public m_strOrderNo As String '入账为订单号
        Public m_strMchBillNo As String '微信预支单号
        Public m_intReturnID As Int16 '标识;
        Public m_strReturnText As String '支付文本信息
        Public m_lngRetPayVal As Int64 '返回实收，单位分
        Public m_strTradeTypeName As String '返回交易方式
        Public Sub ClearAll()
            m_strItemName = ""
            m_strRemarks = ""
            m_lngPayForVal = 0
            m_strOrderNo = ""
            m_strMchBillNo = ""
            m_intReturnID = 0
            m_strReturnText = ""
            m_lngRetPayVal = 0
            m_strTradeTypeName = ""
        End Sub
    End Class

End Module
