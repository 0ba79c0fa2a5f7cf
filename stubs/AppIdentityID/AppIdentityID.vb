Option Strict Off
Option Explicit On
' Stand-in for the outside ID-card reader library AppIdentityID, whose device and DLL can't be had
' here. Only what frmManIDReader calls: New(), ManID_OpenDeivce(5), ManID_ReadInform(10) and
' ManID_CloseDeivce().
' The "card on the reader" is the text file IDCard.txt in the folder given to ManID_OpenDeivce (the
' program's folder), UTF-8, one Key=Value a line:
'   Name=张三
'   Sex=男
'   Nation=汉
'   Address=某省某市某路1号
'   IDNo=110101199001011234
'   Issuer=某市公安局
'   Birth=1990-01-01
'   ValidFrom=2015-01-01
'   ValidTo=2035-01-01
'   Photo=photo.jpg            (optional; an image file, relative to the same folder)
' With no file, or no Name and IDNo in it, there is no card: ManID_ReadInform returns False.

Imports System.IO

Namespace AppIdentityID

    Public Class AppIdentityID
        Private m_blnOpen As Boolean = False
        Private m_strFolder As String = ""

        '打开设备, 成功返回 "1"
        Public Function ManID_OpenDeivce(ByVal p_intCardIndex As Integer, ByVal p_lngPortNo As Long, ByVal p_blnUsb As Boolean, _
                                         ByVal p_strAppPath As String, ByVal p_strOther As String) As String
            m_strFolder = p_strAppPath
            If m_strFolder Is Nothing OrElse m_strFolder.Trim().Length = 0 Then m_strFolder = AppDomain.CurrentDomain.BaseDirectory
            m_blnOpen = True
            Return "1"
        End Function

        '关闭设备
        Public Sub ManID_CloseDeivce()
            m_blnOpen = False
        End Sub

        '读身份证: 姓名, 性别, 民族, 住址, 证件号码, 发证机关, 生日, 有效期起, 有效期止, 照片
        Public Function ManID_ReadInform(ByRef p_strName As String, ByRef p_strSex As String, ByRef p_strNation As String, ByRef p_strAddress As String, _
                                         ByRef p_strIDNo As String, ByRef p_strIssuer As String, ByRef p_datBirth As Date, _
                                         ByRef p_strValidFrom As String, ByRef p_strValidTo As String, ByRef p_imgPhoto As System.Drawing.Image) As Boolean
            If Not m_blnOpen Then Return False
            Dim l_strFile As String = Path.Combine(m_strFolder, "IDCard.txt")
            If Not File.Exists(l_strFile) Then Return False

            Dim l_dicValue As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim l_strLine As String
            Dim l_intPos As Integer
            For Each l_strLine In File.ReadAllLines(l_strFile, System.Text.Encoding.UTF8)
                l_intPos = l_strLine.IndexOf("="c)
                If l_intPos > 0 Then l_dicValue(l_strLine.Substring(0, l_intPos).Trim()) = l_strLine.Substring(l_intPos + 1).Trim()
            Next
            If Not l_dicValue.ContainsKey("Name") Or Not l_dicValue.ContainsKey("IDNo") Then Return False

            p_strName = l_dicValue("Name")
            p_strIDNo = l_dicValue("IDNo")
            If l_dicValue.ContainsKey("Sex") Then p_strSex = l_dicValue("Sex")
            If l_dicValue.ContainsKey("Nation") Then p_strNation = l_dicValue("Nation")
            If l_dicValue.ContainsKey("Address") Then p_strAddress = l_dicValue("Address")
            If l_dicValue.ContainsKey("Issuer") Then p_strIssuer = l_dicValue("Issuer")
            If l_dicValue.ContainsKey("Birth") Then p_datBirth = Date.ParseExact(l_dicValue("Birth"), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            If l_dicValue.ContainsKey("ValidFrom") Then p_strValidFrom = l_dicValue("ValidFrom")
            If l_dicValue.ContainsKey("ValidTo") Then p_strValidTo = l_dicValue("ValidTo")
            If l_dicValue.ContainsKey("Photo") AndAlso l_dicValue("Photo").Length > 0 Then
                Dim l_strPhoto As String = Path.Combine(m_strFolder, l_dicValue("Photo"))
                If File.Exists(l_strPhoto) Then
                    Using l_objStream As New MemoryStream(File.ReadAllBytes(l_strPhoto))
                        p_imgPhoto = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(l_objStream))
                    End Using
                End If
            End If
            Return True
        End Function
    End Class

End Namespace
