' Main window that probes every serial port for valves, builds one control per responding valve
' and lays the controls out in a table panel. Load and the connect menu item run the same
' scan-then-connect path. Disconnecting, or the timer once the last valve drops, tears everything
' down. ValveControlList and the panel's controls are kept in step: a control joins both only when
' its valve reports connected, and leaves both together.
Imports System.IO.Ports

Public Class mainForm

    Private ValveControlList As New List(Of IvalveControlForm)

    ''' <summary>
    ''' AutoSize shrinks the form to its contents. Mono's Windows Forms does not hold it at
    ''' MinimumSize while doing so, as .NET does, so with no panel the window would collapse.
    ''' </summary>
    Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
        ' When MinimumSize is 0 on an axis, Math.Max returns the requested size, so that axis is
        ' not clamped.
        MyBase.SetBoundsCore(x, y, Math.Max(width, MinimumSize.Width), Math.Max(height, MinimumSize.Height), specified)
    End Sub

    Private Sub mainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The panel stays hidden until Connect_To_Valves adds at least one valve control.
        TableLayoutPanel1.Visible = False

        Dim open_valve_ports As List(Of String) = Find_Valves()
        Connect_To_Valves(open_valve_ports)
        Me.Text = "DirectVac II " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
    End Sub

    Private Sub Disconnect_Valves()
        Timer1.Stop()
        StatusLabel.Text = "Disconnected. Press connect to reconnect."
        TableLayoutPanel1.Visible = False
        ' The panel is emptied first, and each control is then disconnected and disposed through
        ' the list; clearing the list last leaves both empty for the next connect.
        TableLayoutPanel1.Controls.Clear()
        For Each Valv As IvalveControlForm In ValveControlList
            Valv.Disconnect_Valve()
            Valv.Dispose()
        Next
        ValveControlList.Clear()
    End Sub

    Private Sub Connect_To_Valves(open_valve_ports As List(Of String))
        For Each port As String In open_valve_ports
            Dim this_valve As New IvalveControlForm
            this_valve.SerialPort1.PortName = port
            ' A port that answered the scan can still fail to connect here, and such a control is
            ' left out of both the list and the panel.
            this_valve.ConnectToValve(False)
            If this_valve.Valve_Connected Then
                ValveControlList.Add(this_valve)
                TableLayoutPanel1.Controls.Add(this_valve)
            End If
        Next
        For Each ctrl In TableLayoutPanel1.Controls
            ctrl.Show()
        Next

        If TableLayoutPanel1.Controls.Count > 0 Then
            TableLayoutPanel1.Visible = True
        Else
            StatusLabel.Text = "Please attach your CommandValve(s) to the computer via USB and press connect."
        End If
        ' The timer starts even when no valve was found; its tick then has nothing to remove.
        Timer1.Start()

    End Sub

    Private Function Find_Valves() As List(Of String)
        Dim open_valve_ports As New List(Of String)

        Me.Cursor = Cursors.WaitCursor
        StatusLabel.Text = "Connecting to CommandValve(s)... Please Wait."
        Dim portnames As Array = SerialPort.GetPortNames() 'stores all COM ports in an array

        ' Find all open valves and add their ports to a collection.
        For Each portname In portnames
            Try
                ' Skips a name already accepted, so a port listed twice is probed only once.
                If open_valve_ports.Contains(portname.ToString) = False Then
                    ' The form's single SerialPort1 is reused for every probe, and it is closed
                    ' after each one because PortName cannot be changed while the port is open.
                    SerialPort1.PortName = portname
                    SerialPort1.Open() 'try to open port.
                    SerialPort1.Write("pos" & vbLf)
                    ' Any non-empty reply to pos marks the port as a valve. An exception from
                    ' opening, writing or reading goes to the Catch, which closes the port and
                    ' moves on.
                    Dim value As String = SerialPort1.ReadLine.TrimEnd(vbCr)
                    If value <> "" Then
                        open_valve_ports.Add(portname.ToString)
                    End If
                    SerialPort1.Close()
                End If
            Catch ex As Exception
                SerialPort1.Close()
            End Try
        Next
        Me.Cursor = Cursors.Default

        Return open_valve_ports
    End Function

    Private Sub ConnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectToolStripMenuItem.Click
        ' Existing controls are torn down first so a reconnect cannot duplicate valves or hold
        ' ports the scan needs to open.
        Disconnect_Valves()
        Dim open_valve_ports As List(Of String) = Find_Valves()
        Connect_To_Valves(open_valve_ports)
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisconnectToolStripMenuItem.Click
        Disconnect_Valves()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Dropped valves are gathered first, because removing from ValveControlList inside its own
        ' For Each would throw.
        Dim toRemove As New List(Of IvalveControlForm)
        For Each Valv In ValveControlList
            If Valv.Valve_Connected = False Then
                toRemove.Add(Valv)
            End If
        Next

        For Each Wasted In toRemove
            ValveControlList.Remove(Wasted)
            TableLayoutPanel1.Controls.Remove(Wasted)
            Wasted.Dispose()
            ' The loop pass that empties the list calls Disconnect_Valves, which stops the timer
            ' and shows the reconnect prompt.
            If ValveControlList.Count = 0 Then
                Disconnect_Valves()
            End If
        Next
    End Sub

    Private Sub ManualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualToolStripMenuItem.Click
        Dim Manual_url As String = "www.valve-vendor.example/files/manuals/CommandValve_Generation_II_User_Manual.pdf"
        Try
            ' A failure to launch the default handler is shown in a message box instead of
            ' propagating.
            System.Diagnostics.Process.Start(Manual_url)
        Catch ex As Exception
            MsgBox("Could not open DirectVac II Manual.")
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem1.Click
        Dim ab As New AboutPagevb
        ab.StartPosition = FormStartPosition.CenterScreen
        ' Modal: the main form waits until the about window closes.
        ab.ShowDialog()
    End Sub
End Class
