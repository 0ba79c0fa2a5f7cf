' Defines a WCF client proxy for a SOAP service that runs SQL text against a remote store, fetches
' configuration, and pushes room data and photo bytes. The client inherits ClientBase and forwards
' each contract call unchanged to the channel the base class builds. The photo upload is the
' exception: two message-contract classes wrap its request and response. A plain convenience
' overload packs the arguments into the request wrapper, sends it through the interface, and
' unwraps the boolean result.
Namespace ZennoLio

''' <summary>
''' Message contract for the photo upload; the three body members are serialized inside one wrapper
''' element in the namespace shown.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GXIFUpdateSqlToWebPhoto", WrapperNamespace:="http://ChainGXIF.org/", IsWrapped:=true),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GXIFUpdateSqlToWebPhotoRequest
    
    ''' <summary>
    ''' The Order values fix the element sequence in the SOAP body, so renumbering or reordering
    ''' them changes the wire format the service expects.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=0)>  _
    Public p_strAuthID As String
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=1)>  _
    Public p_strSql As String
    
    ''' <summary>
    ''' Marked base64Binary, so the byte buffer travels as base64 text; a null buffer leaves the
    ''' element empty or absent rather than failing here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary"),  _
     System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=2)>  _
    Public p_bytBuf() As Byte
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte)
        MyBase.New
        Me.p_strAuthID = p_strAuthID
        Me.p_strSql = p_strSql
        Me.p_bytBuf = p_bytBuf
    End Sub
End Class

''' <summary>
''' Response wrapper carrying the single boolean the service returns for the photo upload.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="GXIFUpdateSqlToWebPhotoResponse", WrapperNamespace:="http://ChainGXIF.org/", IsWrapped:=true),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GXIFUpdateSqlToWebPhotoResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=0)>  _
    Public GXIFUpdateSqlToWebPhotoResult As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GXIFUpdateSqlToWebPhotoResult As Boolean)
        MyBase.New
        Me.GXIFUpdateSqlToWebPhotoResult = GXIFUpdateSqlToWebPhotoResult
    End Sub
End Class

''' <summary>
''' Each forwarding method below relies on ClientBase opening the channel on first use, and any
''' communication or fault exception reaches the caller unhandled.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class ZennoLioSoapClient
    Inherits System.ServiceModel.ClientBase(Of HotelRoomT6.ZennoLio.ZennoLioSoap)
    Implements HotelRoomT6.ZennoLio.ZennoLioSoap
    
    ''' <summary>
    ''' Uses the single default endpoint configured for the contract, then also invokes OnOpening,
    ''' which none of the other constructors do.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.OnOpening()
    End Sub
    
    ''' <summary>
    ''' The remaining constructors pass the endpoint name, address or binding straight to
    ''' ClientBase.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    Public Function GXIFGetLeaveCount() As Boolean Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFGetLeaveCount
        Return MyBase.Channel.GXIFGetLeaveCount
    End Function
    
    Public Function GXIFConnect() As String Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFConnect
        Return MyBase.Channel.GXIFConnect
    End Function
    
    Public Function GXIFGetConfig() As String Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFGetConfig
        Return MyBase.Channel.GXIFGetConfig
    End Function
    
    Public Function GXIFGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFGetDateFromWeb
        Return MyBase.Channel.GXIFGetDateFromWeb(p_strAuthID, p_strSql)
    End Function
    
    Public Function GXIFUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFUpdateSqlToWeb
        Return MyBase.Channel.GXIFUpdateSqlToWeb(p_strAuthID, p_strSql)
    End Function
    
    Public Function GXIFUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFUpdateRoomStateToWeb
        Return MyBase.Channel.GXIFUpdateRoomStateToWeb(p_strAuthID, p_strChainNo, p_strTemp)
    End Function
    
    ''' <summary>
    ''' Hidden from IntelliSense by default because callers normally use the plain overload that
    ''' builds the request wrapper.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function GXIFUpdateSqlToWebPhoto(ByVal request As HotelRoomT6.ZennoLio.GXIFUpdateSqlToWebPhotoRequest) As HotelRoomT6.ZennoLio.GXIFUpdateSqlToWebPhotoResponse Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFUpdateSqlToWebPhoto
        Return MyBase.Channel.GXIFUpdateSqlToWebPhoto(request)
    End Function
    
    ''' <summary>
    ''' Convenience form: fills a request wrapper and returns only the boolean result.
    ''' </summary>
    Public Function GXIFUpdateSqlToWebPhoto(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte) As Boolean
        Dim inValue As HotelRoomT6.ZennoLio.GXIFUpdateSqlToWebPhotoRequest = New HotelRoomT6.ZennoLio.GXIFUpdateSqlToWebPhotoRequest()
        inValue.p_strAuthID = p_strAuthID
        inValue.p_strSql = p_strSql
        inValue.p_bytBuf = p_bytBuf
        ' The cast routes the call through the contract interface, so the message-contract
        ' implementation above runs; a Nothing response would throw on the next line.
        Dim retVal As HotelRoomT6.ZennoLio.GXIFUpdateSqlToWebPhotoResponse = CType(Me, HotelRoomT6.ZennoLio.ZennoLioSoap).GXIFUpdateSqlToWebPhoto(inValue)
        Return retVal.GXIFUpdateSqlToWebPhotoResult
    End Function
    
    ''' <summary>
    ''' The DataSet is handed to the channel as-is and serialized by the binding.
    ''' </summary>
    Public Function GXIFUpdateRoomUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFUpdateRoomUsedViewToWeb
        Return MyBase.Channel.GXIFUpdateRoomUsedViewToWeb(p_strAuthID, p_strChainNo, p_mds)
    End Function
    
    Public Function GXIFUpdateRoomTypeUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean Implements HotelRoomT6.ZennoLio.ZennoLioSoap.GXIFUpdateRoomTypeUsedViewToWeb
        Return MyBase.Channel.GXIFUpdateRoomTypeUsedViewToWeb(p_strAuthID, p_strChainNo, p_mds)
    End Function
End Class

End Namespace
