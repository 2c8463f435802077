''' <summary>
''' Registers the program online. On load, a probe request to a configured address decides whether
''' Save is enabled. Save checks that all four fields are filled in, builds an XML string from them,
''' the first network interface's physical address and the application version, and sends it with a
''' password through the SOAP client. The reply string picks the outcome: the two refusal replies
''' show a message and keep the form open. "REGISTERATION OK" writes an activation file under
''' strPersonalDataFolder, and any other reply just closes the form. Any exception during Save is
''' swallowed and the form stays open.
''' </summary>
Public Class Form_Register
    Private Sub Form_Register_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CHECK_INTERNET_CONNECTION() = False Then
            MsgBox("Rekisteröityminen vaatii internet yhteyden. Yhdistä tietokone internettiin ja käynnistä ohjelma uudelleen", MsgBoxStyle.OkOnly, "Ei internet yhteyttä")
            Button_Save.Enabled = False
        Else
            Button_Save.Enabled = True
        End If
        Label_Info.Text = ""

    End Sub
    ''' <summary>
    ''' Success means only that the stream at the "RegistrationProbe" address could be opened. Any
    ''' exception yields False.
    ''' </summary>
    Private Function CHECK_INTERNET_CONNECTION() As Boolean
        Try
            Using client = New System.Net.WebClient()
                Using stream = client.OpenRead(System.Configuration.ConfigurationManager.AppSettings("RegistrationProbe"))
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try

    End Function

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.Close()

    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        ' Because Or does not short-circuit, all four fields are trimmed and tested. Any blank
        ' field stops here, before anything is sent.
        If Trim(TextBox_Name.Text) = "" Or Trim(TextBox_Email.Text) = "" Or Trim(TextBox_Company.Text) = "" Or Trim(TextBox_Code.Text) = "" Then
            MsgBox("Täytä kaikki kentät", MsgBoxStyle.OkOnly, "Puutteelliset tiedot")
            Exit Sub

        End If
        Try
            Dim strName As String = Trim(TextBox_Name.Text)
            Dim strEmail As String = Trim(TextBox_Email.Text)
            Dim strCompany As String = Trim(TextBox_Company.Text)
            Dim strCode As String = Trim(TextBox_Code.Text)
            Dim strMAC As String = GET_MAC_ADDRESS()

            ' Field values are placed between the tags as typed. The whole string, tags included,
            ' then goes through REMOVE_ILLEGAL_XML_CHARACTERS.
            Dim strREGDATA As String = "<?xml version=""1.0"" encoding=""iso-8859-2""?><DATA>"
            strREGDATA = strREGDATA & "<REGISTER>"
            strREGDATA = strREGDATA & "<NAME>" & strName & "</NAME>"
            strREGDATA = strREGDATA & "<EMAIL>" & strEmail & "</EMAIL>"
            strREGDATA = strREGDATA & "<COMPANY>" & strCompany & "</COMPANY>"
            strREGDATA = strREGDATA & "<REG_CODE>" & strCode & "</REG_CODE>"
            strREGDATA = strREGDATA & "<MAC>" & strMAC & "</MAC>"
            strREGDATA = strREGDATA & "<VERSION>" & My.Application.Info.Version.ToString & "</VERSION>"
            strREGDATA = strREGDATA & "</REGISTER>"
            strREGDATA = strREGDATA & "</DATA>"
            strREGDATA = REMOVE_ILLEGAL_XML_CHARACTERS(strREGDATA)
            Dim strPASSWD As String = "YOUR_SERVICE_PASSWORD"

            Dim pObjectBrasavio As New ServiceReference_Brasavio.wc_NettiViewerSoapClient
            ' The reply is matched by exact string equality against three fixed texts.
            Dim strAnswer As String = pObjectBrasavio.SET_REGISTERATION(strREGDATA, strPASSWD)
            If strAnswer = "CHECK CODE" Then
                '--- Väärä koodi... Tarkista koodi
                MsgBox("Tarkista aktivointikoodi", MsgBoxStyle.OkOnly, "Väärä koodi")
                Exit Sub

            ElseIf strAnswer = "CODE USED ON DIFFERENT PC" Then
                '--- Aktivointikoodi on jo käytössä tällä keinolla... ota yhteyttä ohjelman myyntiin
                MsgBox("Aktivointikoodi on jo käytössä. Ota tarvittaessa yhteyttä ohjelman myyntiin", MsgBoxStyle.OkOnly, "Aktivointikoodia ei hyväksytty")
                Exit Sub

            ElseIf strAnswer = "REGISTERATION OK" Then
                '--- Tallenna kovalevylle tiedon koodin aktivointi
                If System.IO.File.Exists(strPersonalDataFolder & "\NETV_0_ERROR.jpg") Then
                    System.IO.File.Delete(strPersonalDataFolder & "\NETV_0_ERROR.jpg")
                    Dim pWriter = My.Computer.FileSystem.OpenTextFileWriter(strPersonalDataFolder & "\NETV_0_ERROR.jpg", False)
                    pWriter.WriteLine(1)
                    pWriter.WriteLine(1)
                    pWriter.WriteLine(strCode)
                    pWriter.Close()

                Else
                    Dim pWriter = My.Computer.FileSystem.OpenTextFileWriter(strPersonalDataFolder & "\NETV_0_ERROR.jpg", False)
                    pWriter.WriteLine(1)
                    pWriter.WriteLine(1)
                    pWriter.WriteLine(strCode)
                    pWriter.Close()

                End If
            End If
            ' This line is reached on a successful registration and also on any reply that matched
            ' none of the three texts.
            Me.Close()

        Catch
            '--- SET_REGISTERATION virhe

        End Try

    End Sub
    ''' <summary>
    ''' With no return type declared, this returns Object. The result is the address of whichever
    ''' interface GetAllNetworkInterfaces lists first. If the list is empty, indexing it throws, and
    ''' when called from Save that exception lands in the empty Catch.
    ''' </summary>
    Public Function GET_MAC_ADDRESS()

        Dim str = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim strMAC As String = str(0).GetPhysicalAddress.ToString
        Return strMAC

    End Function
End Class
