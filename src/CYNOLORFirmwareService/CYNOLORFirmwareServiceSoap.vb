' Declares a WCF SOAP service contract through which a client requests firmware version lists and
' files. Each operation appears twice, as a blocking call and as a Task-returning call, with the
' same SOAP action, so both forms send the same message. Each call takes a request wrapper type
' and returns a response wrapper type.
Option Strict On
Option Explicit On


Namespace CYNOLORFirmwareService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://firmware-updates.example/", ConfigurationName:="CYNOLORFirmwareService.CYNOLORFirmwareServiceSoap")>  _
    Public Interface CYNOLORFirmwareServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://firmware-updates.example/GetFirmwareVersions", ReplyAction:="*")>  _
        Function GetFirmwareVersions(ByVal request As GetFirmwareVersionsRequest) As GetFirmwareVersionsResponse
        
        ''' <summary>
        ''' Because it shares its Action with GetFirmwareVersions, WCF treats this pair as one
        ''' operation. ReplyAction "*" accepts a reply with any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://firmware-updates.example/GetFirmwareVersions", ReplyAction:="*")>  _
        Function GetFirmwareVersionsAsync(ByVal request As GetFirmwareVersionsRequest) As System.Threading.Tasks.Task(Of GetFirmwareVersionsResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://firmware-updates.example/GetFile", ReplyAction:="*")>  _
        Function GetFile(ByVal request As GetFileRequest) As GetFileResponse
        
        ''' <summary>
        ''' Async counterpart of GetFile, using the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://firmware-updates.example/GetFile", ReplyAction:="*")>  _
        Function GetFileAsync(ByVal request As GetFileRequest) As System.Threading.Tasks.Task(Of GetFileResponse)
    End Interface
    
End Namespace
