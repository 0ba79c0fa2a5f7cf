Option Strict Off
Option Explicit On
' Stand-in for the outside card reader library VipCardLib (member and staff cards read through the
' door-lock interface), whose device and DLL can't be had here. The program loads it from its
' folder by file name (mdlCardLib, by reflection); only what it calls: New(), OpenLockIF(path),
' ReadCardNoOnly(), CloseLockIF() and SetLockConfig(path).
' The "card on the reader" is the text file VipCard.txt in the folder given to OpenLockIF (the
' program's folder), UTF-8, whose first line is the card's number (the number the program keeps as
' the member card's VIP_Item.Card_Rom, or the staff card's number):
'   04A1B2C3
' With no file, or an empty first line, there is no card: ReadCardNoOnly returns "".

Imports System.IO

Namespace VipCardLib

    Public Class VipCardLib
        Private m_blnOpen As Boolean = False
        Private m_strFolder As String = ""

        '打开读卡接口, 成功返回 True
        Public Function OpenLockIF(ByVal p_strAppPath As String) As Boolean
            m_strFolder = p_strAppPath
            If m_strFolder Is Nothing OrElse m_strFolder.Trim().Length = 0 Then m_strFolder = AppDomain.CurrentDomain.BaseDirectory
            m_blnOpen = True
            Return True
        End Function

        '读卡号: 无卡返回 ""
        Public Function ReadCardNoOnly() As String
            If Not m_blnOpen Then Return ""
            Dim l_strFile As String = Path.Combine(m_strFolder, "VipCard.txt")
            If Not File.Exists(l_strFile) Then Return ""
            Dim l_strLines() As String = File.ReadAllLines(l_strFile, System.Text.Encoding.UTF8)
            If l_strLines.Length = 0 Then Return ""
            Return l_strLines(0).Trim()
        End Function

        '关闭读卡接口
        Public Sub CloseLockIF()
            m_blnOpen = False
        End Sub

        '读卡参数设置: the stand-in reader has no settings; True as a set-up that went through
        Public Function SetLockConfig(ByVal p_strAppPath As String) As Boolean
            Return True
        End Function
    End Class

End Namespace
