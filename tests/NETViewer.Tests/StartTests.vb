''' <summary>
''' Opens a fresh main window and checks its starting state and its simplest menu commands. The
''' first test writes the lines "2", "4" and an empty one to the settings file before the window
''' loads, and expects the thick and blue pen items to be checked. The second test opens the about
''' box, closes it with OK, then expects the quit item to dispose the main window.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowLoadsWithItsLabelsClearedAndThePenOfTheSettingsFile()
        Dim form = StartProgram("2", "4", "")
        Run(Sub()
                Assert.Equal("0 / 0", form.lblPage.Text)
                Assert.True(form.BTN_avaa.Enabled)
                Assert.True(form.PaksuToolStripMenuItem.Checked)
                Assert.True(form.SininenToolStripMenuItem.Checked)
                Assert.False(form.PunainenToolStripMenuItem.Checked)
                Assert.True(form.RekisteröiToolStripMenuItem_Register.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensAndClosesAndLopetaClosesTheProgram()
        Dim form = StartProgram()
        Run(Sub()
                Click(form.OhjelmastaToolStripMenuItem)
                Dim about = NET_Viewer.My.MyProject.Forms.AboutBox1
                Assert.True(about.Visible)
                Assert.Equal("NETViewer", about.LabelProductName.Text)
                Click(about.OKButton)
                Assert.False(about.Visible)
                Click(form.LopetaToolStripMenuItem)
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub
End Class
