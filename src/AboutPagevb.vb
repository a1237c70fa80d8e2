''' <summary>
''' Help > About dialog: the program's title and version, closed with OK.
''' </summary>
Public Class AboutPagevb

    Private Sub AboutPagevb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        TitleLabel.Text = My.Application.Info.Title
        VersionLabel.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
