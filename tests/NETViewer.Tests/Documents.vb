Imports System.Drawing.Imaging
Imports UglyToad.PdfPig.Writer

''' <summary>Small documents for the tests to open.</summary>
Module Documents

    ''' <summary>A white page of w x h pixels at 100 dpi with a black box at (x, y).</summary>
    Public Function Page(w As Integer, h As Integer, Optional x As Integer = 20, Optional y As Integer = 20) As Bitmap
        Dim bmp As New Bitmap(w, h)
        ' At 100 dpi one inch is 100 pixels, which is the scale the measuring test assumes when it
        ' turns world units into millimetres.
        bmp.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' Only this box is black, so pages built with different x or y differ only where their
            ' boxes do not overlap.
            g.FillRectangle(Brushes.Black, x, y, 30, 30)
        End Using
        Return bmp
    End Function

    Public Function Png(Optional x As Integer = 20, Optional y As Integer = 20) As String
        Dim file As String = TempFile("page.png")
        Page(200, 100, x, y).Save(file, ImageFormat.Png)
        Return file
    End Function

    ''' <summary>
    ''' Two pages, 200 x 100 and 100 x 200 pixels at 100 dpi, as an uncompressed greyscale TIFF
    ''' written here: System.Drawing on Mono writes one page only.
    ''' </summary>
    Public Function Tiff() As String
        Dim file As String = TempFile("pages.tif")
        Dim pages() As Bitmap = {Page(200, 100), Page(100, 200)}
        Using out As New IO.BinaryWriter(IO.File.Create(file))
            ' These bytes are the little-endian byte order marker and the magic number 42, which
            ' match BinaryWriter because it always writes little-endian.
            out.Write({CByte(&H49), CByte(&H49), CByte(42), CByte(0)})
            out.Write(8)
            For i As Integer = 0 To pages.Length - 1
                Dim bmp As Bitmap = pages(i)
                ' Pixels follow this page's directory: a 2-byte entry count, 11 entries of 12
                ' bytes and a 4-byte next offset, so for page one they start at 8 + 2 + 132 + 4 =
                ' 146.
                Dim pixels As Long = out.BaseStream.Position + 2 + 11 * 12 + 4
                ' At one byte per pixel, the resolution rational sits at 146 + 200 * 100 = 20146.
                Dim resolution As Long = pixels + bmp.Width * bmp.Height
                Dim tags(,) As Integer = {{256, 3, bmp.Width}, {257, 3, bmp.Height}, {258, 3, 8}, {259, 3, 1}, {262, 3, 1}, {273, 4, CInt(pixels)},
                                          {277, 3, 1}, {278, 3, bmp.Height}, {279, 4, bmp.Width * bmp.Height}, {282, 5, CInt(resolution)}, {283, 5, CInt(resolution)}}
                out.Write(CShort(11))
                For t As Integer = 0 To 10
                    out.Write(CShort(tags(t, 0)))
                    out.Write(CShort(tags(t, 1)))
                    out.Write(1)
                    ' A SHORT value sits in the first two bytes of the 4-byte value field, so it
                    ' is written as an Int32 with zero padding.
                    If tags(t, 1) = 3 Then out.Write(CInt(CShort(tags(t, 2)))) Else out.Write(tags(t, 2))
                Next
                ' The next directory follows the 8-byte rational, at 20154 for page two; 0 ends
                ' the chain.
                out.Write(If(i = pages.Length - 1, 0, CInt(resolution + 8)))
                For y As Integer = 0 To bmp.Height - 1
                    For x As Integer = 0 To bmp.Width - 1
                        ' Pixels are only black or white, so the red channel serves as the grey
                        ' byte.
                        out.Write(bmp.GetPixel(x, y).R)
                    Next
                Next
                ' These two values form 100/1, the rational both resolution tags point at; with no
                ' unit tag, TIFF defaults to inches.
                out.Write(100)
                out.Write(1)
            Next
        End Using
        Return file
    End Function

    ''' <summary>Two A4 pages, the second with the text "needle in a haystack".</summary>
    Public Function Pdf() As String
        Dim file As String = TempFile("text.pdf")
        Dim builder As New PdfDocumentBuilder()
        Dim font = builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
        ' 595 by 842 points is A4.
        builder.AddPage(595, 842).AddText("first page", 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), font)
        builder.AddPage(595, 842).AddText("needle in a haystack", 12, New UglyToad.PdfPig.Core.PdfPoint(50, 700), font)
        IO.File.WriteAllBytes(file, builder.Build())
        Return file
    End Function

    ''' <summary>What a control shows.</summary>
    Public Function Snapshot(target As Control) As Bitmap
        Dim bmp As New Bitmap(target.Width, target.Height)
        target.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        Return bmp
    End Function

    ''' <summary>How many pixels of the image the test holds true.</summary>
    Public Function Count(image As Bitmap, test As Func(Of Color, Boolean)) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To image.Width - 1
            For y As Integer = 0 To image.Height - 1
                If test(image.GetPixel(x, y)) Then n += 1
            Next
        Next
        Return n
    End Function

    Public Function IsWhite(c As Color) As Boolean
        ' This compares ARGB values because Color equality also compares whether a colour is
        ' named, and a pixel read back never is.
        Return c.ToArgb() = Color.White.ToArgb()
    End Function

    Public Function Open(form As NET_Viewer.Form1, file As String) As NET_Viewer.Form1
        ' The file dialog that BTN_avaa opens is answered from this queue by the Ui module's
        ' timer.
        Answers.Enqueue(file)
        Run(Sub() Click(form.BTN_avaa))
        Return form
    End Function
End Module
