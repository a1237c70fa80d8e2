Imports System.Drawing

''' <summary>The valve jobs, through mainForm and its panels, against simulated valves.</summary>
Public Class ValveTests

    <Fact>
    Public Sub Start_shows_one_panel_per_valve()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x", "1.7.3")
                       Assert.True(bench.Main.TableLayoutPanel1.Visible)
                       ' Ports are sorted before comparing, so the order in which the panels were
                       ' created does not matter, only that each of the two valves got exactly one
                       ' panel.
                       Assert.Equal({Bench.Port(0), Bench.Port(1)}, bench.Panels.Select(Function(p) p.COM_Port_TextBox.Text).OrderBy(Function(s) s))
                       Assert.All(bench.Panels, Sub(p) Assert.True(p.Valve_Connected))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Disconnect_closes_the_valves_and_Connect_finds_them_again()
        Ui.Run(Sub()
                   ' A single firmware string gives one valve, so bench.Panel is expected to stand
                   ' for that valve's only panel throughout this test.
                   Using bench As New Bench("1.8.2x")
                       Dim first As IvalveControlForm = bench.Panel
                       ' Disconnecting clears every panel and sets the status text; the old panel
                       ' object stays reachable through first, so its Valve_Connected flag can
                       ' still be checked.
                       bench.Main.DisconnectToolStripMenuItem.PerformClick()
                       Assert.Equal("Disconnected. Press connect to reconnect.", bench.Main.StatusLabel.Text)
                       Assert.Empty(bench.Panels)
                       Assert.False(first.Valve_Connected)
                       bench.Main.ConnectToolStripMenuItem.PerformClick()
                       Assert.True(bench.Panel.Valve_Connected)
                       ' Connect builds a new panel rather than reviving the old one, which
                       ' NotSame proves.
                       Assert.NotSame(first, bench.Panel)
                       ' A panel whose valve dropped out: Retry then Abort gives up, and once the
                       ' valve is back the same panel connects again.
                       Using panel As New IvalveControlForm
                           ' This panel is made outside mainForm and pointed at the first valve's
                           ' port by hand, so it reconnects on its own rather than through the
                           ' main form's Connect.
                           panel.SerialPort1.PortName = Bench.Port(0)
                           Assert.True(panel.ConnectToValve(False))
                           bench.Unplug(0)
                           Ui.WaitFor(Function() Not panel.Valve_Connected, "the dead valve to be disconnected")
                           Dim connected As Boolean = True
                           ' Two answers are supplied and two entries are expected back, so the
                           ' reconnect must ask twice: Retry leads to a second failed attempt and
                           ' Abort ends it, leaving the result False.
                           Assert.Equal(2, Ui.Answering(Sub() connected = panel.ConnectToValve(True), DialogResult.Retry, DialogResult.Abort).Count)
                           Assert.False(connected)
                           ' A new valve with the same firmware is added at index 0 and started,
                           ' and this same panel, not a new one, must then connect to it again.
                           bench.Valves.Add(Bench.Valve(0, "1.8.2x"))
                           bench.Valves(0).Start()
                           Assert.True(panel.ConnectToValve(False))
                       End Using
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Unplugged_valve_loses_its_panel_and_the_last_one_shows_disconnected()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x", "1.8.2x")
                       bench.Unplug(1)
                       ' Unplugging the second valve removes only its own panel; the first panel
                       ' must stay connected.
                       Ui.WaitFor(Function() bench.Panels.Count = 1, "the unplugged valve's panel to go")
                       Assert.True(bench.Panel.Valve_Connected)
                       bench.Unplug(0)
                       Ui.WaitFor(Function() bench.Panels.Count = 0, "the last panel to go")
                       ' The disconnected status text appears only once the last panel has gone.
                       Assert.Equal("Disconnected. Press connect to reconnect.", bench.Main.StatusLabel.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Panel_shows_the_valve_and_its_settings_on_connect()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       ' These values come from what the simulated valve reports on connect; the
                       ' firmware box is trimmed because its text may carry padding around
                       ' "1.8.2x".
                       Assert.Equal("P108389", panel.Part_Number_TextBox.Text)
                       Assert.Equal("Type: KF-25", panel.ValveTypeLabel.Text)
                       Assert.Equal("SN-0", panel.Lot_Number_TextBox.Text)
                       Assert.Equal("1.8.2x", panel.Firmware_TextBox.Text.Trim)
                       Assert.Equal("0", panel.After_Home_Angle_TextBox.Text)
                       Assert.Equal("0", panel.HomeOffset_TextBox.Text)
                       ' Button colours show each setting's state: LightGreen marks the button
                       ' whose state is active and LightCoral the other, so Home on Start starts
                       ' on while Echo and Slow start off.
                       Assert.Equal(Color.LightGreen, panel.Home_On_Button.BackColor)
                       Assert.Equal(Color.LightCoral, panel.Echo_Off_Button.BackColor)
                       Assert.Equal(Color.LightCoral, panel.Slow_Off_Button.BackColor)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Live_poll_shows_angle_temperature_current_and_status_with_icons()
        Ui.Run(Sub()
                   Using bench As New Bench(Bench.Valve(0, "1.8.2x", errorCode:=7, warningBits:=9))
                       Dim panel As IvalveControlForm = bench.Panel
                       panel.OpenButton.PerformClick()
                       ' The readings are checked only after the open finishes, because the live
                       ' poll fills them in while and after the valve moves.
                       Ui.WaitFor(Function() panel.TrueAngleTextBox.Text = "90", "the valve to open")
                       Assert.EndsWith("°C", panel.Temp_TextBox.Text)
                       ' The max current keeps the peak seen during the move, 0.45A, while the
                       ' live current falls back to the idle 0.05A a little later, hence the wait.
                       Assert.Equal("0.45A", panel.Max_Current_TextBox.Text)
                       Ui.WaitFor(Function() panel.Current_TextBox.Text = "0.05A", "the idle current")
                       Assert.Equal("7", panel.Error_TextBox.Text)
                       Assert.Equal("9", panel.Warning_TextBox.Text)
                       ' The warning bits 9 split as 8 plus 1, so two warning lines follow the
                       ' error line, the higher bit first, each ending in vbLf.
                       Assert.Equal("Error 7: Motor stalled opening." & vbLf &
                                    "Warning 8: Valve has not been homed during this power cycle. Positional accuracy may be decreased." & vbLf &
                                    "Warning 1: Valve required excessive power to open during home cycle." & vbLf, panel.WarningTextLabel.Text)
                       Assert.True(panel.ErrorPictureBox.Visible)
                       Assert.True(panel.WarningPictureBox.Visible)
                       ' Clicking the warning icon jumps to the Status tab, where these details
                       ' are shown.
                       Ui.Raise(panel.WarningPictureBox, "OnClick", EventArgs.Empty)
                       Assert.Same(panel.StatusTabPage, panel.TabControl1.SelectedTab)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Moving_with_target_box_Go_slider_Open_Close_Home_and_held_plus_minus()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       ' Each move is confirmed by waiting for the angle the valve reports, not
                       ' for the text box the user typed into.
                       Dim reaches = Sub(angle As String) Ui.WaitFor(Function() panel.TrueAngleTextBox.Text = angle, "the valve to reach " & angle)
                       panel.PosTextbox.Text = "30"
                       ' ChrW(13) is the Enter key, so pressing Enter in the target box moves the
                       ' valve just as the Go button does.
                       Ui.Raise(panel.PosTextbox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                       reaches("30")
                       panel.PosTextbox.Text = "45"
                       panel.Go_Button.PerformClick()
                       reaches("45")
                       ' Setting Value alone does not raise a ScrollBar's Scroll event, so
                       ' OnScroll is raised by hand to act as a user drag.
                       panel.AngScrollBar.Value = 60
                       Ui.Raise(panel.AngScrollBar, "OnScroll", EventArgs.Empty)
                       reaches("60")
                       panel.OpenButton.PerformClick()
                       reaches("90")
                       panel.CloseButton.PerformClick()
                       reaches("0")
                       ' The after-home angle is set with a typed command, so Home ends at 20
                       ' rather than 0 and the target box follows it.
                       Bench.Typed(panel, "after-home 20")
                       panel.HomeButton.PerformClick()
                       reaches("20")
                       Assert.Equal("20", panel.PosTextbox.Text)
                       ' Held for 0.6 s, each button repeats its step after the first.
                       For Each button In {panel.Plus_Button, panel.Minus_Button}
                           Dim before As Integer = CInt(panel.PosTextbox.Text)
                           ' The button is held down for 600 ms and then released; a single step
                           ' would change the target by 1, so the lower bound of 2 proves that
                           ' holding repeats the step.
                           Ui.Raise(button, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                           Ui.Pump(600)
                           Ui.Raise(button, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                           ' The range 2 to 10 allows for timer jitter in how many repeats fit
                           ' into the hold.
                           Assert.InRange(Math.Abs(CInt(panel.PosTextbox.Text) - before), 2, 10)
                           ' Waiting for the valve to reach the new target lets the next button
                           ' start from a settled position.
                           reaches(panel.PosTextbox.Text)
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub After_Home_and_Home_Offset_update_with_confirmation_and_read_back()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       panel.TabControl1.SelectedTab = panel.ParametersTabPage
                       panel.After_Home_Angle_TextBox.Text = "40"
                       ' One confirmation is answered Yes, and the box must then show the value
                       ' read back from the valve.
                       Assert.Single(Ui.Answering(Sub() panel.Home_Angle_Update_Button.PerformClick(), DialogResult.Yes))
                       Assert.Equal("40", panel.After_Home_Angle_TextBox.Text)
                       ' The typed read-back checks that the valve itself stored 40, not just that
                       ' the box kept the text.
                       Assert.Equal("40", Bench.Typed(panel, "angle-home"))
                       panel.HomeOffset_TextBox.Text = "12"
                       ' Enter in the home offset box starts the same confirmed update as its
                       ' button.
                       Assert.Single(Ui.Answering(Sub() Ui.Raise(panel.HomeOffset_TextBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13))), DialogResult.Yes))
                       Assert.Equal("12", panel.HomeOffset_TextBox.Text)
                       Assert.Equal("12", Bench.Typed(panel, "homeoffset?"))
                       ' A valve that drops out leaves both updates without a reply.
                       bench.Unplug(0)
                       Ui.WaitFor(Function() Not panel.Valve_Connected, "the dead valve to be disconnected")
                       ' With the valve gone, each update still asks for confirmation once, and
                       ' Single proves no second dialog follows when the valve does not reply.
                       For Each box In {panel.After_Home_Angle_TextBox, panel.HomeOffset_TextBox}
                           box.Text = "5"
                           Assert.Single(Ui.Answering(Sub() Ui.Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13))), DialogResult.Yes))
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Rejected_After_Home_and_Home_Offset_entries_revert_with_a_message()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       panel.TabControl1.SelectedTab = panel.ParametersTabPage
                       Dim update = Sub() panel.Home_Angle_Update_Button.PerformClick()
                       ' Not a number: reverted at once.
                       panel.After_Home_Angle_TextBox.Text = "abc"
                       ' Text that is not a number fails before any confirmation, so the only
                       ' dialog is the invalid-value message, and the box reverts to the stored 0.
                       Assert.Contains("After Home Position of abc is invalid! Reverting to previous value.", Ui.Answering(update, DialogResult.OK).Single)
                       Assert.Equal("0", panel.After_Home_Angle_TextBox.Text)
                       ' Confirmed, but refused by the valve: the read-back differs.
                       panel.After_Home_Angle_TextBox.Text = "95"
                       ' Index 1 is taken because the first dialog is the Yes confirmation; the
                       ' invalid message comes second, after the valve's read-back did not match
                       ' 95.
                       Assert.Contains("After Home Position of 95 is invalid! Reverting to previous value.", Ui.Answering(update, DialogResult.Yes, DialogResult.OK)(1))
                       Assert.Equal("0", panel.After_Home_Angle_TextBox.Text)
                       ' Declined: the stored value comes back and nothing is sent.
                       panel.After_Home_Angle_TextBox.Text = "30"
                       ' Declining leaves just the confirmation dialog, with no error message.
                       Assert.Single(Ui.Answering(update, DialogResult.No))
                       Assert.Equal("0", panel.After_Home_Angle_TextBox.Text)
                       panel.HomeOffset_TextBox.Text = "x"
                       ' Home Offset follows the same rule as After Home: non-numeric input gives
                       ' only the invalid message and a revert to 0.
                       Assert.Contains("Home Offset of x is invalid! Reverting to previous value.", Ui.Answering(Sub() panel.HomeOffset_Update_Button.PerformClick(), DialogResult.OK).Single)
                       Assert.Equal("0", panel.HomeOffset_TextBox.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Echo_Slow_and_Home_on_Start_buttons_set_the_valve()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       panel.TabControl1.SelectedTab = panel.ParametersTabPage
                       panel.Echo_On_Button.PerformClick()
                       Assert.Equal(Color.LightGreen, panel.Echo_On_Button.BackColor)
                       ' Each setting is checked twice: by the button colour on the panel and by a
                       ' typed query to the valve.
                       Assert.Equal("1", Bench.Typed(panel, "echo?"))
                       panel.Echo_Off_Button.PerformClick()
                       Assert.Equal(Color.LightCoral, panel.Echo_Off_Button.BackColor)
                       Assert.Equal("0", Bench.Typed(panel, "echo?"))
                       panel.Slow_On_Button.PerformClick()
                       Assert.Equal(Color.LightGreen, panel.Slow_On_Button.BackColor)
                       ' Slow on sets the valve's speed value to 128 and Slow off sets it back to
                       ' 255.
                       Assert.Equal("128", Bench.Typed(panel, "gspd"))
                       panel.Slow_Off_Button.PerformClick()
                       Assert.Equal(Color.LightCoral, panel.Slow_Off_Button.BackColor)
                       Assert.Equal("255", Bench.Typed(panel, "gspd"))
                       ' Turning Home on Start off needs a Yes, whereas turning it on below asks
                       ' nothing, since no answers are supplied there.
                       Dim asked = Ui.Answering(Sub() panel.Home_Off_Button.PerformClick(), DialogResult.Yes)
                       Assert.Contains("Turning off Home On Start will disable valve homing on power on or reset!", asked.Single)
                       Assert.Equal(Color.LightCoral, panel.Home_Off_Button.BackColor)
                       Assert.Equal("0", Bench.Typed(panel, "homeonstart?"))
                       panel.Home_On_Button.PerformClick()
                       Assert.Equal(Color.LightGreen, panel.Home_On_Button.BackColor)
                       Assert.Equal("1", Bench.Typed(panel, "homeonstart?"))
                       ' Declining the question leaves Home on Start on.
                       Ui.Answering(Sub() panel.Home_Off_Button.PerformClick(), DialogResult.No)
                       Assert.Equal(Color.LightGreen, panel.Home_On_Button.BackColor)
                       Assert.Equal("1", Bench.Typed(panel, "homeonstart?"))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Clear_max_current_typed_command_with_reply_and_Clear()
        Ui.Run(Sub()
                   Using bench As New Bench("1.8.2x")
                       Dim panel As IvalveControlForm = bench.Panel
                       panel.OpenButton.PerformClick()
                       ' Both conditions are awaited because the 0.45A max current is recorded
                       ' only by a move.
                       Ui.WaitFor(Function() panel.TrueAngleTextBox.Text = "90" AndAlso panel.Max_Current_TextBox.Text = "0.45A", "the current of a move")
                       panel.TabControl1.SelectedTab = panel.StatusTabPage
                       panel.Current_Button.PerformClick()
                       ' Clearing shows "0" at once, and the next poll replaces it with the
                       ' valve's own max current of 0.05A.
                       Assert.Equal("0", panel.Max_Current_TextBox.Text)
                       Ui.WaitFor(Function() panel.Max_Current_TextBox.Text = "0.05A", "the valve's own max current after clearing")
                       panel.Serial_Command_TextBox.Text = "sn"
                       panel.Serial_Command_Button.PerformClick()
                       ' A typed command's reply goes to the return box and the command box is
                       ' emptied, ready for the next entry.
                       Assert.Equal("Serial Number: SN-0", panel.ReturnTextBox.Text)
                       Assert.Equal("", panel.Serial_Command_TextBox.Text)
                       ' Commands the valve does not know still get a text reply, which comes back
                       ' through the same path.
                       Assert.Equal("Unknown command: frobnicate", Bench.Typed(panel, "frobnicate"))
                       panel.Clear_Button.PerformClick()
                       Assert.Equal("", panel.ReturnTextBox.Text)
                   End Using
               End Sub)
    End Sub
End Class
