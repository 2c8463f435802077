Module Module_Variables

    Public draw_dWidth As Double = 1#
    Public draw_Transparent As Boolean = True
    Public draw_sColor As Single = 1

    Public bIsRegistered As Boolean = False
    Public strRegCode As String = ""

    Public strPersonalDataFolder As String = System.Windows.Forms.Application.LocalUserAppDataPath
    Public strSoftwareFolder As String = System.Windows.Forms.Application.StartupPath

    Public Function REMOVE_ILLEGAL_XML_CHARACTERS(strXMLstring As String) As String

        'HELP: https://www.w3.org/TR/xml/#charsets

        Try
            ' Only ampersands are escaped, so "A & B" becomes "A &amp; B" and an existing "&amp;"
            ' becomes "&amp;amp;".
            REMOVE_ILLEGAL_XML_CHARACTERS = Replace(strXMLstring, "&", "&amp;")

        Catch ex As Exception
            ' Any failure returns the text "ERROR" instead of throwing.
            REMOVE_ILLEGAL_XML_CHARACTERS = "ERROR"
        End Try

    End Function
End Module
