Option Strict On
Option Explicit On


Namespace ZennoLio
    
    ''' <summary>
    ''' WCF service contract behind the ClientBase(Of ZennoLioSoap) proxy; ConfigurationName is the
    ''' key that the client's endpoint configuration must use to bind to this contract, and every
    ''' operation uses XmlSerializer formatting with ReplyAction "*", so a reply is accepted
    ''' whatever its action header says.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://ChainGXIF.org/", ConfigurationName:="ZennoLio.ZennoLioSoap")>  _
    Public Interface ZennoLioSoap
        
        ''' <summary>
        ''' Takes no arguments and returns only a Boolean, so the caller learns success or a yes/no
        ''' answer and nothing more.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetLeaveCount", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetLeaveCount() As Boolean
        
        ''' <summary>
        ''' Returns the server's answer as a single string; any structure inside it must be parsed
        ''' by the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFConnect", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFConnect() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetConfig", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetConfig() As String
        
        ''' <summary>
        ''' Sends an auth ID with SQL text and gets back a DataSet, which the XmlSerializer format
        ''' carries as XML in the message body.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetDateFromWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet
        
        ''' <summary>
        ''' Same two inputs as GXIFGetDateFromWeb, but the result is only a Boolean rather than
        ''' rows.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateSqlToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomStateToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean
        
        ''' <summary>
        ''' The only operation here that wraps its arguments in a request message object and returns
        ''' a response object instead of plain parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateSqlToWebPhoto", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateSqlToWebPhoto(ByVal request As GXIFUpdateSqlToWebPhotoRequest) As GXIFUpdateSqlToWebPhotoResponse
        
        ''' <summary>
        ''' Sends a whole DataSet to the server together with the auth ID and chain number; the
        ''' Boolean result is the only feedback.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomUsedViewToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean
        
        ''' <summary>
        ''' Same signature as GXIFUpdateRoomUsedViewToWeb; only the action name differs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomTypeUsedViewToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomTypeUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean
    End Interface
    
End Namespace
