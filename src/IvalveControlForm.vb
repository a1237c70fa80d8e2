Imports System.IO.Ports

''' <summary>
''' Child form that drives one valve over SerialPort1 with LF-terminated text commands, each
''' answered by a CR-terminated line. Every exchange is a blocking Write followed by ReadLine on the
''' UI thread, so a silent valve stalls the form for up to the 4000 ms ReadTimeout.
''' </summary>
Public Class IvalveControlForm

    ' -------------------  Global variables (Boo Hiss!)  -----------------------

    ' Valve image drawn rotated in PictureBox1.
    Dim PictureBox1Image As Bitmap

    Dim ValveAngle As String

    Dim cycle As Integer = 0
    Dim BadCycle As Integer = 0

    Dim CycleTime As Double = 0
    Dim HoIncr As Integer = 500
    Dim StallCounter As Integer = 0

    Dim OpenCloseMode As Boolean

    Public Valve_Connected As Boolean = False

    Dim enableHome As Boolean
    Dim enableReturn As Boolean

    'Feature support checks
    Dim supports_Echo As Boolean ' if firmware version < 1.7.2, echo is not supported
    Dim supports_Spd As Boolean = False ' if firmware version < 1.7.1, spd is not supported
    Dim supports_Incremental As Boolean ' if firmware version < 1.7.0, incremental Plus_Button/Minus_Button movements are not supported
    Dim supports_Reset As Boolean
    Dim supports_HomeOffset As Boolean ' if firmware version < 1.8.0, Home offset isn't supported
    Dim supports_HomeOnStart As Boolean ' if firmware version < 1.8.0, Home On Start isn't supported
    Dim supports_Temp As Boolean ' if firmware version < 1.8.2, Onboard temp isn't supported
    Dim supports_Current As Boolean ' if firmware version < 1.8.2, Current status isn't supported
    Dim supports_Errors As Boolean ' if firmware version < 1.7.3, error/warning messages aren't supported

    ' Timer variables for incremental +/- buttons
    Dim PlusButtonDown As Boolean
    Dim MinusButtonDown As Boolean
    Dim MouseDownTicks As Integer

    ' The following hold other values read from the CYNOLORCon connected to the valve
    Dim ValvePNumber As String
    Dim ValveLotNumber As String
    Dim ValveFirmwareVersion As Version
    Dim NewestFirmwareVersion As Version
    Dim Form_Updating_Scrollbar As Boolean = False

    Public Property HomeAngle As Single
        Get
            Return _HomeAngle
        End Get
        Set(ByVal value As Single)
            If _HomeAngle <> value Then
                _HomeAngle = value
            End If
            ' The box is written even when the value is unchanged. Reading the stored value back
            ' from the valve through this setter therefore always restores the box after a
            ' rejected edit.
            After_Home_Angle_TextBox.Text = HomeAngle.ToString
        End Set
    End Property
    Public Property HomeOffset As Double
        Get
            Return _HomeOffset
        End Get
        Set(ByVal value As Double)
            If _HomeOffset <> value Then
                _HomeOffset = value
            End If
            HomeOffset_TextBox.Text = HomeOffset.ToString
        End Set
    End Property
    Public Property Echo As Boolean
        Get
            Return _Echo
        End Get
        Set(ByVal value As Boolean)
            ' Echo_mode_change runs only on a change. Callers that need the buttons repainted
            ' after supports_Echo changes call it themselves.
            If Echo <> value Then
                _Echo = value
                Echo_mode_change()
            End If
        End Set
    End Property
    Public Property HomeonStart As Boolean
        Get
            Return _HomeonStart
        End Get
        Set(ByVal value As Boolean)
            If HomeonStart <> value Then
                _HomeonStart = value
                Home_mode_change()
            End If
        End Set
    End Property

    Public Property CommandAngle As Single
        Get
            Return _CommandAngle
        End Get
        Set(ByVal value As Single)
            ' The clamp keeps AngScrollBar.Value inside the TrackBar's 0 to 90 range, where an
            ' out-of-range value throws. For example, 95 is stored as 90 and -3 as 0. The starting
            ' value of -1 makes the first assignment of 0 still refresh the text box.
            If _CommandAngle <> value Then
                value = Math.Min(90, Math.Max(0, value))
                _CommandAngle = value
                PosTextbox.Text = value.ToString
                AngScrollBar.Value = CInt(CommandAngle)
            End If
        End Set
    End Property
    Public Property IsSlow As Boolean
        Get
            Return _IsSlow
        End Get
        Set(ByVal value As Boolean)
            If _IsSlow <> value Then
                _IsSlow = value
                Spd_mode_change()
            End If
        End Set
    End Property
    ' --------------------------------------------------------------------------

    Public Class Version
        Public major As Integer
        Public minor As Integer
        Public build As Integer
        Public friendlyversion As String

        ''' <summary>
        ''' Expects at least three dot-separated numeric parts once the "Ver. " prefix and the fixed
        ''' trailer are removed. The string parts are converted to Integer implicitly. Fewer parts
        ''' or non-numeric parts throw. During connection that exception lands in ConnectToValve's
        ''' handler.
        ''' </summary>
        Public Sub New(ByVal input As String)
            friendlyversion = input.Replace("Ver. ", "")
            friendlyversion = friendlyversion.Replace(", created by Ideal Vacuum Products LLC.", "")
            Dim tokens As String() = friendlyversion.Split(".")
            major = tokens(0)
            minor = tokens(1)
            build = tokens(2)
        End Sub

        ' Less than/greater than operators
        Public Shared Operator <=(ByVal lhs As Version, ByVal rhs As Version) As Boolean
            ' Compares major, then minor, then build, and only the first part that differs
            ' decides. Example: 1.7.3 <= 1.8.0 is True because minor 7 < 8 decides before build is
            ' looked at.
            Dim comp As Integer = lhs.major.CompareTo(rhs.major)
            If (comp = 0) Then
                comp = lhs.minor.CompareTo(rhs.minor)
                If (comp = 0) Then
                    comp = lhs.build.CompareTo(rhs.build)
                End If
            End If
            If (comp > 0) Then
                Return False
            Else
                Return True
            End If
        End Operator
        Public Shared Operator >=(ByVal lhs As Version, ByVal rhs As Version) As Boolean
            ' >= is <= with the operands swapped, so equal versions satisfy both.
            Return rhs <= lhs
        End Operator

        ' Equals and not equals operators
        Public Shared Operator =(ByVal lhs As Version, ByVal rhs As Version)
            If (lhs.major.CompareTo(rhs.major) = 0) Then
                If (lhs.minor.CompareTo(rhs.minor) = 0) Then
                    If (lhs.build.CompareTo(rhs.build) = 0) Then
                        Return True
                    End If
                End If
            End If
            Return False
        End Operator
        Public Shared Operator <>(ByVal lhs As Version, ByVal rhs As Version)
            Return Not (lhs = rhs)
        End Operator

        Public Overrides Function ToString() As String
            Return String.Format("{0}.{1}.{2}", major, minor, build)
        End Function
    End Class

    ' Private members for properties
    Private _HomeAngle As Single = -1
    Private _HomeOffset As Double = 0
    Private _Echo As Boolean
    Private _HomeonStart As Boolean
    Private _CommandAngle As Single = -1
    Private _IsSlow As Boolean
    Private AngleIncrement As Decimal = Nothing
    Private Ascending As Boolean = True

    ''' <summary>
    ''' TopLevel is turned off so the form can be hosted inside another control.
    ''' </summary>
    Sub New()
        ' Required call to initialize components.
        Me.InitializeComponent()
        ' Model form as a child form.
        Me.TopLevel = False
    End Sub

    ' It's a good idea to keep any code that applies to multiple Subs, or events in general,
    ' separate. This way If the other forms need to access your valve controls, the code
    ' will be easier to adapt (And you can move it to .vb modules if necessary).


    ' IvalveControlForm_Load code used to set up runtime objects, such as the valve image.
    Private Sub IvalveControlForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' This is a good place to instantiate, and set members of, new objects.
        PictureBox1Image = My.Resources.ButterflyGraphic

        ' Make the valve image background transparent:
        ' Read the color of the first pixel, and use that color as transparent.
        Dim clr As Color = PictureBox1Image.GetPixel(1, 1)
        ' MakeTransparent clears every pixel of that exact colour in the bitmap, not only the
        ' background.
        PictureBox1Image.MakeTransparent(clr)

    End Sub

    ''' <summary>
    ''' Maps a part number to the type shown on the Information tab. Any other value, including an
    ''' empty reply, shows Type: Unknown.
    ''' </summary>
    Private Function ReadValveLabel(ByVal sNum As String) As String
        Select Case sNum
            Case "P108390"
                Return "Type: KF-16"
            Case "P108389"
                Return "Type: KF-25"
            Case "P108388"
                Return "Type: KF-40"
            Case "P108185"
                Return "Type: KF-50"

            Case "P108517"
                Return "Type: CF-1.33"
            Case "P108436"
                Return "Type: CF-2.125"
            Case "P108437"
                Return "Type: CF-2.75"
            Case "P108438"
                Return "Type: CF-3.375"
            Case Else
                Return "Type: Unknown"
        End Select
    End Function

    ' InitializeValve
    ' Reads the valve's position, identification, firmware version and settings,
    ' and enables the controls for the features the firmware supports.
    Private Sub InitializeValve()
        ' The position request is the first exchange after the port opens. Any exception in this
        ' method, including a ReadLine timeout, propagates to ConnectToValve, which disconnects.
        SerialPort1.Write("pos" & Chr(10))

        ' Initialize the Valve position
        ValveAngle = SerialPort1.ReadLine.TrimEnd(Chr(13))

        ' Update the goal angle from the valve's position. TryParse writes through the
        ' CommandAngle setter, so a non-numeric position reply sets the goal to 0.
        Single.TryParse(ValveAngle, CommandAngle)

        'Read Com Port
        COM_Port_TextBox.Text = SerialPort1.PortName

        'Read Part Number
        SerialPort1.Write("pn" & Chr(10))
        ValvePNumber = SerialPort1.ReadLine().TrimEnd(Chr(13))
        Part_Number_TextBox.Text = ValvePNumber

        ' Adds the type of valve to the Description String
        ValveTypeLabel.Text = ReadValveLabel(ValvePNumber)

        'Read Serial Number
        SerialPort1.Write("sn" & Chr(10))
        ValveLotNumber = SerialPort1.ReadLine().TrimEnd(Chr(13))
        ValveLotNumber = ValveLotNumber.Replace("Serial Number: ", "")
        Lot_Number_TextBox.Text = ValveLotNumber

        'Read Version Number
        SerialPort1.Write("version" & Chr(10))
        Dim VersionNumber As String = SerialPort1.ReadLine() ' VERSIONS AFTER 1.7.1 ADD AN x TO THE END OF VERSION NUMBERS. EX: 1.8.2x
        ' Strips the trailing x and carriage return before parsing, so "1.8.2x" followed by CR
        ' becomes "1.8.2". The text box shows the untrimmed reply.
        ValveFirmwareVersion = New Version(VersionNumber.TrimEnd("x"c, Chr(13)))
        Firmware_TextBox.Text = VersionNumber

        ' Firmware 1.8.1 and later report the echo state directly. Older firmware is sent stop and
        ' one line is awaited, and a reply of "0" is taken as echo on. If nothing arrives within
        ' ReadTimeout, the exception leaves echo off, so connecting to such a valve can pause for
        ' up to four seconds.
        If ValveFirmwareVersion >= New Version("1.8.1") Then
            SerialPort1.Write("echo?" & Chr(10))
            Dim Value As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
            If Value = "1" Then
                Echo = True
            Else
                Echo = False
            End If
        Else
            ' The opening text will have been sent, so read it and disregard.
            SerialPort1.Write("stop" & Chr(10))
            Try
                Dim opening = SerialPort1.ReadLine.TrimEnd(Chr(13))
                If opening = "0" Then
                    Echo = True
                End If
            Catch ex As Exception
                Echo = False
            End Try
        End If
        OpenButton.Enabled = True
        CloseButton.Enabled = True
        PictureBox1.Invalidate()

        'Read Home Angle
        SerialPort1.Write("angle-home" & Chr(10))
        Dim Value1 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
        ' Writing through the HomeAngle setter also fills After_Home_Angle_TextBox.
        Single.TryParse(Value1, HomeAngle)

        supports_HomeOffset = (ValveFirmwareVersion >= New Version("1.8.0"))
        If supports_HomeOffset = True Then
            ' Read Home Offset
            SerialPort1.Write("homeoffset?" & Chr(10))
            Dim Value0 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
            Double.TryParse(Value0, HomeOffset)
        Else
            HomeOffset_TextBox.Enabled = supports_HomeOffset
            HomeOffset_Update_Button.Enabled = supports_HomeOffset
            HomeOffsetLabel.Enabled = supports_HomeOffset
        End If

        supports_HomeOnStart = (ValveFirmwareVersion >= New Version("1.8.0"))
        If supports_HomeOnStart = True Then
            ' Read if Home On Start is enabled.
            SerialPort1.Write("homeonstart?" & Chr(10))
            Dim Value2 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
            HomeonStart = CBool(Value2)
            ' The HomeonStart setter repaints only on a change, so this call covers a valve whose
            ' setting equals the form's current value.
            Home_mode_change()
        Else
            HomeOnStartLabel.Enabled = supports_HomeOnStart
            Home_On_Button.Enabled = supports_HomeOnStart
            Home_Off_Button.Enabled = supports_HomeOnStart
            Home_On_Button.BackColor = System.Drawing.Color.DarkGray
            Home_Off_Button.BackColor = System.Drawing.Color.DarkGray
        End If

        'Check for Echo Mode Feature
        supports_Echo = (ValveFirmwareVersion >= New Version("1.7.2"))
        Echo_On_Button.Enabled = supports_Echo
        Echo_Off_Button.Enabled = supports_Echo
        Echo_Label.Enabled = supports_Echo
        If supports_Echo = False Then
            Echo_Off_Button.BackColor = System.Drawing.Color.DarkGray
            Echo_On_Button.BackColor = System.Drawing.Color.DarkGray
        End If
        ' Echo was assigned above before supports_Echo was set, and its setter skips repainting
        ' when the value did not change. The buttons are repainted here once support is known.
        Echo_mode_change()

        supports_Errors = (ValveFirmwareVersion >= New Version("1.7.3"))
        If supports_Errors = True Then
            Get_Errors()
        Else
            Warning_TextBox.BackColor = System.Drawing.Color.DarkGray
            Error_TextBox.BackColor = System.Drawing.Color.DarkGray
        End If
        WarningLabel.Enabled = supports_Errors
        ErrorLabel.Enabled = supports_Errors
        Warning_TextBox.Enabled = supports_Errors
        Error_TextBox.Enabled = supports_Errors

        supports_Temp = (ValveFirmwareVersion >= New Version("1.8.2"))
        If supports_Temp = False Then
            Temp_Label.Enabled = False
            Temp_TextBox.Enabled = False
        End If

        ' Temperature and current share the 1.8.2 threshold, so current support copies the
        ' temperature check.
        supports_Current = supports_Temp
        If supports_Current = False Then
            Current_TextBox.Enabled = False
            Max_Current_TextBox.Enabled = False
            Current_Label.Enabled = False
            Max_Current_Label.Enabled = False
            Current_Button.Enabled = False
        End If

        ' Check for Slow Mode Feature
        supports_Spd = (ValveFirmwareVersion >= New Version("1.7.1"))
        ' Find out if the connected valve is slow. This will set the slow mode buttons.
        Dim spd_return As String
        Dim slow_value As UInteger

        SerialPort1.Write("gspd" & Chr(10))
        ' Trim the cr off before looking for digits.
        spd_return = SerialPort1.ReadLine.TrimEnd(Chr(13))

        ' A reply that fails to parse leaves slow_value at 0, which counts as slow. Only exactly
        ' 255 means normal speed; 128, for example, is slow.
        UInteger.TryParse(spd_return, slow_value)
        ' If 255, it is in norm mode (not-slow mode)
        If slow_value = &HFF Then
            IsSlow = False
        Else
            IsSlow = True
        End If
        ' Repaints even when IsSlow already held the value read from the valve.
        Spd_mode_change()

        'Check fo Incremental Move Feature
        supports_Incremental = (ValveFirmwareVersion >= New Version("1.7.0"))
        Plus_Button.Enabled = supports_Incremental
        Minus_Button.Enabled = supports_Incremental

        ' Reached only after every exchange above succeeded.
        Valve_Connected = True
    End Sub

    ' -------------------------------------------------------------------------------
    ' Connect And Disconnect Valve
    ' Subs For connection and disconnection of the valve

    Function ConnectToValve(ByVal ErrorMessage As Boolean) As Boolean
        ' The order is open, read the valve's state, then start polling, so Timer1 never polls
        ' before that state has been read.
        Try
            SerialPort1.Open()
            InitializeValve()
            Timer1.Start()
        Catch ex As Exception
            Dim Response As Integer
            Disconnect_Valve()

            ' This will give the user the option to retry connecting to the
            ' valve if it failed to connect. This is especially useful if the
            ' user is using a virtual serial port such as bluetooth.

            If ErrorMessage = True Then
                Response = MessageBox.Show("Connection to valve through USB failed.", "Connection Failed", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Exclamation)
                If Response = DialogResult.Ignore Then
                    ' If Ignore is clicked this function is exited, however first the controls are disabled.
                    ValveAngle = "0"
                    OpenButton.Enabled = False
                    CloseButton.Enabled = False
                    PictureBox1.Invalidate()
                    Me.Visible = True
                    Return False
                ElseIf Response = DialogResult.Retry Then
                    Return ConnectToValve(ErrorMessage)
                End If
                ' Abort gives up without a connection.
                Return False
            Else
                Return False
            End If

        End Try
        Return True
    End Function

    Sub Disconnect_Valve()
        ' Called from several failure paths, so a port that is already closed is left alone.
        Valve_Connected = False
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
            ' The port object is kept, so ConnectToValve can open it again. The closed-port checks
            ' in Send_User_Command and Timer1_Tick skip all further serial work.
            Timer1.Stop()
        End If
    End Sub

    ' Delegate Controls
    ' These sub run when user manipulates a control (button, textbox) on the interface
    ' Used to provide a smooth and functional control of the Valve
    Private Sub PosTextbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PosTextbox.KeyPress
        ' Only applies if a KeyPress Is the Enter.
        If e.KeyChar = Chr(13) Then
            Try
                ' Passing the CommandAngle property ByRef makes VB copy the result back through
                ' its setter, so the value is clamped and the text box and scrollbar follow. On a
                ' failed parse TryParse yields 0, so CommandAngle becomes 0 and the box shows 0.
                If Not Single.TryParse(PosTextbox.Text, CommandAngle) Then
                    PosTextbox.Text = CommandAngle.ToString
                Else
                    Send_User_Command("ang " & CommandAngle.ToString)
                End If
                e.Handled = True

            Catch ex As Exception
                PosTextbox.Text = ""
            End Try
        End If
    End Sub

    Private Sub Go_Button_Click(sender As Object, e As EventArgs) Handles Go_Button.Click
        Try
            If Not Single.TryParse(PosTextbox.Text, CommandAngle) Then
                PosTextbox.Text = CommandAngle.ToString
            Else
                Send_User_Command("ang " & CommandAngle.ToString)
            End If
        Catch ex As Exception
            PosTextbox.Text = ""
        End Try
    End Sub

    ' Passes the current position of the valve on the scrollbar slider
    Private Sub Form_Position_Update()
        Form_Updating_Scrollbar = True
        PosTextbox.Text = CommandAngle.ToString
        AngScrollBar.Value = CInt(CommandAngle)
        Form_Updating_Scrollbar = False
    End Sub
    ' Sends a move command to the given angle.
    Private Sub Send_Angle(Angle As Single)
        Send_User_Command("ang " & Angle.ToString)
    End Sub


    ' -------------------------------------------------------------------------------
    ' Open and Close button and Picture Box code
    Private Sub OpenButton_Click(sender As Object, e As EventArgs) Handles OpenButton.Click
        ' The Open button opens the valve to its maximum position.
        Send_User_Command("open")
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        ' The Close button closes the valve all the way.
        Send_User_Command("close")
    End Sub

    ' When PictureBox1.Invalidate() is called this Sub redraws the picture.
    ' It uses ValveAngle to draw the valve at its actual angle.
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' The image is drawn with its point (89, 94) on the rotation origin, near the centre of
        ' the 183 by 191 box, so the valve turns about that point. Val reads a reply that is not a
        ' number as 0, and CInt rounds ValveAngle to whole degrees, so 45.6 draws at 46.
        Dim g As Graphics = e.Graphics

        ' Translate the "origin" to the center of the rectangle
        g.TranslateTransform(89, 94)

        ' rotate the valve around the origin
        g.RotateTransform(CInt(Val(ValveAngle)))

        ' Draw the image relative to the new origin
        g.DrawImage(PictureBox1Image, -89, -94)

    End Sub

    ' --------------------    Main Program Loop   -----------------------------
    '   Timer1 loops and continuously provides feedback to the position of
    '   the Valve and also requests a serial read for the position.

    Private Sub Get_Errors()
        ' Sends error and then warning as two request and reply pairs, and builds the Status tab
        ' text with the error line first. A nonzero code that is not numeric makes CInt throw to
        ' the caller; in Timer1_Tick that starts the dead-valve timer.
        Dim warningText As String = ""
        If supports_Errors = True Then
            SerialPort1.Write("error" & Chr(10))
            Error_TextBox.Text = SerialPort1.ReadLine.TrimEnd(Chr(13))
            ' Only the exact reply "0" counts as no error.
            If Error_TextBox.Text = "0" Then
                Error_TextBox.BackColor = Color.LightGreen
                ErrorPictureBox.Visible = False
            Else
                Error_TextBox.BackColor = Color.LightCoral
                ErrorPictureBox.Visible = True
                ' Error codes without a dictionary entry still get a line.
                If NotificationDictionaries.ErrorDictionary.ContainsKey(CInt(Error_TextBox.Text)) Then
                    warningText = "Error " & Error_TextBox.Text & ": " & NotificationDictionaries.ErrorDictionary(CInt(Error_TextBox.Text)) & vbLf
                Else
                    warningText = "Error " & Error_TextBox.Text & ": Consult user manual." & vbLf
                End If
            End If
            Error_TextBox.ForeColor = Color.Black

            SerialPort1.Write("warning" & Chr(10))
            Warning_TextBox.Text = SerialPort1.ReadLine.TrimEnd(Chr(13))
            If Warning_TextBox.Text = "0" Then
                Warning_TextBox.BackColor = Color.LightGreen
                WarningPictureBox.Visible = False
            Else
                Warning_TextBox.BackColor = Color.SandyBrown
                WarningPictureBox.Visible = True
                ' The warning code is a bit field. Each power of two from 128 down to 1 is tested
                ' and subtracted, so every set bit gets its own line. Example: 20 gives Warning
                ' 16, then Warning 4.
                Dim warningValue As Integer = CInt(Warning_TextBox.Text)
                If warningValue >= 128 Then
                    warningText = warningText & "Warning 128: Consult user manual." & vbLf
                    warningValue -= 128
                End If
                If warningValue >= 64 Then
                    warningText = warningText & "Warning 64: Consult user manual." & vbLf
                    warningValue -= 64
                End If
                If warningValue >= 32 Then
                    warningText = warningText & "Warning 32: Consult user manual." & vbLf
                    warningValue -= 32
                End If
                If warningValue >= 16 Then
                    warningText = warningText & "Warning 16: " & NotificationDictionaries.WarningDictionary(16) & vbLf
                    warningValue -= 16
                End If
                If warningValue >= 8 Then
                    warningText = warningText & "Warning 8: " & NotificationDictionaries.WarningDictionary(8) & vbLf
                    warningValue -= 8
                End If
                If warningValue >= 4 Then
                    warningText = warningText & "Warning 4: " & NotificationDictionaries.WarningDictionary(4) & vbLf
                    warningValue -= 4
                End If
                If warningValue >= 2 Then
                    warningText = warningText & "Warning 2: " & NotificationDictionaries.WarningDictionary(2) & vbLf
                    warningValue -= 2
                End If
                If warningValue >= 1 Then
                    warningText = warningText & "Warning 1: " & NotificationDictionaries.WarningDictionary(1) & vbLf
                    warningValue -= 1
                End If
            End If
            Warning_TextBox.ForeColor = Color.Black
            WarningTextLabel.Text = warningText
        End If
    End Sub

    Private Sub Current_Button_Click(sender As Object, e As EventArgs) Handles Current_Button.Click
        Send_User_Command("clrcurrent")
        ' The box is zeroed locally because clrcurrent is not expected to reply. The next poll
        ' shows the valve's own value.
        Max_Current_TextBox.Text = "0"
    End Sub

    ' Timer loop to update the conditions of the valve in the status textboxes.
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Valve Physical position, Pos, is set form here.
        If Not SerialPort1.IsOpen() Then
            ' The port is closed on disconnect, while Timer1 can still be running because
            ' Send_User_Command restarts it.
            Exit Sub
        End If
        Try
            If AngleIncrement = 90 Then
                Ascending = False
            ElseIf AngleIncrement = 0 Then
                Ascending = True
            End If
            If Ascending = True Then
                AngleIncrement += 2
            Else
                AngleIncrement -= 2
            End If
            ' Write the position command to the port.
            SerialPort1.Write("pos" & Chr(10))
            ' Read the serial data
            ValveAngle = SerialPort1.ReadLine().TrimEnd(Chr(13))
            ' ValveAngle also sets the rotation drawn by PictureBox1_Paint.
            TrueAngleTextBox.Text = ValveAngle

            If supports_Temp Then
                ' Stale input is discarded before each follow-up request so the next ReadLine
                ' pairs with this request's reply.
                SerialPort1.DiscardInBuffer()
                SerialPort1.Write("temp" & Chr(10))
                Temp_TextBox.Text = SerialPort1.ReadLine().TrimEnd(Chr(13)) + "°C"
            End If

            If supports_Errors Then
                Get_Errors()
            End If

            If supports_Current Then
                SerialPort1.DiscardInBuffer()
                SerialPort1.Write("current" & Chr(10))
                Current_TextBox.Text = SerialPort1.ReadLine().TrimEnd(Chr(13)) + "A"

                SerialPort1.Write("maxcurrent" & Chr(10))
                Max_Current_TextBox.Text = SerialPort1.ReadLine().TrimEnd(Chr(13)) + "A"
            End If

            PictureBox1.Invalidate()

            ' A complete poll stops the dead-valve timer and any failure starts it. With its 1 ms
            ' interval it disconnects on the next tick unless a poll succeeds first.
            DeadValve_Timer.Stop()
        Catch ex As Exception
            DeadValve_Timer.Start()
        End Try
    End Sub

    ' Valve Open/Close feedback Code
    Private Sub AngScrollBar_Scroll(sender As Object, e As EventArgs) Handles AngScrollBar.Scroll
        ' Each Scroll event sends a move, so dragging sends one command per whole-degree step.
        CommandAngle = AngScrollBar.Value
        Send_User_Command("ang " & CommandAngle.ToString)
    End Sub

    Private Sub After_Home_Angle_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles After_Home_Angle_TextBox.KeyPress
        ' Only applies if a KeyPress Is the Enter.
        If e.KeyChar = Chr(13) Then
            Update_After_Home()
        End If
    End Sub
    Private Sub Home_Angle_Update_Button_Click(sender As Object, e As EventArgs) Handles Home_Angle_Update_Button.Click
        Update_After_Home()
    End Sub
    ''' <summary>
    ''' Every path ends by reading angle-home back into the text box. After a confirmed change, a
    ''' read-back that differs from the request means the valve did not keep the new value. A valve
    ''' that does not answer is disconnected instead.
    ''' </summary>
    Private Sub Update_After_Home()
        Dim newHomeAngle As Single
        Try
            If Not Single.TryParse(After_Home_Angle_TextBox.Text, newHomeAngle) Then
                MsgBox("After Home Position of " & After_Home_Angle_TextBox.Text & " is invalid! Reverting to previous value.", MsgBoxStyle.OkOnly)

                SerialPort1.Write("angle-home" & Chr(10))
                Dim Value1 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                Single.TryParse(Value1, HomeAngle)
            Else
                ' Check if the user is sure before continuing.
                If MsgBox("Changing the After Home value sets the position the valve moves to after homing. Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    HomeAngle = newHomeAngle
                    Send_User_Command("after-home " & HomeAngle.ToString)
                    PosTextbox.Text = After_Home_Angle_TextBox.Text
                Else
                    SerialPort1.Write("angle-home" & Chr(10))
                    Dim Value1 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                    Single.TryParse(Value1, HomeAngle)
                    Exit Sub
                End If

                SerialPort1.Write("angle-home" & Chr(10))
                Dim Value2 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                Single.TryParse(Value2, HomeAngle)
                If HomeAngle <> newHomeAngle Then
                    MsgBox("After Home Position of " & newHomeAngle.ToString & " is invalid! Reverting to previous value.", MsgBoxStyle.OkOnly)
                End If
            End If
        Catch ex As Exception
            ' A valve that is gone or silent is released, as Send_User_Command does.
            Disconnect_Valve()
        End Try
    End Sub


    Private Sub HomeOffset_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles HomeOffset_TextBox.KeyPress
        ' Only applies if a KeyPress Is the Enter.
        If e.KeyChar = Chr(13) Then
            Update_HomeOffset()
        End If
    End Sub
    Private Sub HomeOffset_Update_Button_Click(sender As Object, e As EventArgs) Handles HomeOffset_Update_Button.Click
        Update_HomeOffset()
    End Sub
    ''' <summary>
    ''' Follows the pattern of Update_After_Home for the offset and reads back with homeoffset?. The
    ''' offset is in encoder ticks, not degrees.
    ''' </summary>
    Private Sub Update_HomeOffset()
        Dim newHomeOffset As Double
        Try
            If Not Double.TryParse(HomeOffset_TextBox.Text, newHomeOffset) Then
                MsgBox("Home Offset of " & HomeOffset_TextBox.Text & " is invalid! Reverting to previous value.", MsgBoxStyle.OkOnly)

                SerialPort1.Write("homeoffset?" & Chr(10))
                Dim Value1 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                Double.TryParse(Value1, HomeOffset)
            Else
                ' Check if the user is sure before continuing.
                If MsgBox("Changing the Home Offset value will recalibrate the zero position of the valve! Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    HomeOffset = newHomeOffset
                    Send_User_Command("homeoffset " & HomeOffset.ToString)
                    PosTextbox.Text = After_Home_Angle_TextBox.Text
                Else
                    SerialPort1.Write("homeoffset?" & Chr(10))
                    Dim Value1 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                    Double.TryParse(Value1, HomeOffset)
                    Exit Sub
                End If

                SerialPort1.Write("homeoffset?" & Chr(10))
                Dim Value2 As String = SerialPort1.ReadLine.TrimEnd(Chr(13))
                Double.TryParse(Value2, HomeOffset)
                If HomeOffset <> newHomeOffset Then
                    MsgBox("Home Offset of " & newHomeOffset.ToString & " is invalid! Reverting to previous value.", MsgBoxStyle.OkOnly)
                End If
            End If
        Catch ex As Exception
            ' A valve that is gone or silent is released, as Send_User_Command does.
            Disconnect_Valve()
        End Try
    End Sub

    Private Sub HomeButton_Click(sender As Object, e As EventArgs) Handles HomeButton.Click
        Send_User_Command("home")
        PosTextbox.Text = After_Home_Angle_TextBox.Text
    End Sub

    Private Sub Serial_Command_Button_Click(sender As Object, e As EventArgs) Handles Serial_Command_Button.Click
        Send_User_Command(Serial_Command_TextBox.Text)
    End Sub

    Private Sub Serial_Command_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Serial_Command_TextBox.KeyPress
        ' Only applies if a KeyPress Is the Enter.
        If e.KeyChar = Chr(13) Then
            ReturnTextBox.Clear()
            Send_User_Command(Serial_Command_TextBox.Text)
            ' The KeyPress event is handled so When Enter is pressed the textbox will not keep the char.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends one command and keeps the form's copy of the valve state in step with it. Timer1 is
    ''' stopped meanwhile so the polling loop cannot interleave its requests and replies with this
    ''' command's. It is restarted at the end even after a failure, which is why Timer1_Tick checks
    ''' for a closed port.
    ''' </summary>
    Function Send_User_Command(ByVal Command As String) As String
        If Not SerialPort1.IsOpen Then
            Return ""
        End If
        Timer1.Stop()
        Dim CommandContents As String = ""
        ' Flag to determine whether the valve answers the command
        Dim CurrentlyEchoing As Boolean = False
        Try
            ' Write the command to the serial port.
            ' The reply is read at the end of the Function.
            SerialPort1.Write(Command & Chr(10))
            Dim CommandSet() As String
            ' Splits on single spaces. "ang 45" gives two parts, but "ang  45" gives three and
            ' skips the local update, although the valve still received the text.
            CommandSet = Command.Split(" ")
            If CommandSet.Length > 0 Then
                Select Case CommandSet(0)
                    ' Select Case selects the command name (the first word in Command) to
                    ' determine what needs to be done. Commands that have parameters read
                    ' them in their own cases. Unknown commands are expected to answer.

                    Case "ang"
                        If CommandSet.Length = 2 Then
                            Single.TryParse(CommandSet(1), CommandAngle)
                            CurrentlyEchoing = False
                        End If

                    Case "home"
                        If CommandSet.Length = 1 Then
                            ' After homing the valve moves to its after-home angle, so that angle
                            ' becomes the goal.
                            CommandAngle = HomeAngle
                            CurrentlyEchoing = False
                        End If

                    Case "echo"
                        ' Echo changes are applied locally only when the firmware supports them,
                        ' but the command is still sent. After echo 1 a reply is read even if Echo
                        ' was off before.
                        If CommandSet.Length = 2 And supports_Echo = True Then
                            Dim EchoMode As UInteger
                            If Single.TryParse(CommandSet(1), EchoMode) Then
                                If EchoMode = 1 Then
                                    Echo = True
                                    CurrentlyEchoing = True
                                ElseIf EchoMode = 0 Then
                                    Echo = False
                                    CurrentlyEchoing = False
                                End If
                            End If
                        End If

                    Case "homeonstart"
                        If CommandSet.Length = 2 And supports_HomeOnStart Then
                            Dim HomeonStartMode As UInteger
                            If Single.TryParse(CommandSet(1), HomeonStartMode) Then
                                If HomeonStartMode = 1 Then
                                    HomeonStart = True
                                    CurrentlyEchoing = True
                                ElseIf HomeonStartMode = 0 Then
                                    HomeonStart = False
                                    CurrentlyEchoing = True
                                End If
                            End If
                        End If

                    Case "after-home"
                        ' after-home is treated as answering so its reply is consumed here.
                        ' Otherwise the angle-home query that Update_After_Home sends next would
                        ' read this reply instead of the stored value.
                        If CommandSet.Length = 2 Then
                            Single.TryParse(CommandSet(1), HomeAngle)
                            CurrentlyEchoing = True
                        End If

                    Case "clrcurrent"
                        CurrentlyEchoing = False

                    Case "+"
                        ' For firmware older than 1.7.0, + and - are still written to the port but
                        ' leave the goal angle unchanged.
                        If CommandSet.Length = 1 And supports_Incremental = True Then
                            ' Note: CommandAngle is limited to a maximum of 90 degrees.
                            CommandAngle += 1
                            CurrentlyEchoing = False
                        End If

                    Case "-"
                        If CommandSet.Length = 1 And supports_Incremental = True Then
                            ' Note: CommandAngle is limited to a minimum of 0 degrees.
                            CommandAngle -= 1
                            CurrentlyEchoing = False
                        End If

                    Case "open"
                        If CommandSet.Length = 1 Then
                            CommandAngle = 90
                            CurrentlyEchoing = False
                        End If

                    Case "close"
                        If CommandSet.Length = 1 Then
                            CommandAngle = 0
                            CurrentlyEchoing = False
                        End If

                    Case "slow"
                        If CommandSet.Length = 2 And supports_Spd = True Then
                            Dim NewVal As Single
                            If Single.TryParse(CommandSet(1), NewVal) Then
                                If NewVal = 1 Then
                                    IsSlow = True
                                ElseIf NewVal = 0 Then
                                    IsSlow = False
                                End If
                            End If
                            CurrentlyEchoing = False
                        End If

                    Case "spd"
                        If CommandSet.Length = 2 Then
                            Dim NewVal As Single
                            If Single.TryParse(CommandSet(1), NewVal) Then
                                ' spd follows the gspd rule: 255 is normal speed and any smaller
                                ' value is slow. Values above 255 leave IsSlow unchanged.
                                If NewVal = &HFF Then
                                    IsSlow = False
                                ElseIf NewVal < &HFF Then
                                    IsSlow = True
                                End If
                            End If
                            CurrentlyEchoing = False
                        End If

                    Case "stop"
                        CurrentlyEchoing = False

                    ' Unrecognised commands, including typed ones and homeoffset, are assumed to
                    ' answer with one line.
                    Case Else
                        CurrentlyEchoing = True
                End Select
            End If
        Catch ex As Exception
            Disconnect_Valve()
        End Try

        ' Read the serial data
        If CurrentlyEchoing Or Echo Then
            Try
                CommandContents = SerialPort1.ReadLine().TrimEnd(Chr(13))
            Catch ex As Exception
            End Try
        End If

        ReturnTextBox.Text = CommandContents
        Serial_Command_TextBox.Text = ""
        Timer1.Start()
        Return CommandContents
    End Function

    Private Sub Clear_Button_Click(sender As Object, e As EventArgs) Handles Clear_Button.Click
        ReturnTextBox.Clear()
    End Sub

    Private Sub Echo_On_Button_Click(sender As Object, e As EventArgs) Handles Echo_On_Button.Click
        Send_User_Command("echo 1")
    End Sub

    Private Sub Echo_Off_Button_Click(sender As Object, e As EventArgs) Handles Echo_Off_Button.Click
        Send_User_Command("echo 0")
    End Sub

    Private Sub Slow_On_Button_Click(sender As Object, e As EventArgs) Handles Slow_On_Button.Click
        ' Firmware before 1.7.1 has no slow command, so the speed is set directly. 128 is below
        ' 255 and therefore reads back as slow.
        If supports_Spd Then
            Send_User_Command("slow 1")
        Else
            ' Backwards compatibility with firmware pre-1.7.1
            Send_User_Command("spd 128")
        End If
    End Sub

    Private Sub Slow_Off_Button_Click(sender As Object, e As EventArgs) Handles Slow_Off_Button.Click
        If supports_Spd Then
            Send_User_Command("slow 0")
        Else
            ' Backwards compatibility with firmware pre-1.7.1
            Send_User_Command("spd 255")
        End If
    End Sub

    Private Sub Home_On_Button_Click(sender As Object, e As EventArgs) Handles Home_On_Button.Click
        If supports_HomeOnStart Then
            Send_User_Command("homeonstart 1")
        Else
            Send_User_Command("homeonstart 0")
        End If
    End Sub
    Private Sub Home_Off_Button_Click(sender As Object, e As EventArgs) Handles Home_Off_Button.Click
        If MsgBox("Turning off Home On Start will disable valve homing on power on or reset! Do you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If supports_HomeOnStart Then
                Send_User_Command("homeonstart 0")
            Else
                Send_User_Command("homeonstart 1")
            End If
        Else
            ' Declining sends the same command as the On button, so the valve and the buttons
            ' return to the on setting.
            Home_On_Button_Click(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' With support, the active setting is shown in green or coral and the inactive one in dark
    ''' gray. Without support both buttons are disabled.
    ''' </summary>
    Private Sub Echo_mode_change()
        If supports_Echo Then
            If Echo Then
                Echo_Off_Button.BackColor = System.Drawing.Color.DarkGray
                Echo_On_Button.BackColor = System.Drawing.Color.LightGreen
            Else
                Echo_Off_Button.BackColor = System.Drawing.Color.LightCoral
                Echo_On_Button.BackColor = System.Drawing.Color.DarkGray
            End If
        Else
            Echo_Off_Button.Enabled = False
            Echo_On_Button.Enabled = False
            Echo_Off_Button.BackColor = System.Drawing.Color.LightCoral
            Echo_On_Button.BackColor = System.Drawing.Color.DarkGray
        End If
    End Sub
    Private Sub Home_mode_change()
        If supports_HomeOnStart Then
            If HomeonStart Then
                Home_Off_Button.BackColor = System.Drawing.Color.DarkGray
                Home_On_Button.BackColor = System.Drawing.Color.LightGreen
            Else
                Home_Off_Button.BackColor = System.Drawing.Color.LightCoral
                Home_On_Button.BackColor = System.Drawing.Color.DarkGray
            End If
        Else
            Echo_Off_Button.Enabled = False
            Echo_On_Button.Enabled = False
            Echo_Off_Button.BackColor = System.Drawing.Color.LightCoral
            Echo_On_Button.BackColor = System.Drawing.Color.DarkGray
        End If
    End Sub

    Private Sub Spd_mode_change()
        If IsSlow Then
            Slow_Off_Button.BackColor = System.Drawing.Color.DarkGray
            Slow_On_Button.BackColor = System.Drawing.Color.LightGreen
        Else
            Slow_Off_Button.BackColor = System.Drawing.Color.LightCoral
            Slow_On_Button.BackColor = System.Drawing.Color.DarkGray
        End If
    End Sub

    Private Sub Check_For_Updates_Button_Click(sender As Object, e As EventArgs) Handles Check_For_Updates_Button.Click
        Dim VersionList As New List(Of String)
        Try
            ' Using disposes the WCF client as soon as the list has been read.
            Using PV As New CYNOLORFirmwareService.VPFirmwareServiceSoapClient
                VersionList = PV.GetFirmwareVersions("Command Valve").ToList
            End Using

            ' The first entry in the service's list is taken as the newest. An empty list or a
            ' failed call is reported through the connection message.
            NewestFirmwareVersion = New Version(VersionList(0))
            Dim ResultText As String
            If Not Is_Firmware_Out_Of_Date(ValveFirmwareVersion, NewestFirmwareVersion) Then
                ResultText = "Firmware is up to date! Newest version available is " & NewestFirmwareVersion.friendlyversion & "."
                Dim FirmwareStatusForm As New FirmwareChecker(ResultText, True)
                FirmwareStatusForm.ShowDialog()
            ElseIf Can_Firmware_Be_Updated(ValveFirmwareVersion) Then
                ResultText = "Firmware is out of date! Newest version available is " & NewestFirmwareVersion.friendlyversion & ". Use CYNOLOR Firmware Updater tool to download and install new version."
                Dim FirmwareStatusForm As New FirmwareChecker(ResultText, True)
                FirmwareStatusForm.ShowDialog()
            Else
                ResultText = "Firmware is out of date! Newest version available is " & NewestFirmwareVersion.friendlyversion & ". Please contact Contoso Instruments for assistance in updating firmware."
                Dim FirmwareStatusForm As New FirmwareChecker(ResultText, True)
                FirmwareStatusForm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("Connection to SolbeVio.com failed. Please verify your computer is connected to the internet before checking again.", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Function Can_Firmware_Be_Updated(ByVal Current_Firmware As Version) As Boolean
        ' Compares the version to see if it's greater than the last time there was a change to the bootloader/firmware update method

        If Current_Firmware.major > 0 And Current_Firmware.minor > 6 Then
            Return True
        ElseIf Current_Firmware.major > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Is_Firmware_Out_Of_Date(ByVal Current_Firmware As Version, ByVal Newest_Firmware As Version) As Boolean
        ' Determines whether the firmware is out of date by comparing major, then minor, then build number; the first that differs decides.
        ' We ignore the case where the valve has a greater version number than the newest version as valve firmware may actually be ahead
        ' of what's on the website at times.

        Return Not (Newest_Firmware <= Current_Firmware)
    End Function

    Private Sub DeadValve_Timer_Tick(sender As Object, e As EventArgs) Handles DeadValve_Timer.Tick
        ' If the valve stops answering the status requests, disconnect it.
        Disconnect_Valve()
    End Sub

    Private Sub WarningPictureBox_Click(sender As Object, e As EventArgs) Handles WarningPictureBox.Click
        ' Index 1 is the Status tab in TabControl1's tab order.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub ErrorPictureBox_Click(sender As Object, e As EventArgs) Handles ErrorPictureBox.Click
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Plus_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Plus_Button.MouseDown
        MouseDownTimer.Enabled = True
        PlusButtonDown = True
        ' The press sends one step itself, and the timer adds repeats while the button stays down.
        ' The limit check avoids sending a step beyond the 90 degrees the setter allows.
        If CommandAngle < 90 Then
            Send_User_Command("+")
        End If
    End Sub
    Private Sub Minus_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Minus_Button.MouseDown
        MouseDownTimer.Enabled = True
        MinusButtonDown = True
        If CommandAngle > 0 Then
            Send_User_Command("-")
        End If
    End Sub
    Private Sub Minus_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles Minus_Button.MouseUp
        MinusButtonDown = False
        ' Releasing either button stops the repeat and resets the count for the next press.
        MouseDownTimer.Enabled = False
        MouseDownTicks = 0
    End Sub
    Private Sub Plus_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles Plus_Button.MouseUp
        PlusButtonDown = False
        MouseDownTimer.Enabled = False
        MouseDownTicks = 0
    End Sub
    Private Sub MouseDownTimer_Tick(sender As Object, e As EventArgs) Handles MouseDownTimer.Tick
        MouseDownTicks += 1

        ' MouseDownTimer keeps the Timer default of 100 ms, so the thresholds are about 0.3 s and
        ' 1 s. Past 10 ticks both blocks fire, giving two steps per tick. Holding for 1.5 s sends
        ' one step on the press, one on each of ticks 4 to 10 and two on each of ticks 11 to 15,
        ' 18 steps in all.
        If MouseDownTicks > 3 Then ' if button held down for more than .3 seconds
            If PlusButtonDown = True And CommandAngle < 90 Then
                Send_User_Command("+")
            End If
            If MinusButtonDown = True And CommandAngle > 0 Then
                Send_User_Command("-")
            End If
        End If
        If MouseDownTicks > 10 Then ' if button held down for more than 1 second
            If PlusButtonDown = True And CommandAngle < 90 Then
                Send_User_Command("+")
            End If
            If MinusButtonDown = True And CommandAngle > 0 Then
                Send_User_Command("-")
            End If
        End If
    End Sub

    Private Sub Minus_Button_Click(sender As Object, e As EventArgs) Handles Minus_Button.Click
        ' Moved this code to the MouseDown sub
    End Sub

    Private Sub Plus_Button_Click(sender As Object, e As EventArgs) Handles Plus_Button.Click
        ' Moved this code to the MouseDown sub
    End Sub
End Class
