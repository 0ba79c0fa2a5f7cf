Imports System.Windows.Forms
''' <summary>
''' Keeps at most one frmSelfRoomPhoto reference: SelfRoomViewSetMe registers it, SelfRoomViewIsOpen
''' reports it, SelfRoomViewSendCommd forwards room numbers to it, and SelfRoomViewUnload releases
''' it.
''' </summary>
Module mdlSelfRoomView

    Private m_frmSelfRoomView As frmSelfRoomPhoto
    ''' <summary>
    ''' The flag, not the form reference, decides whether each method acts.
    ''' </summary>
    Private m_blnSelfRoomViewOpen As Boolean = False '左右开窗是否已打开


    Public Sub SelfRoomViewUnload()
        ' Any error is cleared and ignored, so the caller never sees a failure.
        On Error GoTo pErr
        If m_blnSelfRoomViewOpen Then
            If m_frmSelfRoomView IsNot Nothing Then
                m_frmSelfRoomView.Dispose()
            End If
            m_frmSelfRoomView = Nothing
            ' Clearing the flag is what lets SelfRoomViewSetMe accept a new form.
            m_blnSelfRoomViewOpen = False
        End If
        Exit Sub
pErr:
        Err.Clear()
    End Sub

    Public Sub SelfRoomViewSetMe(ByVal p_frmForm As Form)
        On Error GoTo pErr
        ' A second registration while one is open is ignored; the first form stays.
        If Not m_blnSelfRoomViewOpen Then
            ' A form of another type makes CType raise an error, which the handler clears before
            ' the flag is set, so nothing is registered.
            m_frmSelfRoomView = CType(p_frmForm, frmSelfRoomPhoto)
            m_blnSelfRoomViewOpen = True
        End If
        Exit Sub
pErr:
        Err.Clear()
    End Sub

    Public Function SelfRoomViewIsOpen() As Boolean
        On Error GoTo pErr
        ' Defaults to False; only a set flag returns True, and an error also yields False.
        SelfRoomViewIsOpen = False
        If m_blnSelfRoomViewOpen Then
            Return True
        End If
        Exit Function
pErr:
        Err.Clear()
        Return False
    End Function

    Public Sub SelfRoomViewSendCommd(ByVal p_strRoomNo As String)
        '----------------------------------------------------------------------
        '|向RoomNoDoWithView中写入房间号，用于联动刷新自助开房信息
        '----------------------------------------------------------------------
        On Error GoTo pErr
        ' The room number goes through only when this parameter is on and a form is registered.
        If Not main_ParamList.m_blnSelfRoomViewRoomNoDoWith Then
            Exit Sub
        End If

        If Not m_blnSelfRoomViewOpen Then
            Exit Sub
        End If
        Dim pi_iBedTypeCount As Integer
        Dim pi_iBedNum As Integer
        Dim pstr_RoomID As String = ""
        Dim pstr_RoomNo As String
        Dim pstr_bedType As String = ""
        pstr_RoomNo = ""
        pi_iBedTypeCount = 0
        pi_iBedNum = 0
        ' Trimmed so the form receives the number without surrounding spaces.
        p_strRoomNo = Trim(p_strRoomNo)

        m_frmSelfRoomView.RefreshText(p_strRoomNo)
        Exit Sub
pErr:
        Err.Clear()
    End Sub


End Module
