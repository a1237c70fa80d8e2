''' <summary>
''' Checks the main window with no valve plugged in: on start it asks for a valve and keeps its
''' panel table hidden, and Help &gt; About opens exactly one modal dialog, answered with OK, whose
''' gathered texts carry the program title and the version read from the program assembly.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_with_no_valve_asks_for_one()
        Ui.Run(Sub()
                   Using main As New mainForm
                       main.Show()
                       Assert.Equal("Please attach your CommandValve(s) to the computer via USB and press connect.", main.StatusLabel.Text)
                       Assert.StartsWith("DirectVac II ", main.Text)
                       Assert.False(main.TableLayoutPanel1.Visible)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Help_About_shows_title_and_version()
        Ui.Run(Sub()
                   Using main As New mainForm
                       main.Show()
                       Dim shown = Ui.Answering(Sub() main.AboutToolStripMenuItem1.PerformClick(), DialogResult.OK)
                       Assert.Single(shown)
                       Assert.Contains("DirectVac II", shown(0))
                       Assert.Contains("Version " & GetType(mainForm).Assembly.GetName.Version.ToString, shown(0))
                   End Using
               End Sub)
    End Sub
End Class
