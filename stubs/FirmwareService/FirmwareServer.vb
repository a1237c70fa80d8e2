' Stand-in for the firmware web service that Check Firmware asks. It serves the two SOAP 1.1
' operations of the service contract over HttpListener: GetFirmwareVersions(id) lists the versions
' held for that id, newest first, and GetFile(id, version) returns that file's bytes. The files lie
' in one folder per id (firmware/Command Valve/1.8.2.hex, ...), each named by its version.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Xml.Linq

Public Class FirmwareServer
    Implements IDisposable

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Service As XNamespace = "http://firmware-updates.example/"

    Private ReadOnly listener As New HttpListener
    Private ReadOnly folder As String

    ''' <param name="prefix">Where to listen, such as http://127.0.0.1:8731/</param>
    ''' <param name="folder">The folder that holds one folder of firmware files per id.</param>
    Public Sub New(prefix As String, folder As String)
        Me.folder = folder
        listener.Prefixes.Add(prefix)
    End Sub

    Public Sub Start()
        listener.Start()
        Dim serving As New Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim reply As XElement
            Try
                Dim request As XElement
                Using reader As New StreamReader(context.Request.InputStream)
                    request = XDocument.Parse(reader.ReadToEnd).Root.Element(Soap + "Body").Elements.First
                End Using
                reply = Answer(request)
            Catch ex As Exception
                reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
                context.Response.StatusCode = 500
            End Try
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", reply)).ToString(SaveOptions.DisableFormatting))
            context.Response.ContentType = "text/xml; charset=utf-8"
            ' One request a connection: Mono's listener can miss a request sent on a kept-alive one.
            context.Response.KeepAlive = False
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        End While
    End Sub

    ''' <summary>The reply to one operation; id and version are read by name from its body.</summary>
    Private Function Answer(request As XElement) As XElement
        Dim id As String = Field(request, "id")
        Select Case request.Name.LocalName
            Case "GetFirmwareVersions"
                Dim versions = Files(id).Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderByDescending(Function(v) New Version(v))
                Return New XElement(Service + "GetFirmwareVersionsResponse",
                    New XElement(Service + "GetFirmwareVersionsResult", versions.Select(Function(v) New XElement(Service + "string", v))))
            Case "GetFile"
                Dim version As String = Field(request, "version")
                Dim file As String = Files(id).First(Function(f) Path.GetFileNameWithoutExtension(f) = version)
                Return New XElement(Service + "GetFileResponse",
                    New XElement(Service + "GetFileResult", Convert.ToBase64String(IO.File.ReadAllBytes(file))))
            Case Else
                Throw New InvalidOperationException("Unknown operation " & request.Name.LocalName)
        End Select
    End Function

    Private Shared Function Field(request As XElement, name As String) As String
        Return request.Descendants.Where(Function(e) e.Name.LocalName = name).Select(Function(e) e.Value).FirstOrDefault
    End Function

    ''' <summary>The files held for an id; an unknown id has none.</summary>
    Private Function Files(id As String) As String()
        Dim idFolder As String = Path.Combine(folder, If(id, ""))
        If id = "" OrElse Not Directory.Exists(idFolder) Then Return {}
        Return Directory.GetFiles(idFolder)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
