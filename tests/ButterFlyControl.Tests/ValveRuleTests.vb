Imports System.Drawing

''' <summary>The rules that the valve jobs rest on: firmware gates, status texts, speed and echo.</summary>
Public Class ValveRuleTests

    ''' <summary>
    ''' Each row gives the version reply and which control groups the panel enables; going down,
    ''' each row loses one more group, so 1.8.0 lacks only temperature and current and 1.6.0 has
    ''' none.
    ''' </summary>
    <Theory>
    <InlineData("1.8.2x", True, True, True, True, True)>
    <InlineData("1.8.0", True, True, True, True, False)>
    <InlineData("1.7.3", True, True, True, False, False)>
    <InlineData("1.7.2x", True, True, False, False, False)>
    <InlineData("1.7.0", True, False, False, False, False)>
    <InlineData("1.6.0", False, False, False, False, False)>
    Public Sub Firmware_enables_only_what_it_supports(firmware As String, incremental As Boolean, echo As Boolean, errors As Boolean, homeSettings As Boolean, tempAndCurrent As Boolean)
        Ui.Run(Sub()
                   ' The checks run straight after Bench returns, with no waiting, so they rely on
                   ' the panel having read the version while the main window was shown.
                   Using bench As New Bench(firmware)
                       Dim panel As IvalveControlForm = bench.Panel
                       Assert.Equal(incremental, panel.Plus_Button.Enabled)
                       Assert.Equal(incremental, panel.Minus_Button.Enabled)
                       Assert.Equal(echo, panel.Echo_On_Button.Enabled)
                       Assert.Equal(errors, panel.Error_TextBox.Enabled)
                       Assert.Equal(errors, panel.Warning_TextBox.Enabled)
                       Assert.Equal(homeSettings, panel.HomeOffset_TextBox.Enabled)
                       Assert.Equal(homeSettings, panel.Home_On_Button.Enabled)
                       Assert.Equal(tempAndCurrent, panel.Temp_TextBox.Enabled)
                       Assert.Equal(tempAndCurrent, panel.Current_Button.Enabled)
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Warning bits are split and listed highest first, so 22 = 16 + 4 + 2 gives three lines and
    ''' 160 = 128 + 32 gives two; a code or bit with no text of its own, as error 42 or warning 128,
    ''' reads Consult user manual, and each line ends with LF.
    ''' </summary>
    <Theory>
    <InlineData(0, 0, "")>
    <InlineData(3, 0, "Error 3: Homing failure. Valve failed to close." & vbLf)>
    <InlineData(42, 0, "Error 42: Consult user manual." & vbLf)>
    <InlineData(0, 22, "Warning 16: Valve has detected and corrected a position deviation." & vbLf & "Warning 4: Valve backlash value too high." & vbLf & "Warning 2: Valve required excessive power to close during home cycle." & vbLf)>
    <InlineData(10, 160, "Error 10: Motor over current limit." & vbLf & "Warning 128: Consult user manual." & vbLf & "Warning 32: Consult user manual." & vbLf)>
    Public Sub Status_tab_explains_error_code_and_each_warning_bit(errorCode As Integer, warningBits As Integer, expected As String)
        Ui.Run(Sub()
                   ' The simulator answers the error and warning commands with exactly these
                   ' numbers.
                   Using bench As New Bench(Bench.Valve(0, "1.8.2x", errorCode, warningBits))
                       Dim panel As IvalveControlForm = bench.Panel
                       Assert.Equal(expected, panel.WarningTextLabel.Text)
                       ' Icons and colours follow zero against nonzero for error and warning
                       ' separately.
                       Assert.Equal(errorCode <> 0, panel.ErrorPictureBox.Visible)
                       Assert.Equal(warningBits <> 0, panel.WarningPictureBox.Visible)
                       Assert.Equal(If(errorCode = 0, Color.LightGreen, Color.LightCoral), panel.Error_TextBox.BackColor)
                       Assert.Equal(If(warningBits = 0, Color.LightGreen, Color.SandyBrown), panel.Warning_TextBox.BackColor)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Speed_read_on_connect_is_slow_below_255()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       ' With echo off the simulator stores 254 as the speed and answers nothing;
                       ' reconnecting then reads it back with gspd, and any value below 255 counts
                       ' as slow.
                       Bench.Typed(bench.Panel, "spd 254")
                       bench.Main.ConnectToolStripMenuItem.PerformClick()
                       Assert.Equal(Color.LightGreen, bench.Panel.Slow_On_Button.BackColor)
                       Bench.Typed(bench.Panel, "spd 255")
                       bench.Main.ConnectToolStripMenuItem.PerformClick()
                       Assert.Equal(Color.LightCoral, bench.Panel.Slow_Off_Button.BackColor)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Echo_mode_replies_are_read_and_older_firmware_reads_it_from_stop()
        Ui.Run(Sub()
                   Using bench As New Bench("1.7.3")
                       bench.Panel.TabControl1.SelectedTab = bench.Panel.ParametersTabPage
                       bench.Panel.Echo_On_Button.PerformClick()
                       ' A move answers its echo code, which the panel reads so the next reply stays in step.
                       bench.Panel.PosTextbox.Text = "10"
                       bench.Panel.Go_Button.PerformClick()
                       ' With echo on the simulator answers a move with 0; the panel must read
                       ' that 0 here, or the later pn would get it instead of the part number.
                       Assert.Equal("0", bench.Panel.ReturnTextBox.Text)
                       Assert.Equal("P108389", Bench.Typed(bench.Panel, "pn"))
                       ' Firmware before 1.8.1 has no echo?, so reconnecting reads echo mode from stop.
                       bench.Main.ConnectToolStripMenuItem.PerformClick()
                       ' The simulator answers stop with 0 only in echo mode and with nothing
                       ' otherwise, so a reply to stop is what marks echo as on.
                       Assert.Equal(Color.LightGreen, bench.Panel.Echo_On_Button.BackColor)
                   End Using
               End Sub)
    End Sub
End Class
