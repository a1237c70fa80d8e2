' Stand-in for a CommandValve attached over USB: runs one simulated valve until it is ended
' (Ctrl+C or kill), which unplugs it.
' Usage: mono ValveSimulator.exe PORT VERSION PARTNUMBER SERIALNUMBER [ERROR] [WARNING]
' e.g.   mono ValveSimulator.exe /dev/ttyUSB0 1.8.2x P108389 18-0042 0 0
Imports Mono.Unix
Imports Mono.Unix.Native

Module Program

    Sub Main(args As String())
        If args.Length < 4 Then
            Console.Error.WriteLine("usage: ValveSimulator PORT VERSION PARTNUMBER SERIALNUMBER [ERROR] [WARNING]")
            Environment.Exit(2)
        End If
        Dim errorCode As Integer = If(args.Length > 4, CInt(args(4)), 0)
        Dim warningBits As Integer = If(args.Length > 5, CInt(args(5)), 0)
        Using valve As New SimulatedValve(args(0), args(1), args(2), args(3), errorCode, warningBits)
            valve.Start()
            Console.WriteLine("Valve " & args(2) & " firmware " & args(1) & " on " & args(0))
            UnixSignal.WaitAny({New UnixSignal(Signum.SIGINT), New UnixSignal(Signum.SIGTERM)})
        End Using
    End Sub
End Module
