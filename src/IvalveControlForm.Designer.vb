<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IvalveControlForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IvalveControlForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TrueAngleTextBox = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PosTextbox = New System.Windows.Forms.TextBox()
        Me.ReturnTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PN_Label = New System.Windows.Forms.Label()
        Me.afterHome = New System.Windows.Forms.Label()
        Me.After_Home_Angle_TextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Firmware_TextBox = New System.Windows.Forms.TextBox()
        Me.Part_Number_TextBox = New System.Windows.Forms.TextBox()
        Me.Lot_Number_TextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Go_Button = New System.Windows.Forms.Button()
        Me.Home_Angle_Update_Button = New System.Windows.Forms.Button()
        Me.ValveTypeLabel = New System.Windows.Forms.Label()
        Me.Check_For_Updates_Button = New System.Windows.Forms.Button()
        Me.COM_Port_TextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Home_Off_Button = New System.Windows.Forms.Button()
        Me.Home_On_Button = New System.Windows.Forms.Button()
        Me.HomeOnStartLabel = New System.Windows.Forms.Label()
        Me.HomeOffsetLabel = New System.Windows.Forms.Label()
        Me.HomeOffset_Update_Button = New System.Windows.Forms.Button()
        Me.HomeOffset_TextBox = New System.Windows.Forms.TextBox()
        Me.Slow_Off_Button = New System.Windows.Forms.Button()
        Me.Slow_On_Button = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Echo_Off_Button = New System.Windows.Forms.Button()
        Me.Echo_On_Button = New System.Windows.Forms.Button()
        Me.Echo_Label = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.HomeButton = New System.Windows.Forms.Button()
        Me.Minus_Button = New System.Windows.Forms.Button()
        Me.Plus_Button = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Serial_Command_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.WarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.InformationTabPage = New System.Windows.Forms.TabPage()
        Me.StatusTabPage = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.WarningTextLabel = New System.Windows.Forms.Label()
        Me.Max_Current_Label = New System.Windows.Forms.Label()
        Me.Error_TextBox = New System.Windows.Forms.TextBox()
        Me.Temp_Label = New System.Windows.Forms.Label()
        Me.Current_Button = New System.Windows.Forms.Button()
        Me.Temp_TextBox = New System.Windows.Forms.TextBox()
        Me.Warning_TextBox = New System.Windows.Forms.TextBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.Current_Label = New System.Windows.Forms.Label()
        Me.Current_TextBox = New System.Windows.Forms.TextBox()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.Max_Current_TextBox = New System.Windows.Forms.TextBox()
        Me.ParametersTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.AngScrollBar = New System.Windows.Forms.TrackBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Clear_Button = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Serial_Command_Button = New System.Windows.Forms.Button()
        Me.DeadValve_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MouseDownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.InformationTabPage.SuspendLayout()
        Me.StatusTabPage.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.ParametersTabPage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.AngScrollBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 238)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Target Angle"
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 14400
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM8"
        Me.SerialPort1.ReadTimeout = 4000
        Me.SerialPort1.RtsEnable = True
        Me.SerialPort1.WriteTimeout = 3000
        '
        'TrueAngleTextBox
        '
        Me.TrueAngleTextBox.Location = New System.Drawing.Point(78, 261)
        Me.TrueAngleTextBox.Name = "TrueAngleTextBox"
        Me.TrueAngleTextBox.ReadOnly = True
        Me.TrueAngleTextBox.Size = New System.Drawing.Size(60, 20)
        Me.TrueAngleTextBox.TabIndex = 7
        Me.TrueAngleTextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TrueAngleTextBox, "Actual valve angle.")
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Valve Angle"
        '
        'PosTextbox
        '
        Me.PosTextbox.Location = New System.Drawing.Point(78, 235)
        Me.PosTextbox.MaxLength = 6
        Me.PosTextbox.Name = "PosTextbox"
        Me.PosTextbox.Size = New System.Drawing.Size(60, 20)
        Me.PosTextbox.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.PosTextbox, "Valve target angle. (Degrees)")
        '
        'ReturnTextBox
        '
        Me.ReturnTextBox.Location = New System.Drawing.Point(78, 313)
        Me.ReturnTextBox.Name = "ReturnTextBox"
        Me.ReturnTextBox.ReadOnly = True
        Me.ReturnTextBox.Size = New System.Drawing.Size(60, 20)
        Me.ReturnTextBox.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.ReturnTextBox, resources.GetString("ReturnTextBox.ToolTip"))
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 316)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Valve Return"
        '
        'PN_Label
        '
        Me.PN_Label.AutoSize = True
        Me.PN_Label.Location = New System.Drawing.Point(27, 37)
        Me.PN_Label.Name = "PN_Label"
        Me.PN_Label.Size = New System.Drawing.Size(66, 13)
        Me.PN_Label.TabIndex = 27
        Me.PN_Label.Text = "Part Number"
        '
        'afterHome
        '
        Me.afterHome.AutoSize = True
        Me.afterHome.Location = New System.Drawing.Point(18, 11)
        Me.afterHome.Name = "afterHome"
        Me.afterHome.Size = New System.Drawing.Size(60, 13)
        Me.afterHome.TabIndex = 28
        Me.afterHome.Text = "After Home"
        '
        'After_Home_Angle_TextBox
        '
        Me.After_Home_Angle_TextBox.Location = New System.Drawing.Point(80, 8)
        Me.After_Home_Angle_TextBox.Name = "After_Home_Angle_TextBox"
        Me.After_Home_Angle_TextBox.Size = New System.Drawing.Size(54, 20)
        Me.After_Home_Angle_TextBox.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.After_Home_Angle_TextBox, "Position the valve will return to after performing a home cycle. (Degrees)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Firmware Version"
        '
        'Firmware_TextBox
        '
        Me.Firmware_TextBox.Location = New System.Drawing.Point(98, 86)
        Me.Firmware_TextBox.Name = "Firmware_TextBox"
        Me.Firmware_TextBox.ReadOnly = True
        Me.Firmware_TextBox.Size = New System.Drawing.Size(101, 20)
        Me.Firmware_TextBox.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.Firmware_TextBox, "Valve firmware version.")
        '
        'Part_Number_TextBox
        '
        Me.Part_Number_TextBox.Location = New System.Drawing.Point(99, 34)
        Me.Part_Number_TextBox.Name = "Part_Number_TextBox"
        Me.Part_Number_TextBox.ReadOnly = True
        Me.Part_Number_TextBox.Size = New System.Drawing.Size(101, 20)
        Me.Part_Number_TextBox.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.Part_Number_TextBox, "Valve part number.")
        '
        'Lot_Number_TextBox
        '
        Me.Lot_Number_TextBox.Location = New System.Drawing.Point(98, 60)
        Me.Lot_Number_TextBox.Name = "Lot_Number_TextBox"
        Me.Lot_Number_TextBox.ReadOnly = True
        Me.Lot_Number_TextBox.Size = New System.Drawing.Size(101, 20)
        Me.Lot_Number_TextBox.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.Lot_Number_TextBox, "Valve lot number.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Lot Number"
        '
        'Go_Button
        '
        Me.Go_Button.Location = New System.Drawing.Point(144, 233)
        Me.Go_Button.Name = "Go_Button"
        Me.Go_Button.Size = New System.Drawing.Size(48, 23)
        Me.Go_Button.TabIndex = 39
        Me.Go_Button.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.Go_Button, "Go to the target angle.")
        Me.Go_Button.UseVisualStyleBackColor = True
        '
        'Home_Angle_Update_Button
        '
        Me.Home_Angle_Update_Button.Location = New System.Drawing.Point(145, 6)
        Me.Home_Angle_Update_Button.Name = "Home_Angle_Update_Button"
        Me.Home_Angle_Update_Button.Size = New System.Drawing.Size(54, 23)
        Me.Home_Angle_Update_Button.TabIndex = 40
        Me.Home_Angle_Update_Button.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.Home_Angle_Update_Button, "Update the valve's after-home position.")
        Me.Home_Angle_Update_Button.UseVisualStyleBackColor = True
        '
        'ValveTypeLabel
        '
        Me.ValveTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValveTypeLabel.Location = New System.Drawing.Point(8, 112)
        Me.ValveTypeLabel.Name = "ValveTypeLabel"
        Me.ValveTypeLabel.Size = New System.Drawing.Size(84, 23)
        Me.ValveTypeLabel.TabIndex = 41
        Me.ValveTypeLabel.Text = "Type: CF-3.375"
        Me.ValveTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Check_For_Updates_Button
        '
        Me.Check_For_Updates_Button.Location = New System.Drawing.Point(98, 112)
        Me.Check_For_Updates_Button.Name = "Check_For_Updates_Button"
        Me.Check_For_Updates_Button.Size = New System.Drawing.Size(101, 23)
        Me.Check_For_Updates_Button.TabIndex = 40
        Me.Check_For_Updates_Button.Text = "Check Firmware"
        Me.ToolTip1.SetToolTip(Me.Check_For_Updates_Button, "Check to see if firmware is up to date.")
        Me.Check_For_Updates_Button.UseVisualStyleBackColor = True
        '
        'COM_Port_TextBox
        '
        Me.COM_Port_TextBox.Location = New System.Drawing.Point(98, 8)
        Me.COM_Port_TextBox.Name = "COM_Port_TextBox"
        Me.COM_Port_TextBox.ReadOnly = True
        Me.COM_Port_TextBox.Size = New System.Drawing.Size(101, 20)
        Me.COM_Port_TextBox.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.COM_Port_TextBox, "COM port the valve is currently connected to.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(37, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Serial Port"
        '
        'Home_Off_Button
        '
        Me.Home_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Home_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Home_Off_Button.Location = New System.Drawing.Point(145, 113)
        Me.Home_Off_Button.Name = "Home_Off_Button"
        Me.Home_Off_Button.Size = New System.Drawing.Size(54, 23)
        Me.Home_Off_Button.TabIndex = 52
        Me.Home_Off_Button.Text = "Off"
        Me.ToolTip1.SetToolTip(Me.Home_Off_Button, "Do not home the valve after power up or reset. If valve is open on power on or re" &
        "set, it will home but then return to previous position.")
        Me.Home_Off_Button.UseVisualStyleBackColor = False
        '
        'Home_On_Button
        '
        Me.Home_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Home_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Home_On_Button.Location = New System.Drawing.Point(79, 113)
        Me.Home_On_Button.Name = "Home_On_Button"
        Me.Home_On_Button.Size = New System.Drawing.Size(55, 23)
        Me.Home_On_Button.TabIndex = 51
        Me.Home_On_Button.Text = "On"
        Me.ToolTip1.SetToolTip(Me.Home_On_Button, "Home the valve after power up or reset. (Default)")
        Me.Home_On_Button.UseVisualStyleBackColor = False
        '
        'HomeOnStartLabel
        '
        Me.HomeOnStartLabel.AutoSize = True
        Me.HomeOnStartLabel.Location = New System.Drawing.Point(3, 118)
        Me.HomeOnStartLabel.Name = "HomeOnStartLabel"
        Me.HomeOnStartLabel.Size = New System.Drawing.Size(75, 13)
        Me.HomeOnStartLabel.TabIndex = 50
        Me.HomeOnStartLabel.Text = "Home on Start"
        '
        'HomeOffsetLabel
        '
        Me.HomeOffsetLabel.AutoSize = True
        Me.HomeOffsetLabel.Location = New System.Drawing.Point(12, 38)
        Me.HomeOffsetLabel.Name = "HomeOffsetLabel"
        Me.HomeOffsetLabel.Size = New System.Drawing.Size(66, 13)
        Me.HomeOffsetLabel.TabIndex = 47
        Me.HomeOffsetLabel.Text = "Home Offset"
        '
        'HomeOffset_Update_Button
        '
        Me.HomeOffset_Update_Button.Location = New System.Drawing.Point(145, 33)
        Me.HomeOffset_Update_Button.Name = "HomeOffset_Update_Button"
        Me.HomeOffset_Update_Button.Size = New System.Drawing.Size(54, 23)
        Me.HomeOffset_Update_Button.TabIndex = 49
        Me.HomeOffset_Update_Button.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.HomeOffset_Update_Button, "Recalibrate the valve's Home Offset position.")
        Me.HomeOffset_Update_Button.UseVisualStyleBackColor = True
        '
        'HomeOffset_TextBox
        '
        Me.HomeOffset_TextBox.Location = New System.Drawing.Point(80, 35)
        Me.HomeOffset_TextBox.Name = "HomeOffset_TextBox"
        Me.HomeOffset_TextBox.Size = New System.Drawing.Size(54, 20)
        Me.HomeOffset_TextBox.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.HomeOffset_TextBox, "Valve home position offset. This value is used to calibrate the closed position o" &
        "f the valve. Value is measured in encoder ticks. 1 encoder tick is ~.14°.")
        '
        'Slow_Off_Button
        '
        Me.Slow_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Slow_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Slow_Off_Button.Location = New System.Drawing.Point(145, 87)
        Me.Slow_Off_Button.Name = "Slow_Off_Button"
        Me.Slow_Off_Button.Size = New System.Drawing.Size(54, 23)
        Me.Slow_Off_Button.TabIndex = 46
        Me.Slow_Off_Button.Text = "Off"
        Me.ToolTip1.SetToolTip(Me.Slow_Off_Button, "Turn off Slow Mode. Motor will turn at normal speed. (Default)")
        Me.Slow_Off_Button.UseVisualStyleBackColor = False
        '
        'Slow_On_Button
        '
        Me.Slow_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Slow_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Slow_On_Button.Location = New System.Drawing.Point(79, 87)
        Me.Slow_On_Button.Name = "Slow_On_Button"
        Me.Slow_On_Button.Size = New System.Drawing.Size(55, 23)
        Me.Slow_On_Button.TabIndex = 45
        Me.Slow_On_Button.Text = "On"
        Me.ToolTip1.SetToolTip(Me.Slow_On_Button, "Turn on Slow Mode. Motor will turn at reduced speed.")
        Me.Slow_On_Button.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Slow Mode"
        '
        'Echo_Off_Button
        '
        Me.Echo_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Echo_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Echo_Off_Button.Location = New System.Drawing.Point(145, 61)
        Me.Echo_Off_Button.Name = "Echo_Off_Button"
        Me.Echo_Off_Button.Size = New System.Drawing.Size(54, 23)
        Me.Echo_Off_Button.TabIndex = 43
        Me.Echo_Off_Button.Text = "Off"
        Me.ToolTip1.SetToolTip(Me.Echo_Off_Button, "Turn off serial Echo Mode.")
        Me.Echo_Off_Button.UseVisualStyleBackColor = False
        '
        'Echo_On_Button
        '
        Me.Echo_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Echo_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Echo_On_Button.Location = New System.Drawing.Point(79, 61)
        Me.Echo_On_Button.Name = "Echo_On_Button"
        Me.Echo_On_Button.Size = New System.Drawing.Size(55, 23)
        Me.Echo_On_Button.TabIndex = 42
        Me.Echo_On_Button.Text = "On"
        Me.ToolTip1.SetToolTip(Me.Echo_On_Button, "Turn on serial Echo Mode. Valve will return an echo code after each command recei" &
        "ved.")
        Me.Echo_On_Button.UseVisualStyleBackColor = False
        '
        'Echo_Label
        '
        Me.Echo_Label.AutoSize = True
        Me.Echo_Label.Location = New System.Drawing.Point(16, 67)
        Me.Echo_Label.Name = "Echo_Label"
        Me.Echo_Label.Size = New System.Drawing.Size(62, 13)
        Me.Echo_Label.TabIndex = 41
        Me.Echo_Label.Text = "Echo Mode"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox3.Location = New System.Drawing.Point(194, 211)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(209, 84)
        Me.GroupBox3.TabIndex = 46
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Quick Commands"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.CloseButton, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OpenButton, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 50)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(203, 31)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CloseButton.Location = New System.Drawing.Point(3, 3)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(95, 25)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.CloseButton, "Close the valve.")
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OpenButton
        '
        Me.OpenButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenButton.Location = New System.Drawing.Point(104, 3)
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(96, 25)
        Me.OpenButton.TabIndex = 0
        Me.OpenButton.Text = "Open"
        Me.ToolTip1.SetToolTip(Me.OpenButton, "Open the valve.")
        Me.OpenButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.HomeButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Minus_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Plus_Button, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(203, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'HomeButton
        '
        Me.HomeButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HomeButton.Location = New System.Drawing.Point(3, 3)
        Me.HomeButton.Name = "HomeButton"
        Me.HomeButton.Size = New System.Drawing.Size(61, 25)
        Me.HomeButton.TabIndex = 0
        Me.HomeButton.Text = "Home"
        Me.ToolTip1.SetToolTip(Me.HomeButton, "Home the valve.")
        Me.HomeButton.UseVisualStyleBackColor = True
        '
        'Minus_Button
        '
        Me.Minus_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Minus_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minus_Button.Location = New System.Drawing.Point(70, 3)
        Me.Minus_Button.Name = "Minus_Button"
        Me.Minus_Button.Size = New System.Drawing.Size(61, 25)
        Me.Minus_Button.TabIndex = 1
        Me.Minus_Button.Text = "-"
        Me.ToolTip1.SetToolTip(Me.Minus_Button, "Decrement valve position by 1 degree.")
        Me.Minus_Button.UseVisualStyleBackColor = True
        '
        'Plus_Button
        '
        Me.Plus_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Plus_Button.Location = New System.Drawing.Point(137, 3)
        Me.Plus_Button.Name = "Plus_Button"
        Me.Plus_Button.Size = New System.Drawing.Size(63, 25)
        Me.Plus_Button.TabIndex = 2
        Me.Plus_Button.Text = "+"
        Me.ToolTip1.SetToolTip(Me.Plus_Button, "Increment valve position by 1 degree.")
        Me.Plus_Button.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 290)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Command"
        '
        'Serial_Command_TextBox
        '
        Me.Serial_Command_TextBox.Location = New System.Drawing.Point(78, 287)
        Me.Serial_Command_TextBox.Name = "Serial_Command_TextBox"
        Me.Serial_Command_TextBox.Size = New System.Drawing.Size(60, 20)
        Me.Serial_Command_TextBox.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.Serial_Command_TextBox, "Serial command to send.")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ErrorPictureBox)
        Me.GroupBox4.Controls.Add(Me.WarningPictureBox)
        Me.GroupBox4.Controls.Add(Me.TabControl1)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Clear_Button)
        Me.GroupBox4.Controls.Add(Me.PictureBox1)
        Me.GroupBox4.Controls.Add(Me.Serial_Command_Button)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Serial_Command_TextBox)
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.TrueAngleTextBox)
        Me.GroupBox4.Controls.Add(Me.PosTextbox)
        Me.GroupBox4.Controls.Add(Me.Go_Button)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.ReturnTextBox)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(409, 345)
        Me.GroupBox4.TabIndex = 50
        Me.GroupBox4.TabStop = False
        '
        'ErrorPictureBox
        '
        Me.ErrorPictureBox.Image = My.Resources.Resources._Error
        Me.ErrorPictureBox.InitialImage = My.Resources.Resources._Error
        Me.ErrorPictureBox.Location = New System.Drawing.Point(157, 10)
        Me.ErrorPictureBox.Name = "ErrorPictureBox"
        Me.ErrorPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.ErrorPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ErrorPictureBox.TabIndex = 60
        Me.ErrorPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ErrorPictureBox, "Valve error code present! View ""Status"" tab for details.")
        '
        'WarningPictureBox
        '
        Me.WarningPictureBox.Image = My.Resources.Resources.Warning
        Me.WarningPictureBox.InitialImage = My.Resources.Resources.Warning
        Me.WarningPictureBox.Location = New System.Drawing.Point(6, 10)
        Me.WarningPictureBox.Name = "WarningPictureBox"
        Me.WarningPictureBox.Size = New System.Drawing.Size(32, 32)
        Me.WarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WarningPictureBox.TabIndex = 59
        Me.WarningPictureBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.WarningPictureBox, "Valve warning code present! View ""Status"" tab for details.")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.InformationTabPage)
        Me.TabControl1.Controls.Add(Me.StatusTabPage)
        Me.TabControl1.Controls.Add(Me.ParametersTabPage)
        Me.TabControl1.Location = New System.Drawing.Point(194, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(213, 195)
        Me.TabControl1.TabIndex = 58
        '
        'InformationTabPage
        '
        Me.InformationTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.InformationTabPage.Controls.Add(Me.ValveTypeLabel)
        Me.InformationTabPage.Controls.Add(Me.Check_For_Updates_Button)
        Me.InformationTabPage.Controls.Add(Me.Lot_Number_TextBox)
        Me.InformationTabPage.Controls.Add(Me.COM_Port_TextBox)
        Me.InformationTabPage.Controls.Add(Me.Label5)
        Me.InformationTabPage.Controls.Add(Me.Label7)
        Me.InformationTabPage.Controls.Add(Me.Part_Number_TextBox)
        Me.InformationTabPage.Controls.Add(Me.Firmware_TextBox)
        Me.InformationTabPage.Controls.Add(Me.Label4)
        Me.InformationTabPage.Controls.Add(Me.PN_Label)
        Me.InformationTabPage.Location = New System.Drawing.Point(4, 22)
        Me.InformationTabPage.Name = "InformationTabPage"
        Me.InformationTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.InformationTabPage.Size = New System.Drawing.Size(205, 169)
        Me.InformationTabPage.TabIndex = 2
        Me.InformationTabPage.Text = "Information"
        '
        'StatusTabPage
        '
        Me.StatusTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.StatusTabPage.Controls.Add(Me.FlowLayoutPanel1)
        Me.StatusTabPage.Controls.Add(Me.Max_Current_Label)
        Me.StatusTabPage.Controls.Add(Me.Error_TextBox)
        Me.StatusTabPage.Controls.Add(Me.Temp_Label)
        Me.StatusTabPage.Controls.Add(Me.Current_Button)
        Me.StatusTabPage.Controls.Add(Me.Temp_TextBox)
        Me.StatusTabPage.Controls.Add(Me.Warning_TextBox)
        Me.StatusTabPage.Controls.Add(Me.WarningLabel)
        Me.StatusTabPage.Controls.Add(Me.Current_Label)
        Me.StatusTabPage.Controls.Add(Me.Current_TextBox)
        Me.StatusTabPage.Controls.Add(Me.ErrorLabel)
        Me.StatusTabPage.Controls.Add(Me.Max_Current_TextBox)
        Me.StatusTabPage.Location = New System.Drawing.Point(4, 22)
        Me.StatusTabPage.Name = "StatusTabPage"
        Me.StatusTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.StatusTabPage.Size = New System.Drawing.Size(205, 169)
        Me.StatusTabPage.TabIndex = 0
        Me.StatusTabPage.Text = "Status"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.WarningTextLabel)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 87)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(195, 76)
        Me.FlowLayoutPanel1.TabIndex = 60
        '
        'WarningTextLabel
        '
        Me.WarningTextLabel.AutoSize = True
        Me.WarningTextLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WarningTextLabel.Location = New System.Drawing.Point(3, 0)
        Me.WarningTextLabel.Name = "WarningTextLabel"
        Me.WarningTextLabel.Size = New System.Drawing.Size(188, 39)
        Me.WarningTextLabel.TabIndex = 58
        Me.WarningTextLabel.Text = "Valve has not been homed during this power cycle. Positional accuracy may be decr" &
    "eased."
        '
        'Max_Current_Label
        '
        Me.Max_Current_Label.AutoSize = True
        Me.Max_Current_Label.Location = New System.Drawing.Point(123, 36)
        Me.Max_Current_Label.Name = "Max_Current_Label"
        Me.Max_Current_Label.Size = New System.Drawing.Size(27, 13)
        Me.Max_Current_Label.TabIndex = 57
        Me.Max_Current_Label.Text = "Max"
        '
        'Error_TextBox
        '
        Me.Error_TextBox.BackColor = System.Drawing.Color.LightGreen
        Me.Error_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Error_TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Error_TextBox.Location = New System.Drawing.Point(158, 6)
        Me.Error_TextBox.Name = "Error_TextBox"
        Me.Error_TextBox.ReadOnly = True
        Me.Error_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Error_TextBox.TabIndex = 55
        Me.Error_TextBox.Text = "0"
        Me.Error_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Error_TextBox, "Current valve error code. 0 = No Errors.")
        '
        'Temp_Label
        '
        Me.Temp_Label.AutoSize = True
        Me.Temp_Label.Location = New System.Drawing.Point(23, 61)
        Me.Temp_Label.Name = "Temp_Label"
        Me.Temp_Label.Size = New System.Drawing.Size(34, 13)
        Me.Temp_Label.TabIndex = 52
        Me.Temp_Label.Text = "Temp"
        '
        'Current_Button
        '
        Me.Current_Button.Location = New System.Drawing.Point(158, 58)
        Me.Current_Button.Name = "Current_Button"
        Me.Current_Button.Size = New System.Drawing.Size(41, 23)
        Me.Current_Button.TabIndex = 50
        Me.Current_Button.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.Current_Button, "Clear the peak recorded motor current value.")
        Me.Current_Button.UseVisualStyleBackColor = True
        '
        'Temp_TextBox
        '
        Me.Temp_TextBox.Location = New System.Drawing.Point(63, 58)
        Me.Temp_TextBox.Name = "Temp_TextBox"
        Me.Temp_TextBox.ReadOnly = True
        Me.Temp_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Temp_TextBox.TabIndex = 51
        Me.Temp_TextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Temp_TextBox, "Valve controller temperature. +/-10°C")
        '
        'Warning_TextBox
        '
        Me.Warning_TextBox.BackColor = System.Drawing.Color.LightGreen
        Me.Warning_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Warning_TextBox.Location = New System.Drawing.Point(63, 6)
        Me.Warning_TextBox.Name = "Warning_TextBox"
        Me.Warning_TextBox.ReadOnly = True
        Me.Warning_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Warning_TextBox.TabIndex = 54
        Me.Warning_TextBox.Text = "0"
        Me.Warning_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Warning_TextBox, "Current valve warning code. 0 = No warnings.")
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Location = New System.Drawing.Point(11, 8)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(47, 13)
        Me.WarningLabel.TabIndex = 45
        Me.WarningLabel.Text = "Warning"
        '
        'Current_Label
        '
        Me.Current_Label.AutoSize = True
        Me.Current_Label.Location = New System.Drawing.Point(16, 35)
        Me.Current_Label.Name = "Current_Label"
        Me.Current_Label.Size = New System.Drawing.Size(41, 13)
        Me.Current_Label.TabIndex = 54
        Me.Current_Label.Text = "Current"
        '
        'Current_TextBox
        '
        Me.Current_TextBox.Location = New System.Drawing.Point(63, 32)
        Me.Current_TextBox.Name = "Current_TextBox"
        Me.Current_TextBox.ReadOnly = True
        Me.Current_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Current_TextBox.TabIndex = 53
        Me.Current_TextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Current_TextBox, "Immediate measured motor current.")
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.Location = New System.Drawing.Point(123, 8)
        Me.ErrorLabel.Name = "ErrorLabel"
        Me.ErrorLabel.Size = New System.Drawing.Size(29, 13)
        Me.ErrorLabel.TabIndex = 46
        Me.ErrorLabel.Text = "Error"
        '
        'Max_Current_TextBox
        '
        Me.Max_Current_TextBox.Location = New System.Drawing.Point(158, 32)
        Me.Max_Current_TextBox.Name = "Max_Current_TextBox"
        Me.Max_Current_TextBox.ReadOnly = True
        Me.Max_Current_TextBox.Size = New System.Drawing.Size(41, 20)
        Me.Max_Current_TextBox.TabIndex = 55
        Me.Max_Current_TextBox.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Max_Current_TextBox, "Peak recorded motor current.")
        '
        'ParametersTabPage
        '
        Me.ParametersTabPage.BackColor = System.Drawing.SystemColors.Control
        Me.ParametersTabPage.Controls.Add(Me.Home_Off_Button)
        Me.ParametersTabPage.Controls.Add(Me.afterHome)
        Me.ParametersTabPage.Controls.Add(Me.Home_On_Button)
        Me.ParametersTabPage.Controls.Add(Me.After_Home_Angle_TextBox)
        Me.ParametersTabPage.Controls.Add(Me.HomeOnStartLabel)
        Me.ParametersTabPage.Controls.Add(Me.Home_Angle_Update_Button)
        Me.ParametersTabPage.Controls.Add(Me.HomeOffsetLabel)
        Me.ParametersTabPage.Controls.Add(Me.Echo_Label)
        Me.ParametersTabPage.Controls.Add(Me.HomeOffset_Update_Button)
        Me.ParametersTabPage.Controls.Add(Me.Echo_On_Button)
        Me.ParametersTabPage.Controls.Add(Me.HomeOffset_TextBox)
        Me.ParametersTabPage.Controls.Add(Me.Echo_Off_Button)
        Me.ParametersTabPage.Controls.Add(Me.Slow_Off_Button)
        Me.ParametersTabPage.Controls.Add(Me.Label10)
        Me.ParametersTabPage.Controls.Add(Me.Slow_On_Button)
        Me.ParametersTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ParametersTabPage.Name = "ParametersTabPage"
        Me.ParametersTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ParametersTabPage.Size = New System.Drawing.Size(205, 169)
        Me.ParametersTabPage.TabIndex = 1
        Me.ParametersTabPage.Text = "Parameters"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.AngScrollBar)
        Me.GroupBox6.Location = New System.Drawing.Point(47, 207)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 25)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        '
        'AngScrollBar
        '
        Me.AngScrollBar.Location = New System.Drawing.Point(-8, 1)
        Me.AngScrollBar.Maximum = 90
        Me.AngScrollBar.Name = "AngScrollBar"
        Me.AngScrollBar.Size = New System.Drawing.Size(155, 45)
        Me.AngScrollBar.TabIndex = 52
        Me.AngScrollBar.TickStyle = System.Windows.Forms.TickStyle.None
        Me.ToolTip1.SetToolTip(Me.AngScrollBar, "Adjust valve angle.")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Angle"
        '
        'Clear_Button
        '
        Me.Clear_Button.Location = New System.Drawing.Point(144, 311)
        Me.Clear_Button.Name = "Clear_Button"
        Me.Clear_Button.Size = New System.Drawing.Size(48, 23)
        Me.Clear_Button.TabIndex = 50
        Me.Clear_Button.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.Clear_Button, "Clear the displayed return value.")
        Me.Clear_Button.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.ValveBodyGraphic
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(6, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(183, 191)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Serial_Command_Button
        '
        Me.Serial_Command_Button.Location = New System.Drawing.Point(144, 285)
        Me.Serial_Command_Button.Name = "Serial_Command_Button"
        Me.Serial_Command_Button.Size = New System.Drawing.Size(48, 23)
        Me.Serial_Command_Button.TabIndex = 49
        Me.Serial_Command_Button.Text = "Send"
        Me.ToolTip1.SetToolTip(Me.Serial_Command_Button, "Send typed command to the valve.")
        Me.Serial_Command_Button.UseVisualStyleBackColor = True
        '
        'DeadValve_Timer
        '
        Me.DeadValve_Timer.Interval = 1
        '
        'MouseDownTimer
        '
        '
        'IvalveControlForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(414, 347)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(5000, 5000)
        Me.MinimumSize = New System.Drawing.Size(320, 300)
        Me.Name = "IvalveControlForm"
        Me.Text = "CommandValve Control"
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.InformationTabPage.ResumeLayout(False)
        Me.InformationTabPage.PerformLayout()
        Me.StatusTabPage.ResumeLayout(False)
        Me.StatusTabPage.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ParametersTabPage.ResumeLayout(False)
        Me.ParametersTabPage.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.AngScrollBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents TrueAngleTextBox As TextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PosTextbox As TextBox
    Friend WithEvents ReturnTextBox As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PN_Label As Label
    Friend WithEvents afterHome As Label
    Friend WithEvents After_Home_Angle_TextBox As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Firmware_TextBox As TextBox
    Friend WithEvents Part_Number_TextBox As TextBox
    Friend WithEvents Lot_Number_TextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Go_Button As Button
    Friend WithEvents Home_Angle_Update_Button As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Serial_Command_TextBox As TextBox
    Friend WithEvents COM_Port_TextBox As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Check_For_Updates_Button As Button
    Friend WithEvents Echo_Off_Button As Button
    Friend WithEvents Echo_On_Button As Button
    Friend WithEvents Echo_Label As Label
    Friend WithEvents ValveTypeLabel As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents AngScrollBar As TrackBar
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents CloseButton As Button
    Friend WithEvents OpenButton As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents HomeButton As Button
    Friend WithEvents Minus_Button As Button
    Friend WithEvents Plus_Button As Button
    Friend WithEvents Slow_Off_Button As Button
    Friend WithEvents Slow_On_Button As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Clear_Button As Button
    Friend WithEvents Serial_Command_Button As Button
    Friend WithEvents HomeOffsetLabel As Label
    Friend WithEvents HomeOffset_Update_Button As Button
    Friend WithEvents HomeOffset_TextBox As TextBox
    Friend WithEvents DeadValve_Timer As Timer
    Friend WithEvents Home_Off_Button As Button
    Friend WithEvents Home_On_Button As Button
    Friend WithEvents HomeOnStartLabel As Label
    Friend WithEvents Temp_Label As Label
    Friend WithEvents Temp_TextBox As TextBox
    Friend WithEvents Current_Label As Label
    Friend WithEvents Current_TextBox As TextBox
    Friend WithEvents Max_Current_TextBox As TextBox
    Friend WithEvents Current_Button As Button
    Friend WithEvents ErrorLabel As Label
    Friend WithEvents WarningLabel As Label
    Friend WithEvents Warning_TextBox As TextBox
    Friend WithEvents Error_TextBox As TextBox
    Friend WithEvents Max_Current_Label As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents StatusTabPage As TabPage
    Friend WithEvents ParametersTabPage As TabPage
    Friend WithEvents InformationTabPage As TabPage
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents WarningTextLabel As Label
    Friend WithEvents WarningPictureBox As PictureBox
    Friend WithEvents ErrorPictureBox As PictureBox
    Friend WithEvents MouseDownTimer As Timer
End Class
