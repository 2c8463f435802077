' Stand-in for the maker's registration service (wc_NettiViewer), which cannot be had here. It
' stands for a licence server, so it always refuses: a GET (the program's connection probe) gets
' 200, a SOAP 1.1 SET_REGISTERATION call gets the answer "CHECK CODE", anything else an HTTP error.
' It prints the registration XML and password that each call brings.
' Start: mono RegistrationService.exe [prefix], the prefix http://127.0.0.1:8731/ by default, the
' port that NETViewer's App.config names.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Module Program

    Private ReadOnly Service As XNamespace = "https://www.brasavio.net/"
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8731/"))
        listener.Start()
        Console.WriteLine("Listening on " & listener.Prefixes.First())
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
                context.Response.StatusCode = 400
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        If context.Request.HttpMethod = "GET" Then
            context.Response.StatusCode = 200
            Return
        End If
        If context.Request.HttpMethod <> "POST" OrElse Not context.Request.Headers("SOAPAction").Trim(""""c).EndsWith("/SET_REGISTERATION") Then
            context.Response.StatusCode = 404
            Return
        End If
        Dim request As XDocument
        Using reader As New StreamReader(context.Request.InputStream, context.Request.ContentEncoding)
            request = XDocument.Parse(reader.ReadToEnd())
        End Using
        Dim call_ As XElement = request.Descendants(Service + "SET_REGISTERATION").Single()
        Console.WriteLine("strXML: " & call_.Element(Service + "strXML")?.Value)
        Console.WriteLine("strPASSWD: " & call_.Element(Service + "strPASSWD")?.Value)
        Dim response As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap),
            New XElement(Soap + "Body", New XElement(Service + "SET_REGISTERATIONResponse",
                New XElement(Service + "SET_REGISTERATIONResult", "CHECK CODE")))))
        Dim body As Byte() = Encoding.UTF8.GetBytes(response.Declaration?.ToString() & response.ToString())
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

End Module
