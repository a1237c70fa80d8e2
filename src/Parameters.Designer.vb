<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parameters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Home_Off_Button = New System.Windows.Forms.Button()
        Me.Home_On_Button = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.HomeOffset_Update_Button = New System.Windows.Forms.Button()
        Me.HomeOffset_TextBox = New System.Windows.Forms.TextBox()
        Me.Slow_Off_Button = New System.Windows.Forms.Button()
        Me.Slow_On_Button = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Echo_Off_Button = New System.Windows.Forms.Button()
        Me.Echo_On_Button = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.afterHome = New System.Windows.Forms.Label()
        Me.Home_Angle_Update_Button = New System.Windows.Forms.Button()
        Me.After_Home_Angle_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Home_Off_Button)
        Me.GroupBox2.Controls.Add(Me.Home_On_Button)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.HomeOffset_Update_Button)
        Me.GroupBox2.Controls.Add(Me.HomeOffset_TextBox)
        Me.GroupBox2.Controls.Add(Me.Slow_Off_Button)
        Me.GroupBox2.Controls.Add(Me.Slow_On_Button)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Echo_Off_Button)
        Me.GroupBox2.Controls.Add(Me.Echo_On_Button)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.afterHome)
        Me.GroupBox2.Controls.Add(Me.Home_Angle_Update_Button)
        Me.GroupBox2.Controls.Add(Me.After_Home_Angle_TextBox)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(213, 153)
        Me.GroupBox2.TabIndex = 47
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parameters"
        '
        'Home_Off_Button
        '
        Me.Home_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Home_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Home_Off_Button.Location = New System.Drawing.Point(145, 123)
        Me.Home_Off_Button.Name = "Home_Off_Button"
        Me.Home_Off_Button.Size = New System.Drawing.Size(60, 23)
        Me.Home_Off_Button.TabIndex = 52
        Me.Home_Off_Button.Text = "Off"
        Me.Home_Off_Button.UseVisualStyleBackColor = False
        '
        'Home_On_Button
        '
        Me.Home_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Home_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Home_On_Button.Location = New System.Drawing.Point(79, 123)
        Me.Home_On_Button.Name = "Home_On_Button"
        Me.Home_On_Button.Size = New System.Drawing.Size(60, 23)
        Me.Home_On_Button.TabIndex = 51
        Me.Home_On_Button.Text = "On"
        Me.Home_On_Button.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Home on Start"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "Home Offset"
        '
        'HomeOffset_Update_Button
        '
        Me.HomeOffset_Update_Button.Location = New System.Drawing.Point(145, 43)
        Me.HomeOffset_Update_Button.Name = "HomeOffset_Update_Button"
        Me.HomeOffset_Update_Button.Size = New System.Drawing.Size(60, 23)
        Me.HomeOffset_Update_Button.TabIndex = 49
        Me.HomeOffset_Update_Button.Text = "Update"
        Me.HomeOffset_Update_Button.UseVisualStyleBackColor = True
        '
        'HomeOffset_TextBox
        '
        Me.HomeOffset_TextBox.Location = New System.Drawing.Point(80, 45)
        Me.HomeOffset_TextBox.Name = "HomeOffset_TextBox"
        Me.HomeOffset_TextBox.Size = New System.Drawing.Size(59, 20)
        Me.HomeOffset_TextBox.TabIndex = 48
        '
        'Slow_Off_Button
        '
        Me.Slow_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Slow_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Slow_Off_Button.Location = New System.Drawing.Point(145, 97)
        Me.Slow_Off_Button.Name = "Slow_Off_Button"
        Me.Slow_Off_Button.Size = New System.Drawing.Size(60, 23)
        Me.Slow_Off_Button.TabIndex = 46
        Me.Slow_Off_Button.Text = "Off"
        Me.Slow_Off_Button.UseVisualStyleBackColor = False
        '
        'Slow_On_Button
        '
        Me.Slow_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Slow_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Slow_On_Button.Location = New System.Drawing.Point(79, 97)
        Me.Slow_On_Button.Name = "Slow_On_Button"
        Me.Slow_On_Button.Size = New System.Drawing.Size(60, 23)
        Me.Slow_On_Button.TabIndex = 45
        Me.Slow_On_Button.Text = "On"
        Me.Slow_On_Button.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Slow Mode"
        '
        'Echo_Off_Button
        '
        Me.Echo_Off_Button.BackColor = System.Drawing.Color.LightCoral
        Me.Echo_Off_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Echo_Off_Button.Location = New System.Drawing.Point(145, 71)
        Me.Echo_Off_Button.Name = "Echo_Off_Button"
        Me.Echo_Off_Button.Size = New System.Drawing.Size(60, 23)
        Me.Echo_Off_Button.TabIndex = 43
        Me.Echo_Off_Button.Text = "Off"
        Me.Echo_Off_Button.UseVisualStyleBackColor = False
        '
        'Echo_On_Button
        '
        Me.Echo_On_Button.BackColor = System.Drawing.Color.LightGreen
        Me.Echo_On_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Echo_On_Button.Location = New System.Drawing.Point(79, 71)
        Me.Echo_On_Button.Name = "Echo_On_Button"
        Me.Echo_On_Button.Size = New System.Drawing.Size(60, 23)
        Me.Echo_On_Button.TabIndex = 42
        Me.Echo_On_Button.Text = "On"
        Me.Echo_On_Button.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Echo Mode"
        '
        'afterHome
        '
        Me.afterHome.AutoSize = True
        Me.afterHome.Location = New System.Drawing.Point(18, 21)
        Me.afterHome.Name = "afterHome"
        Me.afterHome.Size = New System.Drawing.Size(60, 13)
        Me.afterHome.TabIndex = 28
        Me.afterHome.Text = "After Home"
        '
        'Home_Angle_Update_Button
        '
        Me.Home_Angle_Update_Button.Location = New System.Drawing.Point(145, 16)
        Me.Home_Angle_Update_Button.Name = "Home_Angle_Update_Button"
        Me.Home_Angle_Update_Button.Size = New System.Drawing.Size(60, 23)
        Me.Home_Angle_Update_Button.TabIndex = 40
        Me.Home_Angle_Update_Button.Text = "Update"
        Me.Home_Angle_Update_Button.UseVisualStyleBackColor = True
        '
        'After_Home_Angle_TextBox
        '
        Me.After_Home_Angle_TextBox.Location = New System.Drawing.Point(80, 18)
        Me.After_Home_Angle_TextBox.Name = "After_Home_Angle_TextBox"
        Me.After_Home_Angle_TextBox.Size = New System.Drawing.Size(59, 20)
        Me.After_Home_Angle_TextBox.TabIndex = 29
        '
        'Parameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "Parameters"
        Me.Size = New System.Drawing.Size(224, 162)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Home_Off_Button As Button
    Friend WithEvents Home_On_Button As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents HomeOffset_Update_Button As Button
    Friend WithEvents HomeOffset_TextBox As TextBox
    Friend WithEvents Slow_Off_Button As Button
    Friend WithEvents Slow_On_Button As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Echo_Off_Button As Button
    Friend WithEvents Echo_On_Button As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents afterHome As Label
    Friend WithEvents Home_Angle_Update_Button As Button
    Friend WithEvents After_Home_Angle_TextBox As TextBox
End Class
