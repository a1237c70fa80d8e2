' Stand-in for one CommandValve butterfly valve and its USB serial line. It opens a
' pseudo-terminal, links its slave side at a port name that SerialPort.GetPortNames lists (such as
' /dev/ttyUSB0) and answers the valve's line protocol: a command is one line ending LF, a reply one
' line ending CR LF. Disposing it unplugs the valve.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Public Class SimulatedValve
    Implements IDisposable

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1
    Private Const TIOCINQ As Integer = &H541B
    Private Const TCIFLUSH As Integer = 0

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    Private Declare Function posix_openpt Lib "libc" (flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (fd As Integer) As IntPtr
    Private Declare Ansi Function open Lib "libc" (path As String, flags As Integer) As Integer
    Private Declare Function close Lib "libc" (fd As Integer) As Integer
    Private Declare Function read Lib "libc" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function poll Lib "libc" (fds As PollFd(), nfds As UInteger, timeout As Integer) As Integer
    Private Declare Function tcgetattr Lib "libc" (fd As Integer, termios As Byte()) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (termios As Byte())
    Private Declare Function tcsetattr Lib "libc" (fd As Integer, actions As Integer, termios As Byte()) As Integer
    Private Declare Function ioctl Lib "libc" (fd As Integer, request As Integer, ByRef value As Integer) As Integer
    Private Declare Function tcflush Lib "libc" (fd As Integer, queue As Integer) As Integer
    Private Declare Ansi Function symlink Lib "libc" (target As String, linkpath As String) As Integer
    Private Declare Ansi Function unlink Lib "libc" (path As String) As Integer

    Public ReadOnly Port As String
    Private ReadOnly FirmwareVersion As String
    Private ReadOnly PartNumber As String
    Private ReadOnly SerialNumber As String
    Private ReadOnly ErrorCode As Integer
    Private ReadOnly WarningBits As Integer

    Private Angle As Single = 0
    Private Goal As Single = 0
    Private Speed As Integer = 255
    Private EchoOn As Boolean = False
    Private HomeOnStart As Boolean = True
    Private AfterHome As Single = 0
    Private HomeOffset As Single = 0
    Private Current As Single = 0
    Private MaxCurrent As Single = 0

    Private master As Integer = -1
    Private slave As Integer = -1
    Private reader As Thread
    Private stopping As Boolean

    Public Sub New(port As String, firmwareVersion As String, partNumber As String, serialNumber As String, errorCode As Integer, warningBits As Integer)
        Me.Port = port
        Me.FirmwareVersion = firmwareVersion
        Me.PartNumber = partNumber
        Me.SerialNumber = serialNumber
        Me.ErrorCode = errorCode
        Me.WarningBits = warningBits
    End Sub

    ''' <summary>Plugs the valve in: makes the pseudo-terminal, links it at Port and starts answering.</summary>
    Public Sub Start()
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IOException("Could not open a pseudo-terminal for " & Port)
        End If
        Dim slavePath As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' The slave stays open here, so that reading the master does not fail while the program
        ' has the port closed. Raw mode keeps the terminal from echoing the replies back.
        slave = open(slavePath, O_RDWR Or O_NOCTTY)
        Dim termios(255) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)
        unlink(Port)
        If symlink(slavePath, Port) <> 0 Then Throw New IOException("Could not link " & Port & " to " & slavePath)
        reader = New Thread(AddressOf Serve) With {.IsBackground = True}
        reader.Start()
    End Sub

    Private Sub Serve()
        Dim buffer(255) As Byte
        Dim line As New StringBuilder
        Dim fds As PollFd() = {New PollFd With {.fd = master, .events = POLLIN}}
        While Not stopping
            If poll(fds, 1, 50) <= 0 Then Continue While
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32
            For i As Integer = 0 To count - 1
                If buffer(i) <> 10 Then
                    line.Append(ChrW(buffer(i)))
                    Continue For
                End If
                ' Replies the program never read (after a timeout, say) are dropped, as a real port
                ' drops them when the program closes it.
                Dim unread As Integer
                If ioctl(slave, TIOCINQ, unread) = 0 AndAlso unread > 0 Then tcflush(slave, TCIFLUSH)
                Dim reply As String = Answer(line.ToString.Trim)
                line.Clear()
                If reply IsNot Nothing Then
                    Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply & vbCrLf)
                    write(master, bytes, New IntPtr(bytes.Length))
                End If
            Next
        End While
    End Sub

    ''' <summary>The reply to one command, or Nothing where the valve answers nothing.</summary>
    Private Function Answer(command As String) As String
        Dim parts As String() = command.Split(" "c)
        Dim value As Single
        Dim hasValue As Boolean = parts.Length = 2 AndAlso Single.TryParse(parts(1), NumberStyles.Float, CultureInfo.InvariantCulture, value)
        Select Case If(parts.Length = 1, command, If(hasValue, parts(0), ""))
            Case "pos"
                MoveOneStep()
                Return Number(Angle)
            Case "pn"
                Return PartNumber
            Case "sn"
                Return "Serial Number: " & SerialNumber
            Case "version"
                Return FirmwareVersion
            Case "echo?"
                Return If(EchoOn, "1", "0")
            Case "angle-home"
                Return Number(AfterHome)
            Case "homeoffset?"
                Return Number(HomeOffset)
            Case "homeonstart?"
                Return If(HomeOnStart, "1", "0")
            Case "error"
                Return ErrorCode.ToString
            Case "warning"
                Return WarningBits.ToString
            Case "gspd"
                Return Speed.ToString
            Case "temp"
                ' The motor warms with the current it draws.
                Return Number(25 + 10 * Current)
            Case "current"
                Return Number(Current)
            Case "maxcurrent"
                Return Number(MaxCurrent)
            Case "ang"
                Goal = Math.Min(90, Math.Max(0, value))
            Case "open"
                Goal = 90
            Case "close"
                Goal = 0
            Case "+"
                Goal = Math.Min(90, Goal + 1)
            Case "-"
                Goal = Math.Max(0, Goal - 1)
            Case "home"
                Goal = AfterHome
            Case "stop"
                Goal = Angle
            Case "slow"
                Speed = If(value = 1, 128, 255)
            Case "spd"
                Speed = CInt(Math.Min(255, Math.Max(0, value)))
            Case "clrcurrent"
                MaxCurrent = 0
            Case "echo"
                EchoOn = (value = 1)
                If EchoOn Then Return "0"
            Case "homeonstart"
                HomeOnStart = (value = 1)
                Return "0"
            Case "after-home"
                ' An angle outside 0 to 90 is refused and the stored one stays.
                If value < 0 OrElse value > 90 Then Return "1"
                AfterHome = value
                Return "0"
            Case "homeoffset"
                HomeOffset = value
                Return "0"
            Case Else
                Return "Unknown command: " & command
        End Select
        ' Commands that change state answer only in echo mode.
        Return If(EchoOn, "0", Nothing)
    End Function

    ''' <summary>Each position read moves the valve one step toward its goal, a smaller one when slow.</summary>
    Private Sub MoveOneStep()
        Dim stepSize As Single = If(Speed >= 255, 5, 1)
        Dim distance As Single = Goal - Angle
        Angle += Math.Sign(distance) * Math.Min(Math.Abs(distance), stepSize)
        Current = If(distance = 0, 0.05F, If(Speed >= 255, 0.45F, 0.2F))
        MaxCurrent = Math.Max(MaxCurrent, Current)
    End Sub

    Private Shared Function Number(value As Single) As String
        Return value.ToString("0.##", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Unplugs the valve: the link goes and the program's open port loses its line.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        stopping = True
        reader?.Join()
        unlink(Port)
        close(slave)
        close(master)
    End Sub
End Class
