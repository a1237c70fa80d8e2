Imports ValveSimulator

''' <summary>
''' Simulated valves plugged in on /dev/ttyUSB50, 51, ..., then the main window started as the
''' program starts it.
''' </summary>
Friend Class Bench
    Implements IDisposable

    Public ReadOnly Valves As New List(Of SimulatedValve)
    Public ReadOnly Main As New mainForm

    ''' <summary>One valve for each firmware version reply.</summary>
    Sub New(ParamArray firmware As String())
        Me.New(firmware.Select(Function(version, index) Valve(index, version)).ToArray)
    End Sub

    Sub New(ParamArray valves As SimulatedValve())
        Me.Valves.AddRange(valves)
        For Each v In valves
            v.Start()
        Next
        Main.Show()
    End Sub

    Shared Function Valve(index As Integer, firmware As String, Optional errorCode As Integer = 0, Optional warningBits As Integer = 0) As SimulatedValve
        Return New SimulatedValve(Port(index), firmware, "P108389", "SN-" & index, errorCode, warningBits)
    End Function

    Shared Function Port(index As Integer) As String
        Return "/dev/ttyUSB" & (50 + index)
    End Function

    Function Panels() As List(Of IvalveControlForm)
        Return Main.TableLayoutPanel1.Controls.OfType(Of IvalveControlForm).ToList
    End Function

    ''' <summary>The panel of the first valve.</summary>
    Function Panel() As IvalveControlForm
        Return Panels.Single(Function(p) p.COM_Port_TextBox.Text = Port(0))
    End Function

    ''' <summary>Ends a valve's simulator, as pulling its cable does.</summary>
    Sub Unplug(index As Integer)
        Dim v As SimulatedValve = Valves.Single(Function(x) x.Port = Port(index))
        Valves.Remove(v)
        v.Dispose()
    End Sub

    ''' <summary>Types a command into the panel and sends it with Enter, as a user does.</summary>
    Shared Function Typed(panel As IvalveControlForm, command As String) As String
        panel.Serial_Command_TextBox.Text = command
        Ui.Raise(panel.Serial_Command_TextBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Return panel.ReturnTextBox.Text
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        For Each v In Valves
            v.Dispose()
        Next
    End Sub
End Class
