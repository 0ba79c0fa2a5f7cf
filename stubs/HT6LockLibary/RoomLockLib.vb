Option Strict Off
Option Explicit On
' Stand-in for the outside door-lock card encoder library HT6LockLibary (RoomLockLib), whose device
' and DLL can't be had here. Only what frmLockReader and frmLockClearOut call: New(),
' SetLockConfig(8), OpenLockIF(), CloseLockIF(), WriteCardToLock(6), ReadCardFromLock(6) and
' ClearRoomLock().
' The "card on the encoder" is the file LockCard.txt beside the program: WriteCardToLock writes it,
' ReadCardFromLock reads back what was written (no file = no card, False), ClearRoomLock erases it.
' Its lines are Key=Value: LockNo, CardNo, Holder, Start, End (yyyy-MM-dd HH:mm:ss) and Lost (0/1),
' in the order of the six arguments of the write and read calls.

Imports System.IO

Namespace HT6LockLibary

    Public Class RoomLockLib
        Private m_blnOpen As Boolean = False
        Private m_strServerName As String = ""
        Private m_strUserName As String = ""
        Private m_strUserPswd As String = ""
        Private m_strRoomBuild As String = ""
        Private m_strLockType As String = ""
        Private m_strComPortNo As String = ""
        Private m_strBaudRate As String = ""
        Private m_blnHaveUsed As Boolean = False

        Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"

        Private ReadOnly Property CardFile() As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LockCard.txt")
            End Get
        End Property

        '设置门锁通讯参数 (only kept)
        Public Sub SetLockConfig(ByVal p_strServerName As String, ByVal p_strUserName As String, ByVal p_strUserPswd As String, ByVal p_strRoomBuild As String, _
                                 ByVal p_strLockType As String, ByVal p_strComPortNo As String, ByVal p_strBaudRate As String, ByVal p_blnHaveUsed As Boolean)
            m_strServerName = p_strServerName
            m_strUserName = p_strUserName
            m_strUserPswd = p_strUserPswd
            m_strRoomBuild = p_strRoomBuild
            m_strLockType = p_strLockType
            m_strComPortNo = p_strComPortNo
            m_strBaudRate = p_strBaudRate
            m_blnHaveUsed = p_blnHaveUsed
        End Sub

        '打开门锁通讯
        Public Function OpenLockIF() As Boolean
            m_blnOpen = True
            Return True
        End Function

        '关闭门锁通讯
        Public Function CloseLockIF() As Boolean
            m_blnOpen = False
            Return True
        End Function

        '制卡: 卡号(门锁号), 房号, 持卡人/证件号, 开始时间, 结束时间, 是否挂失
        Public Function WriteCardToLock(ByVal p_strLockNo As String, ByVal p_strCardNo As String, ByVal p_strHolder As String, _
                                        ByVal p_datStart As Date, ByVal p_datEnd As Date, ByVal p_blnLost As Boolean) As Boolean
            If Not m_blnOpen Then Return False
            Dim l_strLines() As String = { _
                "LockNo=" & p_strLockNo, _
                "CardNo=" & p_strCardNo, _
                "Holder=" & p_strHolder, _
                "Start=" & p_datStart.ToString(DATE_FORMAT), _
                "End=" & p_datEnd.ToString(DATE_FORMAT), _
                "Lost=" & IIf(p_blnLost, "1", "0")}
            File.WriteAllLines(CardFile, l_strLines, System.Text.Encoding.UTF8)
            Return True
        End Function

        '读卡: 返回写入时的六项
        Public Function ReadCardFromLock(ByRef p_strLockNo As String, ByRef p_strCardNo As String, ByRef p_strHolder As String, _
                                         ByRef p_datStart As Date, ByRef p_datEnd As Date, ByRef p_blnLost As Boolean) As Boolean
            If Not m_blnOpen Then Return False
            If Not File.Exists(CardFile) Then Return False
            Dim l_dicValue As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim l_strLine As String
            Dim l_intPos As Integer
            For Each l_strLine In File.ReadAllLines(CardFile, System.Text.Encoding.UTF8)
                l_intPos = l_strLine.IndexOf("="c)
                If l_intPos > 0 Then l_dicValue(l_strLine.Substring(0, l_intPos).Trim()) = l_strLine.Substring(l_intPos + 1).Trim()
            Next
            If Not l_dicValue.ContainsKey("LockNo") Then Return False
            p_strLockNo = l_dicValue("LockNo")
            If l_dicValue.ContainsKey("CardNo") Then p_strCardNo = l_dicValue("CardNo")
            If l_dicValue.ContainsKey("Holder") Then p_strHolder = l_dicValue("Holder")
            If l_dicValue.ContainsKey("Start") Then p_datStart = Date.ParseExact(l_dicValue("Start"), DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
            If l_dicValue.ContainsKey("End") Then p_datEnd = Date.ParseExact(l_dicValue("End"), DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
            If l_dicValue.ContainsKey("Lost") Then p_blnLost = (l_dicValue("Lost") = "1")
            Return True
        End Function

        '注销卡: 清空卡内数据
        Public Function ClearRoomLock() As Boolean
            If Not m_blnOpen Then Return False
            If Not File.Exists(CardFile) Then Return False
            File.Delete(CardFile)
            Return True
        End Function
    End Class

End Namespace
