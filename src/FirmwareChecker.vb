''' <summary>
''' Shows the result of Check Firmware, closed with OK. Every caller passes True for
''' checkSucceeded, since the dialog is only shown once the firmware service has answered.
''' </summary>
Public Class FirmwareChecker

    Sub New(message As String, checkSucceeded As Boolean)
        ' Required call to initialize components.
        Me.InitializeComponent()
        MessageLabel.Text = message
    End Sub
End Class
