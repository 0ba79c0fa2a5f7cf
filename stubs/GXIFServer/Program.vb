' Stand-in for the chain's GXIF web service (the ZennoLioSoap service, namespace
' http://ChainGXIF.org/) and the SQL Server behind it. It answers, on 127.0.0.1, the SOAP 1.1
' operations that the program's client ZennoLio.ZennoLioSoapClient sends, and runs their SQL on a
' SQLite file (see SqlRunner). Start: mono GXIFServer.exe [port] [dbfile] [schema]
' (port 8731, dbfile HotelGXIF.db3 beside the exe, schema src/Database/HotelGXIF.sql of the repo).
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace GXIFServer

    Module Program

        Private Const c_strNs As String = "http://ChainGXIF.org/"
        Private Const c_strSoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

        Private m_runner As SqlRunner

        Function Main(ByVal args() As String) As Integer
            Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
            Dim exeDir As String = AppDomain.CurrentDomain.BaseDirectory
            Dim dbFile As String = If(args.Length > 1, args(1), Path.Combine(exeDir, "HotelGXIF.db3"))
            Dim schema As String = If(args.Length > 2, args(2), FindSchema(exeDir))
            Try
                m_runner = New SqlRunner(Path.GetFullPath(dbFile), schema)
            Catch ex As Exception
                Console.Error.WriteLine("GXIFServer: " & ex.Message)
                Return 1
            End Try

            Dim listener As New HttpListener
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            Console.WriteLine("GXIFServer listening on http://127.0.0.1:" & port & "/ (" & Path.GetFullPath(dbFile) & ")")
            While True
                Dim ctx As HttpListenerContext = listener.GetContext()
                Try
                    Handle(ctx)
                Catch ex As Exception
                    Console.Error.WriteLine("GXIFServer: " & ex.Message)
                    Try
                        ctx.Response.Abort()
                    Catch
                    End Try
                End Try
            End While
            Return 0
        End Function

        ' src/Database/HotelGXIF.sql of the repository that holds the exe
        Private Function FindSchema(ByVal p_dir As String) As String
            Dim d As DirectoryInfo = New DirectoryInfo(p_dir)
            While d IsNot Nothing
                Dim f As String = Path.Combine(d.FullName, "src", "Database", "HotelGXIF.sql")
                If File.Exists(f) Then Return f
                d = d.Parent
            End While
            Return Path.Combine("src", "Database", "HotelGXIF.sql")
        End Function

        Private Function Param(ByVal p_op As XmlElement, ByVal p_name As String) As XmlElement
            For Each n As XmlNode In p_op.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.LocalName = p_name Then Return CType(n, XmlElement)
            Next
            Return Nothing
        End Function

        Private Function ParamText(ByVal p_op As XmlElement, ByVal p_name As String) As String
            Dim e As XmlElement = Param(p_op, p_name)
            If e Is Nothing Then Return Nothing
            Return e.InnerText
        End Function

        Private Sub Handle(ByVal p_ctx As HttpListenerContext)
            Dim doc As New XmlDocument
            doc.PreserveWhitespace = True
            doc.Load(p_ctx.Request.InputStream)
            Dim op As XmlElement = Nothing
            For Each body As XmlNode In doc.DocumentElement.ChildNodes
                If body.NodeType = XmlNodeType.Element AndAlso body.LocalName = "Body" Then
                    For Each n As XmlNode In body.ChildNodes
                        If n.NodeType = XmlNodeType.Element Then
                            op = CType(n, XmlElement)
                            Exit For
                        End If
                    Next
                End If
            Next
            If op Is Nothing Then
                WriteFault(p_ctx, "no operation in the message")
                Return
            End If

            Dim name As String = op.LocalName
            Try
                Select Case name
                    Case "GXIFConnect"
                        ' the time token that the client builds its auth ID from
                        WriteResult(p_ctx, name, Now.ToString("yyyyMMddHHmmss"))
                    Case "GXIFGetDateFromWeb"
                        Dim sql As String = ParamText(op, "p_strSql")
                        Dim ds As New DataSet("NewDataSet")
                        Try
                            m_runner.Execute(sql, ds, Nothing)
                        Catch ex As Exception
                            Console.Error.WriteLine("SQL error: " & ex.Message & vbCrLf & "  " & sql)
                            WriteFault(p_ctx, ex.Message)
                            Return
                        End Try
                        WriteDataSet(p_ctx, name, ds)
                    Case "GXIFUpdateSqlToWeb"
                        WriteResult(p_ctx, name, If(RunUpdate(ParamText(op, "p_strSql"), Nothing), "true", "false"))
                    Case "GXIFUpdateSqlToWebPhoto"
                        Dim bufText As String = ParamText(op, "p_bytBuf")
                        Dim buf() As Byte = If(String.IsNullOrEmpty(bufText), New Byte() {}, Convert.FromBase64String(bufText))
                        WriteResult(p_ctx, name, If(RunUpdate(ParamText(op, "p_strSql"), buf), "true", "false"))
                    Case Else
                        WriteFault(p_ctx, "unknown operation " & name)
                End Select
            Catch ex As Exception
                WriteFault(p_ctx, ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' The client sends &lt;*sql*&gt;, or &lt;*#sql*&gt; when the statement must have a WHERE.
        ''' False when the SQL fails (the client then says it could not save).
        ''' </summary>
        Private Function RunUpdate(ByVal p_sql As String, ByVal p_bytes() As Byte) As Boolean
            Dim sql As String = If(p_sql, "")
            If sql.StartsWith("<*") AndAlso sql.EndsWith("*>") Then sql = sql.Substring(2, sql.Length - 4)
            If sql.StartsWith("#") Then
                sql = sql.Substring(1)
                If sql.IndexOf("WHERE", StringComparison.OrdinalIgnoreCase) < 0 Then Return False
            End If
            Try
                m_runner.Execute(sql, Nothing, p_bytes)
                Return True
            Catch ex As Exception
                Console.Error.WriteLine("SQL error: " & ex.Message & vbCrLf & "  " & sql)
                Return False
            End Try
        End Function

        Private Function StartEnvelope(ByVal p_sb As StringBuilder) As XmlWriter
            Dim w As XmlWriter = XmlWriter.Create(p_sb, New XmlWriterSettings With {.OmitXmlDeclaration = False, .Encoding = Encoding.UTF8})
            w.WriteStartDocument()
            w.WriteStartElement("soap", "Envelope", c_strSoapNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            w.WriteStartElement("soap", "Body", c_strSoapNs)
            Return w
        End Function

        Private Sub Send(ByVal p_ctx As HttpListenerContext, ByVal p_xml As String, ByVal p_status As Integer)
            ' StringBuilder output says utf-16 in its declaration; the bytes are UTF-8
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(p_xml.Replace("encoding=""utf-16""", "encoding=""utf-8"""))
            p_ctx.Response.StatusCode = p_status
            ' one request a connection: a client that reuses a connection the listener has let go fails
            p_ctx.Response.KeepAlive = False
            p_ctx.Response.ContentType = "text/xml; charset=utf-8"
            p_ctx.Response.ContentLength64 = bytes.Length
            p_ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            p_ctx.Response.OutputStream.Close()
        End Sub

        Private Sub WriteResult(ByVal p_ctx As HttpListenerContext, ByVal p_op As String, ByVal p_value As String)
            Dim sb As New StringBuilder
            Using w As XmlWriter = StartEnvelope(sb)
                w.WriteStartElement(p_op & "Response", c_strNs)
                w.WriteElementString(p_op & "Result", c_strNs, p_value)
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
            Send(p_ctx, sb.ToString(), 200)
        End Sub

        ' A DataSet travels as its XML schema followed by its diffgram, as XmlSerializer reads it.
        Private Sub WriteDataSet(ByVal p_ctx As HttpListenerContext, ByVal p_op As String, ByVal p_ds As DataSet)
            Dim sb As New StringBuilder
            Using w As XmlWriter = StartEnvelope(sb)
                w.WriteStartElement(p_op & "Response", c_strNs)
                w.WriteStartElement(p_op & "Result", c_strNs)
                CType(p_ds, IXmlSerializable).WriteXml(w)
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
            Send(p_ctx, sb.ToString(), 200)
        End Sub

        Private Sub WriteFault(ByVal p_ctx As HttpListenerContext, ByVal p_message As String)
            Dim sb As New StringBuilder
            Using w As XmlWriter = StartEnvelope(sb)
                w.WriteStartElement("soap", "Fault", c_strSoapNs)
                w.WriteElementString("faultcode", "soap:Server")
                w.WriteElementString("faultstring", p_message)
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
            Send(p_ctx, sb.ToString(), 500)
        End Sub

    End Module

End Namespace
