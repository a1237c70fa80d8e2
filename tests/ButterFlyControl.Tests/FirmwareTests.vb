Imports System.IO
Imports ButterFlyControl.CYNOLORFirmwareService
Imports FirmwareService

''' <summary>Check Firmware and the firmware client, against the firmware service stand-in.</summary>
Public Class FirmwareTests

    ''' <summary>
    ''' Folder sits beside the test binaries and holds one folder of firmware files per id, each
    ''' named by its version; the GetFile test reads its expected bytes straight from here, so
    ''' served and expected bytes come from the same file.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "firmware")

    ''' <summary>The stand-in, at the address in the program's App.config.</summary>
    Private Shared Function Service() As FirmwareServer
        ' Start returns once the listener is open and a background thread is answering, so a test
        ' can call the service at once; each caller holds the server in a Using, whose Dispose
        ' closes the listener and frees the address for the next test, which runs only after this
        ' one since the Ui module turns off test parallelization.
        Dim server As New FirmwareServer("http://127.0.0.1:8731/", Folder)
        server.Start()
        Return server
    End Function

    <Fact>
    Public Sub Check_Firmware_reports_an_older_valve_out_of_date()
        Ui.Run(Sub()
                   Using server = Service(), bench As New Bench("1.7.3")
                       ' Answering is given one OK, so it answers just the first new modal dialog,
                       ' and Single fails unless exactly one appeared; 1.8.2 in the message is the
                       ' newest version the service lists, as it sorts file names as Version
                       ' values, newest first.
                       Dim shown As String = Ui.Answering(Sub() bench.Panel.Check_For_Updates_Button.PerformClick(), DialogResult.OK).Single
                       ' The message is checked in two parts, leaving the tool name between them
                       ' unchecked.
                       Assert.Contains("Firmware is out of date! Newest version available is 1.8.2. Use ", shown)
                       Assert.Contains(" Firmware Updater tool to download and install new version.", shown)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Check_Firmware_without_the_service_shows_the_connection_message()
        Ui.Run(Sub()
                   ' No Service is started here, so nothing answers the client and the panel falls
                   ' back to the connection message.
                   Using bench As New Bench("1.8.2x")
                       Dim shown As String = Ui.Answering(Sub() bench.Panel.Check_For_Updates_Button.PerformClick(), DialogResult.OK).Single
                       Assert.Contains("Please verify your computer is connected to the internet before checking again.", shown)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub GetFile_returns_the_firmware_file()
        ' The client is made without arguments, so it takes its endpoint from configuration, the
        ' same address that Service listens on.
        Using server = Service(), client As New VPFirmwareServiceSoapClient
            ' The service sends the file as base64 in the SOAP body; the client hands back decoded
            ' bytes, which must equal the file on disk byte for byte.
            Assert.Equal(File.ReadAllBytes(Path.Combine(Folder, "Command Valve", "1.8.2.hex")), client.GetFile("Command Valve", "1.8.2"))
        End Using
    End Sub

    <Theory>
    <InlineData("1.7.3", "1.8.2", True)>
    <InlineData("1.8.1", "1.8.2", True)>
    <InlineData("1.9.9", "2.0.0", True)>
    <InlineData("1.8.2", "1.8.2", False)>
    <InlineData("1.9.0", "1.8.2", False)>
    <InlineData("2.0.0", "1.9.0", False)>
    Public Sub Out_of_date_when_the_first_differing_part_is_older(valve As String, newest As String, expected As Boolean)
        Ui.Run(Sub()
                   Using panel As New IvalveControlForm
                       ' Is_Firmware_Out_Of_Date is private, so it is called by reflection; the
                       ' rows show the first differing part decides, as 1.9.9 against 2.0.0 is out
                       ' of date though 9 beats 0, and 1.9.0 against 1.8.2 is not though 0 loses
                       ' to 2.
                       Assert.Equal(expected, Ui.CallPrivate(panel, "Is_Firmware_Out_Of_Date", New IvalveControlForm.Version(valve), New IvalveControlForm.Version(newest)))
                   End Using
               End Sub)
    End Sub

    <Theory>
    <InlineData("1.7.0", True)>
    <InlineData("1.6.9", False)>
    <InlineData("3.0.0", True)>
    Public Sub Updater_tool_serves_firmware_from_1_7_on(valve As String, expected As Boolean)
        Ui.Run(Sub()
                   Using panel As New IvalveControlForm
                       ' The rows bracket the cut at 1.7.0: 1.7.0 itself can be updated, 1.6.9
                       ' just below cannot, and a far later 3.0.0 still can.
                       Assert.Equal(expected, Ui.CallPrivate(panel, "Can_Firmware_Be_Updated", New IvalveControlForm.Version(valve)))
                   End Using
               End Sub)
    End Sub
End Class
