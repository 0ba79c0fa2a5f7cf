' Fetches city weather data by POSTing a form-encoded cityId to a configured URL, decoding the
' reply by its charset and gzip encoding, and parsing a JSON envelope into a CityCloudItem.
' GetCityCloudMy drives the request, then passes the body to DoWithCityClund. That parser stores
' the result in public fields that callers read afterwards. Errors are absorbed by On Error
' handlers, so failure shows up only as a False return or an unset m_blnHaveData flag.
Imports System.Net
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Public Class clsCityCloud

    Private Const m_charActer_UTF8 As String = "utf-8"

    Private Const m_CONTENT_ENCODING_GZIP As String = "gzip"

    ''' <summary>
    ''' Set only on a successful parse; it is never cleared, so after a failed fetch it still holds
    ''' the previous city data and m_blnHaveData is what tells callers whether it is current.
    ''' </summary>
    Public m_CityCloud As CityCloudItem

    Public m_blnHaveData As Boolean = False

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Returns True whenever the body is non-empty, even if parsing finds no forecast; a JSON error
    ''' inside DoWithCityClund jumps to the Err label here and returns False.
    ''' </summary>
    Public Function GetCityCloudMy() As Boolean
        On Error GoTo Err

        ' For a configured city ID of 101, the form body is "cityId=101".
        Dim strTmp As String = "cityId=" + Trim(main_ParamList.m_intSelfRoomViewCityID.ToString)
        Dim blnFlag As Boolean

        blnFlag = False
        m_blnHaveData = False

        Dim req As HttpWebRequest = WebRequest.Create(main_ParamList.m_strCityCloudUrl)

        ' Disabling Expect100Continue sends the body at once instead of waiting for an interim 100
        ' reply.
        req.ServicePoint.Expect100Continue = False
        req.Method = "POST"
        '最好是设置为True，目的是让底层TCP保持连接不关闭
        req.KeepAlive = True
        '请求类型非常重要，因为服务器就是根据类型来判断是什么请求的
        req.ContentType = "application/x-www-form-urlencoded; charset=UTF-8"

        Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(strTmp)
        Dim os As Stream = req.GetRequestStream
        os.Write(bytes, 0, bytes.Length)
        os.Close()
        ' A non-success HTTP status throws here and goes to Err; on success, GetResponseAsString
        ' closes rsp itself.
        Dim rsp As HttpWebResponse = req.GetResponse()
        Dim rspEncoding As Encoding = GetResponseEncoding(rsp)
        Dim strJson As String = GetResponseAsString(rsp, rspEncoding)
        Dim strUrl As String = ""
        If (strJson).Length > 0 Then
            DoWithCityClund(strJson)
            Return True
        End If
        Return blnFlag

Err:
        Err.Clear()
        If rsp IsNot Nothing Then
            rsp.Close()
        End If
        Return blnFlag
    End Function
    Public Function GetCityCloud() As Boolean
        On Error GoTo Err

        Exit Function
Err:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Only a "code" value that converts numerically to 0 leads to parsing "data"; any other code
    ''' leaves both public fields untouched.
    ''' </summary>
    Private Function DoWithCityClund(ByVal p_strJson As String) As Boolean
        Dim strCode As String

        Dim strTmp As String = p_strJson
        Dim jsonObj As JObject = JsonConvert.DeserializeObject(strTmp)

        strCode = jsonObj.Item("code").ToString()

        If strCode = 0 Then
            Dim strData As String = jsonObj.Item("data").ToString()
            Dim CityCloud As CityCloudItem = JsonConvert.DeserializeObject(Of CityCloudItem)(jsonObj.Item("data").ToString())

            ' A payload without forecast is discarded, keeping m_blnHaveData False as reset by the
            ' caller.
            If CityCloud.forecast Is Nothing Then
                Exit Function
            End If
            m_CityCloud = CityCloud

            m_blnHaveData = True
        End If
    End Function

    Private Function GetResponseEncoding(ByVal rsp As HttpWebResponse) As Encoding
        Dim charset As String = rsp.CharacterSet
        ' An empty or missing charset falls back to UTF-8; an unrecognized name makes GetEncoding
        ' throw.
        If String.IsNullOrEmpty(charset) Then
            charset = m_charActer_UTF8
        End If
        Return Encoding.GetEncoding(charset)
    End Function

    ''' <summary>
    ''' Owns cleanup of the response: reader, stream and rsp are closed on both the success and
    ''' error paths, and an error before reading completes returns "".
    ''' </summary>
    Private Function GetResponseAsString(ByVal rsp As HttpWebResponse, _
            ByVal rspEncoding As Encoding) As String
        On Error GoTo Err

        Dim result As String = ""
        Dim rspStream As Stream
        Dim reader As StreamReader

        rspStream = rsp.GetResponseStream()

        ' A gzip Content-Encoding header (any case) wraps the stream in a decompressor before text
        ' decoding.
        If m_CONTENT_ENCODING_GZIP.Equals(rsp.ContentEncoding, _
                StringComparison.OrdinalIgnoreCase) Then
            rspStream = New GZipStream(rspStream, CompressionMode.Decompress)
        End If

        reader = New StreamReader(rspStream, rspEncoding)
        result = reader.ReadToEnd()
        If reader IsNot Nothing Then
            reader.Close()
        End If
        If rspStream IsNot Nothing Then
            rspStream.Close()
        End If
        If rsp IsNot Nothing Then
            rsp.Close()
        End If
        Return result

Err:
        Err.Clear()
        If reader IsNot Nothing Then
            reader.Close()
        End If
        If rspStream IsNot Nothing Then
            rspStream.Close()
        End If
        If rsp IsNot Nothing Then
            rsp.Close()
        End If
        Return result
    End Function

End Class
