Imports System.Net
Imports System.Threading

''' <summary>
''' Keeps the client current through a separate AutoUpdate.exe. ScanAutoUpdateFile starts that
''' program when a newer version list number is known, and AutoUpdateToolExeFile replaces
''' AutoUpdate.exe itself when a newer tool ID is published. That replacement runs in a fixed order:
''' download to .exey, back up the current .exe as .exeb, copy the new file in, and restore the
''' backup if the copy fails. Paths and version numbers come from main_ParamList, and errors are
''' cleared and reported only through Boolean results and log entries.
''' </summary>
Module mdlUpdateAuto
    '***************************************************************************
    '功能:自动升级

    Function ScanAutoUpdateFile() As Boolean '检查需不需要更新版本
        Dim blnReturn As Boolean = False

        ' The updater starts only for a strictly greater number. Equal or older numbers return
        ' False.
        If main_ParamList.m_lngVIPAppNewVerListNo > main_ParamList.m_lngVIPAppVerListNo Then
            If RunAutoEXE() = True Then
                blnReturn = True
            Else
                blnReturn = False
            End If
        Else
            blnReturn = False
        End If
        Return blnReturn
    End Function

    Private Function RunAutoEXE() As Boolean '运行AutoUpdate.exe文件
        '参数1:酒店监听网站;参数2:本服务名称;

        On Error GoTo L0

        Dim intReturn As Integer = 0
        Dim blnReturn As Boolean = False
        Dim strTempSQL As String = ""

        ' The arguments, in order, are "tyvipaud", the update URL and two names. The exe path is
        ' quoted so that spaces in m_strAppPath survive.
        strTempSQL = Chr(34) & main_ParamList.m_strAppPath & "AutoUpdate.exe" & Chr(34) & " tyvipaud " & Trim(main_ParamList.m_strAutoUpdateWebUrl) & " HotelRoomT6 酒店管理系统"
        ' Shell does not wait here and returns a process ID, so a value above zero means the
        ' updater started, not that the update succeeded.
        intReturn = Shell(strTempSQL, AppWinStyle.NormalFocus, False, -1)
        If intReturn > 0 Then
            blnReturn = True
        Else
            blnReturn = False
        End If
        Return blnReturn
L0:
        Err.Clear()
        Return blnReturn
    End Function

    Function AutoUpdateToolExeFile() As Boolean
        '功能:自动升级AutoUpdate.exe文件

        On Error GoTo L0
        Dim lngAppOldVerListNo As Long = 0
        Dim lngAppNewVerListNo As Long = 0
        Dim blnReturn As Boolean

        ' Data source type 0 skips the tool update.
        If main_ParamList.m_intDataSourceType = 0 Then Exit Function
        lngAppNewVerListNo = main_ParamList.m_lngAutoUpdateAppIDWeb
        lngAppOldVerListNo = main_ParamList.m_lngAutoUpdateAppID
        If lngAppNewVerListNo > main_ParamList.m_lngAutoUpdateAppID Then
            ' The new ID is saved only after a successful swap, so a failed download is retried on
            ' the next call.
            If ThreadProcDownFileSub() Then
                main_ParamList.m_lngAutoUpdateAppID = lngAppNewVerListNo
                main_ParamList.SaveOneConfigItemToFile("lngAutoUpdateAppID", Trim(main_ParamList.m_lngAutoUpdateAppID.ToString))
                WriteUsedInform("升级AutoUpdate服务成功," & Trim(lngAppOldVerListNo.ToString) & "->" & Trim(lngAppNewVerListNo.ToString))
            Else
                WriteUsedInform("升级AutoUpdate服务失败," & Trim(lngAppOldVerListNo.ToString) & "->" & Trim(lngAppNewVerListNo.ToString))
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    Private Function ThreadProcDownFileSub() As Boolean
        '功能:新开线程,保证更新Setup.exe文件时候,不会出错,也不影响主程序运行
        On Error GoTo L0
        Dim strSetupName As String
        Dim strSetupNameYet As String
        Dim strSetupNameYet1 As String
        Dim strSetupNameYet2 As String
        Dim blnReturn As Boolean = False

        strSetupName = "AutoUpdate"
        strSetupNameYet = main_ParamList.m_strAppPath & strSetupName & ".exey"
        strSetupNameYet1 = main_ParamList.m_strAppPath & strSetupName & ".exe"
        strSetupNameYet2 = main_ParamList.m_strAppPath & strSetupName & ".exeb"
        ' The old exe is backed up and deleted before the copy. If copying the .exey fails, the
        ' backup is restored so that an AutoUpdate.exe remains. The .exeb is always removed, but
        ' the .exey is kept after a failed copy.
        If DownLoadFileFromFTP(Trim(main_ParamList.m_strAutoUpdateWebUrl), strSetupName) = True Then
            CopyFileToFile(strSetupNameYet1, strSetupNameYet2)
            Thread.Sleep(100)
            DeleteTempFile(strSetupNameYet1)
            Thread.Sleep(100)
            If CopyFileToFile(strSetupNameYet, strSetupNameYet1) = True Then
                DeleteTempFile(strSetupNameYet)
                blnReturn = True
            Else
                CopyFileToFile(strSetupNameYet2, strSetupNameYet1)
            End If
            DeleteTempFile(strSetupNameYet2)
            Return blnReturn
        Else
            Return blnReturn
        End If
        Exit Function
L0:
        Err.Clear()
        Return blnReturn
    End Function

    Private Function DownLoadFileFromFTP(ByVal p_strWebUrl As String, ByVal p_strAppExeName As String) As Boolean
        '功能:从网站上下载文件

        On Error GoTo L0

        Dim myWebClient As WebClient
        Dim p_strAppWebRemoteFileNameYet As String
        Dim p_strAppWebRemoteFileNameYet1 As String
        Dim blnReturn As Boolean = False

        ' This fetches <url>/<name>.exe into <app path><name>.exey. DownloadFile blocks until the
        ' file is written, so True means the whole file arrived.
        p_strAppWebRemoteFileNameYet = p_strWebUrl & "/" & p_strAppExeName & ".exe"
        p_strAppWebRemoteFileNameYet1 = main_ParamList.m_strAppPath & p_strAppExeName & ".exey"

        myWebClient = New WebClient

        myWebClient.DownloadFile(p_strAppWebRemoteFileNameYet, p_strAppWebRemoteFileNameYet1)

        blnReturn = True

        myWebClient.Dispose()
        myWebClient = Nothing

        Return blnReturn

        Exit Function
L0:
        myWebClient.Dispose()
        myWebClient = Nothing

        Err.Clear()
        Return blnReturn
    End Function

    Private Sub DeleteTempFile(ByVal p_strFileName As String)
        '删除临时文件
        On Error GoTo L0

        ' Errors such as a missing file are cleared and ignored.
        Kill(p_strFileName)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function CopyFileToFile(ByVal p_strFileName1 As String, ByVal p_strFileName2 As String) As Boolean
        On Error GoTo L0
        Dim blnReturn As Boolean = False

        ' A copy failure, such as a missing source or a locked target, returns False instead of
        ' raising.
        FileCopy(p_strFileName1, p_strFileName2)
        Return True
        Exit Function
L0:
        Err.Clear()
        Return blnReturn
    End Function

End Module
