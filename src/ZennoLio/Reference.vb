Option Strict On
Option Explicit On


Namespace ZennoLio
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GXIFUpdateSqlToWebPhoto", WrapperNamespace:="http://ChainGXIF.org/", IsWrapped:=true)>  _
    Partial Public Class GXIFUpdateSqlToWebPhotoRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=0)>  _
        Public p_strAuthID As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=1)>  _
        Public p_strSql As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public p_bytBuf() As Byte
        
        '''<remarks/>
        Public Sub New()
            ' A parameterless constructor lets the message serializer create an empty request and
            ' then fill the three body members in their declared Order, 0 to 2; until then every
            ' field stays Nothing.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte)
            ' Fills the same three members in the same order as the wrapped message body, so that
            ' argument order matches what is sent.
            MyBase.New
            Me.p_strAuthID = p_strAuthID
            Me.p_strSql = p_strSql
            ' Only the array reference is stored, so any later change to the caller's array is
            ' seen through this field. The buffer is written as a base64Binary element, which
            ' grows it on the wire: 3 bytes become 4 characters and 300 bytes become 400.
            Me.p_bytBuf = p_bytBuf
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GXIFUpdateSqlToWebPhotoResponse", WrapperNamespace:="http://ChainGXIF.org/", IsWrapped:=true)>  _
    Partial Public Class GXIFUpdateSqlToWebPhotoResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainGXIF.org/", Order:=0)>  _
        Public GXIFUpdateSqlToWebPhotoResult As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Without an argument, GXIFUpdateSqlToWebPhotoResult keeps the Boolean default of
            ' False until it is set.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal GXIFUpdateSqlToWebPhotoResult As Boolean)
            MyBase.New
            ' The single body member (Order 0) holds the operation's Boolean outcome, which the
            ' simple overload on the client returns.
            Me.GXIFUpdateSqlToWebPhotoResult = GXIFUpdateSqlToWebPhotoResult
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class ZennoLioSoapClient
        Inherits System.ServiceModel.ClientBase(Of TDepartPos.ZennoLio.ZennoLioSoap)
        Implements TDepartPos.ZennoLio.ZennoLioSoap
        
        '''<remarks/>
        Public Sub New()
            ' Chooses the endpoint from the application's configuration whose contract matches the
            ' interface's ConfigurationName, "ZennoLio.ZennoLioSoap".
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' endpointConfigurationName picks one named endpoint entry, which helps when several
            ' entries share this contract.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' Keeps the binding of the named entry but sends calls to the address given here
            ' instead of the configured one.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Works like the string overload, but takes a ready EndpointAddress, which can also
            ' carry identity and headers.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Needs no configuration entry, because both the binding and the address are supplied
            ' in code.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Function GXIFGetLeaveCount() As Boolean Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFGetLeaveCount
            ' Each operation simply forwards to MyBase.Channel, the proxy that ClientBase manages
            ' for this contract. The call blocks until the reply arrives, and any fault or
            ' transport error reaches the caller as an exception.
            Return MyBase.Channel.GXIFGetLeaveCount
        End Function
        
        '''<remarks/>
        Public Function GXIFConnect() As String Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFConnect
            ' Takes no arguments and returns the service's string reply unchanged.
            Return MyBase.Channel.GXIFConnect
        End Function
        
        '''<remarks/>
        Public Function GXIFGetConfig() As String Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFGetConfig
            ' Returns the string reply as it is; nothing here parses it.
            Return MyBase.Channel.GXIFGetConfig
        End Function
        
        '''<remarks/>
        Public Function GXIFGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFGetDateFromWeb
            ' Sends the auth ID and the SQL text exactly as given and returns the DataSet that the
            ' service sends back.
            Return MyBase.Channel.GXIFGetDateFromWeb(p_strAuthID, p_strSql)
        End Function
        
        '''<remarks/>
        Public Function GXIFUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFUpdateSqlToWeb
            ' The SQL text goes over unchanged, and the Boolean reply is the service's own outcome
            ' for the statement.
            Return MyBase.Channel.GXIFUpdateSqlToWeb(p_strAuthID, p_strSql)
        End Function
        
        '''<remarks/>
        Public Function GXIFUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFUpdateRoomStateToWeb
            ' The three strings are sent in parameter order, and only the Boolean result comes
            ' back.
            Return MyBase.Channel.GXIFUpdateRoomStateToWeb(p_strAuthID, p_strChainNo, p_strTemp)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GXIFUpdateSqlToWebPhoto(ByVal request As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoRequest) As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoResponse Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFUpdateSqlToWebPhoto
            ' This is the message-contract form, which EditorBrowsable Advanced hides from normal
            ' member lists. Most callers use the three-argument overload below, which builds the
            ' request for them.
            Return MyBase.Channel.GXIFUpdateSqlToWebPhoto(request)
        End Function
        
        '''<remarks/>
        Public Function GXIFUpdateSqlToWebPhoto(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte) As Boolean
            ' Packs the loose arguments into the wrapper type, because the contract defines this
            ' operation only through the request and response message classes.
            Dim inValue As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoRequest = New TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoRequest
            inValue.p_strAuthID = p_strAuthID
            inValue.p_strSql = p_strSql
            inValue.p_bytBuf = p_bytBuf
            ' The cast selects the interface member, so the call goes to the request-taking method
            ' above and then over the channel, not to this overload again.
            Dim retVal As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoResponse = CType(Me,TDepartPos.ZennoLio.ZennoLioSoap).GXIFUpdateSqlToWebPhoto(inValue)
            ' Unwraps the single Boolean so that callers see the same shape as the other update
            ' operations.
            Return retVal.GXIFUpdateSqlToWebPhotoResult
        End Function
        
        '''<remarks/>
        Public Function GXIFUpdateRoomUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFUpdateRoomUsedViewToWeb
            ' The DataSet travels in XmlSerializer form together with the auth ID and the chain
            ' number, and the service replies with a Boolean.
            Return MyBase.Channel.GXIFUpdateRoomUsedViewToWeb(p_strAuthID, p_strChainNo, p_mds)
        End Function
        
        '''<remarks/>
        Public Function GXIFUpdateRoomTypeUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean Implements TDepartPos.ZennoLio.ZennoLioSoap.GXIFUpdateRoomTypeUsedViewToWeb
            ' Has the same shape as the previous operation with a different action, so both take a
            ' DataSet and a chain number and return a Boolean.
            Return MyBase.Channel.GXIFUpdateRoomTypeUsedViewToWeb(p_strAuthID, p_strChainNo, p_mds)
        End Function
    End Class
End Namespace


''' <summary>
''' With no explicit values, the members are numbered by position.
''' </summary>
Public Enum ConfigFileType
    
    ''' <summary>
    ''' Being first, WebConfig takes the value 0, which is also the default of any uninitialized
    ''' ConfigFileType.
    ''' </summary>
    WebConfig
    
    ''' <summary>
    ''' AppConfig takes the value 1.
    ''' </summary>
    AppConfig
End Enum

Namespace ZennoLio
    
    ''' <summary>
    ''' Every operation uses XmlSerializer formatting and ReplyAction "*", so a reply is accepted
    ''' whatever its action header says. ConfigurationName is the key that the client's
    ''' configuration-based constructors search for.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://ChainGXIF.org/", ConfigurationName:="ZennoLio.ZennoLioSoap")>  _
    Public Interface ZennoLioSoap
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetLeaveCount", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetLeaveCount() As Boolean
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFConnect", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFConnect() As String
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetConfig", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetConfig() As String
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFGetDateFromWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateSqlToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomStateToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateSqlToWebPhoto", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateSqlToWebPhoto(ByVal request As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoRequest) As TDepartPos.ZennoLio.GXIFUpdateSqlToWebPhotoResponse
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomUsedViewToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean
        
        '''<remarks/>
        <System.ServiceModel.OperationContractAttribute(Action:="http://ChainGXIF.org/GXIFUpdateRoomTypeUsedViewToWeb", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute()>  _
        Function GXIFUpdateRoomTypeUsedViewToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_mds As System.Data.DataSet) As Boolean
    End Interface
End Namespace
