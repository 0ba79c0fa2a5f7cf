Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports System.Configuration
Imports System.Xml
''' <summary>
''' Each public method reloads the XML file named by docName from disk, works on that fresh
''' XmlDocument, and the setters rewrite the whole file. Nothing is cached between calls except the
''' fields below.
''' </summary>
Public Class Config
    Inherits AppSettingsReader

    ''' <summary>
    ''' Path used by every load and save; it must be set before any call. ConfigModule re-sets it,
    ''' trimmed, on every call.
    ''' </summary>
    Public docName As String = String.Empty
    ''' <summary>
    ''' Holds the section node found by whichever method ran last; each method reassigns it before
    ''' using it.
    ''' </summary>
    Dim node As XmlNode = Nothing
    Dim _configType As ConfigFileType = ConfigFileType.AppConfig
    Public Property ConfigType() As ConfigFileType
        Get
            Return _configType
        End Get
        Set(ByVal Value As ConfigFileType)
            _configType = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the attribute named Key from the first endpoint element, or Nothing when no endpoint
    ''' exists. GetAttribute gives an empty string, not Nothing, when the endpoint lacks that
    ''' attribute.
    ''' </summary>
    Function GetConfigValueWeb(ByVal Key As String) As Object

        Dim doc As New XmlDocument()

        ' Load failures (missing file, malformed XML) and the missing-client throw below sit
        ' outside the Try, so they reach the caller instead of becoming Nothing.
        loadConfigDoc(doc)

        ' retrieve client node
        node = doc.SelectSingleNode("//client")

        If node Is Nothing Then _
           Throw New InvalidOperationException("client section not found")
        Try

            ' select the 'endpoint' element
            Dim elem As XmlElement = CType(node.SelectSingleNode("//endpoint"), XmlElement)

            If Not (elem Is Nothing) Then

                ' return value for key
                Return elem.GetAttribute(Key)

            End If
            Return Nothing

        Catch
            Return Nothing
        End Try

    End Function 'GetConfigValueWeb
    ''' <summary>
    ''' Sets attribute Key on the first endpoint element. With no endpoint, it appends &lt;add
    ''' Key="value"/&gt; under client, e.g. Key "address", value "x" gives &lt;add address="x"/&gt;.
    ''' </summary>
    Function SetConfigValueWeb(ByVal Key As String, ByVal value As String) As Boolean

        Dim doc As New XmlDocument()

        loadConfigDoc(doc)

        ' retrieve client node
        node = doc.SelectSingleNode("//client")

        If node Is Nothing Then _
           Throw New InvalidOperationException("client section not found")
        Try

            ' select the 'endpoint' element
            Dim elem As XmlElement = CType(node.SelectSingleNode("//endpoint"), XmlElement)

            If Not (elem Is Nothing) Then
                elem.SetAttribute(Key, value)
            Else

                ' create a new 'add' element with the key and value
                ' and add it to the client node

                Dim child As XmlElement = doc.CreateElement("add")
                child.SetAttribute(Key, value)
                node.AppendChild(child)

            End If
            ' Lets pending Windows Forms messages run before the file is rewritten.
            Application.DoEvents()
            ' save the document
            saveConfigDoc(doc, docName)
            ' True only after the save finished; any exception in the lookup or the save returns
            ' False instead.
            Return True

        Catch
            Return False
        End Try

    End Function 'SetConfigValueWeb
    ''' <summary>
    ''' Finds the add element directly under appSettings whose key attribute equals Key,
    ''' case-sensitively, and returns its value attribute. Example: &lt;add key="Port"
    ''' value="80"/&gt; with Key "Port" gives "80".
    ''' </summary>
    Function GetConfigValue(ByVal Key As String) As Object

        Dim doc As New XmlDocument()

        loadConfigDoc(doc)

        ' retrieve appSettings node
        node = doc.SelectSingleNode("//appSettings")

        If node Is Nothing Then _
           Throw New InvalidOperationException("appSettings section not found")
        Try

            ' select the 'add' element that contains the key
            Dim elem As XmlElement = CType(node.SelectSingleNode("add[@key='" & Key & "']"), XmlElement)

            If Not (elem Is Nothing) Then

                ' return value for key
                Return elem.GetAttribute("value")

            End If
            Return Nothing

        Catch
            Return Nothing
        End Try

    End Function 'GetConfigValue

    'Saves the setting to the config file named by docName
    Function SetConfigValue(ByVal Key As String, ByVal value As String) As Boolean

        ' Updates the value of an existing key or appends a new add element, then saves; False on
        ' any failure after loading.
        Dim doc As New XmlDocument()

        loadConfigDoc(doc)

        ' retrieve appSettings node
        node = doc.SelectSingleNode("//appSettings")

        If node Is Nothing Then _
           Throw New InvalidOperationException("appSettings section not found")
        Try

            ' select the 'add' element that contains the key
            Dim elem As XmlElement = CType(node.SelectSingleNode("add[@key='" & Key & "']"), XmlElement)

            ' With duplicate keys only the first matching add element is changed.
            If Not (elem Is Nothing) Then

                ' if found, change the value
                elem.SetAttribute("value", value)

            Else

                ' create a new 'add' element with the key and value
                ' and add it to the appSettings node

                Dim child As XmlElement = doc.CreateElement("add")
                ' A new entry goes after all existing children of appSettings.
                child.SetAttribute("key", Key)
                child.SetAttribute("value", value)
                node.AppendChild(child)

            End If
            Application.DoEvents()
            ' save the document
            saveConfigDoc(doc, docName)
            Return True

        Catch
            Return False
        End Try

    End Function 'SetConfigValue

    ''' <summary>
    ''' Overwrites the file at cfgDocPath with the indented document; the Nothing encoding makes
    ''' XmlTextWriter write UTF-8.
    ''' </summary>
    Private Sub saveConfigDoc(ByVal cfgDoc As XmlDocument, ByVal cfgDocPath As String)

        Try

            Dim writer As XmlTextWriter

            ' initialize the XmlTextWriter for the given path
            writer = New XmlTextWriter(cfgDocPath, Nothing)
            ' The Finally closes the file handle even when WriteTo fails partway.
            Try

            ' set indentation to be used
            writer.Formatting = Formatting.Indented

            ' write the file to disk
            cfgDoc.WriteTo(writer)

            ' close the writer
            writer.Flush()
            Finally
            writer.Close()
            End Try

        Catch
            ' Passes the failure to the calling method's Catch, which turns it into a False
            ' result.
            Throw  ' rethrow
        End Try

    End Sub 'saveConfigDoc
    ''' <summary>
    ''' Unlike the getters and setters, load errors and a missing appSettings also land in this
    ''' Catch and give False.
    ''' </summary>
    Function RemoveElement(ByVal elementKey As String) As Boolean

        Try

            Dim doc As New XmlDocument()

            loadConfigDoc(doc)

            ' retrieve appSettings node
            node = doc.SelectSingleNode("//appSettings")

            If node Is Nothing Then _
               Throw New InvalidOperationException("appSettings section not found")


            ' With no matching key, SelectSingleNode returns Nothing and RemoveChild throws, so
            ' the file is left unsaved and False is returned.
            node.RemoveChild(node.SelectSingleNode("add[@key='" & elementKey & "']"))


            saveConfigDoc(doc, docName)
            Return True

        Catch
            Return False
        End Try

    End Function 'RemoveElement

    ''' <summary>
    ''' Fills the caller's document in place and returns that same instance; callers ignore the
    ''' return value.
    ''' </summary>
    Private Function loadConfigDoc(ByVal cfgDoc As XmlDocument) As XmlDocument

        cfgDoc.Load(docName)

        Return cfgDoc

    End Function 'loadConfigDoc
    ''' <summary>
    ''' True only when the file loads as well-formed XML; any error jumps to L0 with the False set
    ''' below still in place.
    ''' </summary>
    Public Function FindConfigFileName(ByVal p_strFile As String) As Boolean
        On Error GoTo L0

        Dim document As System.Xml.XmlDocument

        FindConfigFileName = False
        document = New System.Xml.XmlDocument
        document.Load(p_strFile)
        document = Nothing

        FindConfigFileName = True

        Exit Function
L0:

        Err.Clear()
    End Function

End Class

''' <summary>
''' All functions share one Config instance, setting its docName before delegating, so the last path
''' used stays in that shared state.
''' </summary>
Public Module ConfigModule

    Dim Config As Config = New Config

    Public Function GetConfigValue(ByVal p_strFile As String, ByVal Key As String, ByVal p_blnWeb As Boolean) As Object
        Config.docName = Trim(p_strFile)
        ' p_blnWeb chooses the client/endpoint layout; otherwise the appSettings key/value layout
        ' is used.
        If Not p_blnWeb Then
            GetConfigValue = Config.GetConfigValue(Key)
        Else
            GetConfigValue = Config.GetConfigValueWeb(Key)
        End If
    End Function

    Public Function SetConfigValue(ByVal p_strFile As String, ByVal key As String, ByVal Value As String, ByVal p_blnWeb As Boolean) As Boolean
        Config.docName = Trim(p_strFile)
        If Not p_blnWeb Then
            SetConfigValue = Config.SetConfigValue(key, Value)
        Else
            SetConfigValue = Config.SetConfigValueWeb(key, Value)
        End If
    End Function

    ''' <summary>
    ''' Only appSettings entries can be removed; there is no endpoint variant.
    ''' </summary>
    Public Function RemoveElement(ByVal p_strFile As String, ByVal Key As String) As Boolean
        RemoveElement = False
        Config.docName = Trim(p_strFile)
        RemoveElement = Config.RemoveElement(Key)
    End Function
    Public Function FindConfigFile(ByVal p_strFile As String) As Boolean
        ' Passes the path straight through, untrimmed, and leaves docName unchanged.
        FindConfigFile = Config.FindConfigFileName(p_strFile)
    End Function

End Module
