Imports System.Diagnostics

Public Class RegistrationTests

    Private Shared Function OpenRegistration() As NET_Viewer.Form_Register
        Dim form = StartProgram()
        Dim register As NET_Viewer.Form_Register = Nothing
        Run(Sub()
                ' Clearing the default instance makes the menu click create a new registration
                ' form, which is read back afterwards.
                NET_Viewer.My.MyProject.Forms.Form_Register = Nothing
                Click(form.RekisteröiToolStripMenuItem_Register)
                register = NET_Viewer.My.MyProject.Forms.Form_Register
            End Sub)
        Return register
    End Function

    <Fact>
    Public Sub WithTheServiceDownSaveIsDisabled()
        Shown.Clear()
        Dim register = OpenRegistration()
        Run(Sub() Assert.False(register.Button_Save.Enabled))
        ' Shown was cleared first, so this must be the only message.
        Assert.Contains("Rekisteröityminen vaatii internet yhteyden", Shown.Single())
    End Sub

    <Fact>
    Public Sub TheServiceGetsTheRegistrationAndItsRefusalShows()
        ' The service runs under mono from the folder the test assembly was loaded from, with its
        ' output read by the test.
        Dim service As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(RegistrationTests).Assembly.CodeBase).LocalPath), "RegistrationService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Waiting for the service's first output line means it is listening before the form
            ' checks for it.
            Assert.StartsWith("Listening", service.StandardOutput.ReadLine())
            Shown.Clear()
            Dim register = OpenRegistration()
            Run(Sub()
                    Assert.True(register.Button_Save.Enabled)
                    register.TextBox_Name.Text = "Matti Meikäläinen"
                    register.TextBox_Email.Text = "matti@example.com"
                    ' A company made of spaces only must count as empty.
                    register.TextBox_Company.Text = "   "
                    register.TextBox_Code.Text = "1234"
                    Click(register.Button_Save)
                    Assert.Equal({"Täytä kaikki kentät"}, Shown)
                    register.TextBox_Company.Text = "Meikäläinen & Co"
                    Click(register.Button_Save)
                End Sub)
            Assert.Equal({"Täytä kaikki kentät", "Tarkista aktivointikoodi"}, Shown)
            ' The service writes what it received as one output line.
            Dim received As String = service.StandardOutput.ReadLine()
            Assert.Contains("<COMPANY>Meikäläinen &amp; Co</COMPANY>", received)
            ' The ampersand must be escaped once, not twice.
            Assert.DoesNotContain("&amp;amp;", received)
            ' A refused code must not write the settings file.
            Assert.False(IO.File.Exists(NET_Viewer.Module_Variables.strPersonalDataFolder & "/NETV_0_ERROR.jpg"))
        Finally
            ' The service is killed only if it is still running, then awaited, so no service
            ' outlives the test.
            If Not service.HasExited Then service.Kill()
            service.WaitForExit()
        End Try
    End Sub
End Class
