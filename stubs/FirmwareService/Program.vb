' Stand-in for the firmware web service: serves FirmwareServer until the process is
' ended.
' Usage: mono FirmwareService.exe [PREFIX] [FOLDER]
' PREFIX defaults to http://127.0.0.1:8731/, the address in the program's App.config, and FOLDER
' to the firmware folder beside the exe.
Imports System.IO
Imports System.Threading

Module Program

    Sub Main(args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8731/")
        Dim folder As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "firmware"))
        Dim server As New FirmwareServer(prefix, folder)
        server.Start()
        Console.WriteLine("Firmware service at " & prefix & " serving " & folder)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
