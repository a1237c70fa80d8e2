Namespace CYNOLORFirmwareService
    
    ''' <summary>
    ''' Data contract for the single id value the version-list request carries.
    ''' GetFirmwareVersionsRequest places it as its body, and the client overloads fill it in.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://solbeviofirmware.com/")>  _
    Public Class GetFirmwareVersionsRequestBody
        
        ''' <summary>
        ''' EmitDefaultValue false leaves a Nothing id out of the message instead of sending an
        ''' empty element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public id As String
        
        ''' <summary>
        ''' Leaves id as Nothing, so the id element is left out until a caller sets it. The client
        ''' overloads use this constructor and then assign id.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets id at construction, the one-step alternative to setting the field afterwards.
        ''' </summary>
        Public Sub New(ByVal id As String)
            MyBase.New
            Me.id = id
        End Sub
    End Class
    
    ''' <summary>
    ''' With IsWrapped false, no extra wrapper element is added. The Body member's own element,
    ''' named GetFirmwareVersions, serves as the operation element in the SOAP body.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetFirmwareVersionsRequest
        
        ''' <summary>
        ''' Name and Namespace give the body's XML element. They must match what the service
        ''' expects, or the body will not bind on the other side.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetFirmwareVersions", [Namespace]:="http://firmware-updates.example/", Order:=0)>  _
        Public Body As GetFirmwareVersionsRequestBody
    End Class
    
    ''' <summary>
    ''' Incoming message for the version list. It is unwrapped the same way as the request, so its
    ''' single body element is GetFirmwareVersionsResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetFirmwareVersionsResponse
        
        ''' <summary>
        ''' Deserialization fills this from the element with this name and namespace. A differently
        ''' named element leaves Body as Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetFirmwareVersionsResponse", [Namespace]:="http://firmware-updates.example/", Order:=0)>  _
        Public Body As GetFirmwareVersionsResponseBody
    End Class
    
    ''' <summary>
    ''' Holds the list of version strings returned by the service.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://firmware-updates.example/")>  _
    Public Class GetFirmwareVersionsResponseBody
        
        ''' <summary>
        ''' If the reply has no result element, this stays Nothing. The synchronous
        ''' GetFirmwareVersions overload then returns Nothing rather than an empty list.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetFirmwareVersionsResult As ArrayOfString
    End Class
    
    ''' <summary>
    ''' Serialized as a sequence of elements named "string", one per item. Because it inherits
    ''' List(Of String), callers can index, count and enumerate the result directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.CollectionDataContractAttribute(Name:="ArrayOfString", [Namespace]:="http://firmware-updates.example/", ItemName:="string")>  _
    Public Class ArrayOfString
        Inherits System.Collections.Generic.List(Of String)
    End Class
    
    ''' <summary>
    ''' Unwrapped request for one file download. Its body element, GetFile, names the operation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetFileRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetFile", [Namespace]:="http://firmware-updates.example/", Order:=0)>  _
        Public Body As GetFileRequestBody
    End Class
    
    ''' <summary>
    ''' Identifies which file to fetch by id and version.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://firmware-updates.example/")>  _
    Public Class GetFileRequestBody
        
        ''' <summary>
        ''' Order 0 puts id before version in the message. A Nothing id is left out of the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public id As String
        
        ''' <summary>
        ''' Order 1 keeps version as the second element. Changing either Order value changes the
        ''' element sequence sent to the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public version As String
    End Class
    
    ''' <summary>
    ''' Unwrapped reply to GetFile. Its single body element is GetFileResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetFileResponse
        
        ''' <summary>
        ''' Matched by element name and namespace when the reply is read.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetFileResponse", [Namespace]:="http://firmware-updates.example/", Order:=0)>  _
        Public Body As GetFileResponseBody
    End Class
    
    ''' <summary>
    ''' Carries the file content returned by the service.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://firmware-updates.example/")>  _
    Public Class GetFileResponseBody
        
        ''' <summary>
        ''' A byte array is written as base64 text by the data contract serializer, so it takes
        ''' about a third more space in the message than the raw bytes. When the element is absent,
        ''' the field is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetFileResult() As Byte
    End Class
    
    ''' <summary>
    ''' Each operation has two forms. One implements the contract and takes the wrapped request, and
    ''' a public overload takes plain arguments. A client whose channel has faulted cannot be
    ''' reused, so create a new instance.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class VPFirmwareServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of CYNOLORFirmwareServiceSoap)
        Implements CYNOLORFirmwareServiceSoap
        
        ''' <summary>
        ''' Uses the endpoint configured for this contract in the application config. Needs exactly
        ''' one such endpoint to be present.
        ''' </summary>
        Public Sub New()
            ' Takes binding and address from that single configuration entry, as described above.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a configuration entry by name, which is needed when several endpoints use this
        ''' contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding from the named entry but sends to the given address instead of the
        ''' configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Same as the string-address form, but takes an EndpointAddress, which can also carry
            ' an identity and headers.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Binding and address come from code, so no config entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Explicit interface member, hidden from the editor. It passes the request unchanged to
        ''' the channel that ClientBase builds from the chosen binding and address.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function CYNOLORFirmwareService_CYNOLORFirmwareServiceSoap_GetFirmwareVersions(ByVal request As GetFirmwareVersionsRequest) As GetFirmwareVersionsResponse Implements CYNOLORFirmwareServiceSoap.GetFirmwareVersions
            Return MyBase.Channel.GetFirmwareVersions(request)
        End Function
        
        ''' <summary>
        ''' Builds the request message from a plain id and calls the interface member. It hands back
        ''' only the result list, not the wrapped response.
        ''' </summary>
        Public Function GetFirmwareVersions(ByVal id As String) As ArrayOfString
            Dim inValue As GetFirmwareVersionsRequest = New GetFirmwareVersionsRequest()
            inValue.Body = New GetFirmwareVersionsRequestBody()
            inValue.Body.id = id
            ' The cast routes the call through the interface member to the channel rather than
            ' back into this overload.
            Dim retVal As GetFirmwareVersionsResponse = CType(Me,CYNOLORFirmwareServiceSoap).GetFirmwareVersions(inValue)
            ' This is Nothing if the reply had no result element, so callers should check before
            ' using it.
            Return retVal.Body.GetFirmwareVersionsResult
        End Function
        
        ''' <summary>
        ''' Asynchronous interface member. It returns the channel's task directly, so faults surface
        ''' when that task is awaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function CYNOLORFirmwareService_CYNOLORFirmwareServiceSoap_GetFirmwareVersionsAsync(ByVal request As GetFirmwareVersionsRequest) As System.Threading.Tasks.Task(Of GetFirmwareVersionsResponse) Implements CYNOLORFirmwareServiceSoap.GetFirmwareVersionsAsync
            Return MyBase.Channel.GetFirmwareVersionsAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous form, this returns the wrapped response. Callers read
        ''' Body.GetFirmwareVersionsResult themselves.
        ''' </summary>
        Public Function GetFirmwareVersionsAsync(ByVal id As String) As System.Threading.Tasks.Task(Of GetFirmwareVersionsResponse)
            Dim inValue As GetFirmwareVersionsRequest = New GetFirmwareVersionsRequest()
            inValue.Body = New GetFirmwareVersionsRequestBody()
            inValue.Body.id = id
            ' The cast sends the call through the interface member to the channel, as in the
            ' synchronous form.
            Return CType(Me,CYNOLORFirmwareServiceSoap).GetFirmwareVersionsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' This keeps the name GetFile. The public overload below is told apart by its parameter
        ''' list, two strings against one GetFileRequest.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetFile(ByVal request As GetFileRequest) As GetFileResponse Implements CYNOLORFirmwareServiceSoap.GetFile
            Return MyBase.Channel.GetFile(request)
        End Function
        
        ''' <summary>
        ''' The whole file arrives as one byte array, so its encoded size must fit the binding's
        ''' received-message limit.
        ''' </summary>
        Public Function GetFile(ByVal id As String, ByVal version As String) As Byte()
            ' Builds the request from id and version. A Nothing value for either is left out of
            ' the message.
            Dim inValue As GetFileRequest = New GetFileRequest()
            inValue.Body = New GetFileRequestBody()
            inValue.Body.id = id
            inValue.Body.version = version
            Dim retVal As GetFileResponse = CType(Me,CYNOLORFirmwareServiceSoap).GetFile(inValue)
            ' Returns the decoded bytes, or Nothing if the reply had no result element.
            Return retVal.Body.GetFileResult
        End Function
        
        ''' <summary>
        ''' Passes the wrapped request straight to the channel's asynchronous GetFile and returns
        ''' its task.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetFileAsync(ByVal request As GetFileRequest) As System.Threading.Tasks.Task(Of GetFileResponse) Implements CYNOLORFirmwareServiceSoap.GetFileAsync
            Return MyBase.Channel.GetFileAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the wrapped response. The bytes are in Body.GetFileResult.
        ''' </summary>
        Public Function GetFileAsync(ByVal id As String, ByVal version As String) As System.Threading.Tasks.Task(Of GetFileResponse)
            ' Builds the request as the synchronous form does, then returns the channel task
            ' without awaiting it.
            Dim inValue As GetFileRequest = New GetFileRequest()
            inValue.Body = New GetFileRequestBody()
            inValue.Body.id = id
            inValue.Body.version = version
            ' The cast reaches the interface member, so the call goes to the channel rather than
            ' back into this overload.
            Return CType(Me,CYNOLORFirmwareServiceSoap).GetFileAsync(inValue)
        End Function
    End Class
End Namespace
