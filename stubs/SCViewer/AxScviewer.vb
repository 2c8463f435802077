' Stand-in for the viewer's ActiveX control (AxSCVIEWERLib.AxScviewer). The real control is a
' document renderer and is not rebuilt: this one shows what System.Drawing can open (images, the
' frames of a TIFF as pages), a PDF as blank pages of its size with its text read by PdfPig, and
' DXF and PLT as one blank page. Markups, measuring, comparing, export and printing work on those
' pages, in page pixels.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports SCVIEWERLib

Namespace AxSCVIEWERLib

    Public Class _DScviewerEvents_MeasuredValueEvent
        Public mesureType As Integer
        Public length As Double

        Public Sub New(ByVal mesureType As Integer, ByVal length As Double)
            Me.mesureType = mesureType
            Me.length = length
        End Sub
    End Class

    Public Delegate Sub _DScviewerEvents_MeasuredValueEventHandler(ByVal sender As Object, ByVal e As _DScviewerEvents_MeasuredValueEvent)

    ''' <summary>
    ''' Unlike the wrapper that aximp generates, which derives from AxHost and hosts a COM control,
    ''' this stub derives from Control and hosts no ActiveX control at all.
    ''' </summary>
    Public Class AxScviewer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Class Page
            Public Image As Bitmap
            Public Dpi As Single
            Public Text As String
        End Class

        Private Class Markup
            Public Kind As enumMarkupDrawType
            Public Points As New List(Of PointF)
            Public Color As Color
            Public Width As Single
            Public Filled As Boolean
            Public Text As String = ""
            Public Page As Integer
            Public Shape As Integer
            Public Size As Single
            Public Selected As Boolean
        End Class

        Private Enum Tool
            None
            ZoomArea
            Draw
            Action
        End Enum

        Public Event MeasuredValue As _DScviewerEvents_MeasuredValueEventHandler

        Private m_Pages As New List(Of Page)
        Private m_Compare As List(Of Page)
        Private m_CompareImage As Bitmap
        Private m_Page As Integer
        Private m_Pens As Integer
        Private m_Scale As Single = 1
        Private m_Offset As PointF
        Private m_Tool As Tool = Tool.None
        Private m_DrawType As enumMarkupDrawType
        Private m_MouseAction As enumMouseAction
        Private m_Markups As New List(Of Markup)
        Private m_Dragging As Boolean
        Private m_Path As New List(Of PointF)
        Private m_ShapeType As Integer
        Private m_ShapeSize As Single
        Private m_ShapeColor As Color
        Private m_WatermarkFont As Font = New Font(FontFamily.GenericSansSerif, 100)
        Private m_WatermarkText As String = ""
        Private m_WatermarkColor As Color
        Private m_WatermarkAngle As Single
        Private m_Printer As String = ""
        Private m_Serial As String = ""

        ''' <summary>
        ''' This stub only stores OcxState. On an AxHost wrapper, setting it applies the control's
        ''' persisted designer state to the ActiveX control.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property MarkupTransparency As Boolean = True
        Public Property MarkupLineWidth As Double = 1
        Public Property MarkupDrawColor As Color = Color.Red
        Public Property EnableWatermark As Boolean
        Public Property UseDefaultPrinter As Boolean = True
        Public Property PrintCenterOnPaper As Boolean
        Public Property PrintFitToPaper As Boolean

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.Gray
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub. AxHost uses this pair to hold back
        ''' creating the ActiveX control until initialization has ended.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub SetSerialNumber(ByVal serial As String)
            m_Serial = serial
        End Sub

        ' ---- Document ----

        Public Sub LoadFile(ByVal fileName As String)
            Dim pages As List(Of Page) = ReadPages(fileName)
            m_Pens = 0
            If LCase(Path.GetExtension(fileName)) = ".plt" Then
                Dim pens As New HashSet(Of String)
                For Each m As Match In Regex.Matches(File.ReadAllText(fileName), "SP\s*(\d+)", RegexOptions.IgnoreCase)
                    If CInt(m.Groups(1).Value) <> 0 Then pens.Add(CInt(m.Groups(1).Value).ToString)
                Next
                m_Pens = pens.Count
            End If
            m_Pages = pages
            m_Markups.Clear()
            m_Page = 0
            m_CompareImage = Nothing
            FitPage()
        End Sub

        Private Shared Function ReadPages(ByVal fileName As String) As List(Of Page)
            Dim pages As New List(Of Page)
            Select Case LCase(Path.GetExtension(fileName))
                Case ".pdf"
                    Using doc = UglyToad.PdfPig.PdfDocument.Open(File.ReadAllBytes(fileName))
                        For Each p In doc.GetPages()
                            Dim words As New List(Of String)
                            For Each w In p.GetWords()
                                words.Add(w.Text)
                            Next
                            pages.Add(New Page With {.Image = BlankImage(CInt(p.Width), CInt(p.Height)), .Dpi = 72, .Text = String.Join(" ", words)})
                        Next
                    End Using
                Case ".dxf", ".plt"
                    ' Read, so that a file that cannot be read raises its error.
                    File.ReadAllBytes(fileName)
                    pages.Add(New Page With {.Image = BlankImage(595, 842), .Dpi = 72, .Text = ""})
                Case Else
                    Using img As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(fileName)))
                        For i As Integer = 0 To img.GetFrameCount(FrameDimension.Page) - 1
                            img.SelectActiveFrame(FrameDimension.Page, i)
                            Dim bmp As Bitmap = BlankImage(img.Width, img.Height)
                            Using g As Graphics = Graphics.FromImage(bmp)
                                g.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height))
                            End Using
                            pages.Add(New Page With {.Image = bmp, .Dpi = If(img.HorizontalResolution > 0, img.HorizontalResolution, 96), .Text = ""})
                        Next
                    End Using
            End Select
            Return pages
        End Function

        Private Shared Function BlankImage(ByVal width As Integer, ByVal height As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(width, 1), Math.Max(height, 1), PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            Return bmp
        End Function

        Public Sub CloseFile()
            m_Pages = New List(Of Page)
            m_Markups.Clear()
            m_Page = 0
            m_CompareImage = Nothing
            Invalidate()
        End Sub

        Public Function GetNumPages() As Integer
            Return m_Pages.Count
        End Function

        Public Function GetNumPens() As Integer
            Return m_Pens
        End Function

        Public Function GetResolution() As Integer
            If m_Pages.Count = 0 Then Return 0
            Return CInt(Math.Round(m_Pages(m_Page).Dpi))
        End Function

        Public Sub GetPageSize(ByVal page As Integer, ByRef width As Double, ByRef height As Double)
            If page < 0 Or page >= m_Pages.Count Then Return
            width = m_Pages(page).Image.Width / m_Pages(page).Dpi * 25.4
            height = m_Pages(page).Image.Height / m_Pages(page).Dpi * 25.4
        End Sub

        Public Property CurrentPage As Integer
            Get
                Return m_Page
            End Get
            Set(ByVal value As Integer)
                If value < 0 Or value >= m_Pages.Count Then Return
                m_Page = value
                m_CompareImage = Nothing
                Invalidate()
            End Set
        End Property

        Public Function SearchText(ByVal text As String, ByVal start As Integer, ByVal matchCase As Boolean, ByVal wholeWord As Boolean) As Boolean
            If text = "" Then Return False
            Dim pattern As String = Regex.Escape(text)
            If wholeWord Then pattern = "\b" & pattern & "\b"
            Dim options = If(matchCase, RegexOptions.None, RegexOptions.IgnoreCase)
            For i As Integer = Math.Max(start, 0) To m_Pages.Count - 1
                If Regex.IsMatch(m_Pages(i).Text, pattern, options) Then
                    CurrentPage = i
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Page 0 is the current page; other pages are counted from 1.
        ''' </summary>
        Public Sub PDFRotatePage(ByVal page As Integer, ByVal degrees As Integer)
            Dim index As Integer = If(page = 0, m_Page, page - 1)
            If index < 0 Or index >= m_Pages.Count Then Return
            Select Case ((degrees Mod 360) + 360) Mod 360
                Case 90 : m_Pages(index).Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 180 : m_Pages(index).Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 270 : m_Pages(index).Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
            m_CompareImage = Nothing
            FitPage()
        End Sub

        ' ---- Watermark ----

        Public Sub SetWatermarkFont(ByVal faceName As String, ByVal size As Integer, ByVal weight As Integer, ByVal italic As Integer)
            Dim style As FontStyle = If(weight >= 700, FontStyle.Bold, FontStyle.Regular) Or If(italic <> 0, FontStyle.Italic, FontStyle.Regular)
            m_WatermarkFont = New Font(faceName, size, style, GraphicsUnit.Point)
        End Sub

        Public Sub SetWatermarkText(ByVal text As String, ByVal color As Integer, ByVal opacity As Single, ByVal angle As Integer)
            m_WatermarkText = text
            m_WatermarkColor = System.Drawing.Color.FromArgb(CInt(Math.Max(0, Math.Min(1, opacity)) * 255), ColorTranslator.FromWin32(color))
            m_WatermarkAngle = angle
        End Sub

        ' ---- View ----

        Public Sub SetZoomType(ByVal zoomType As enumZoomType)
            Select Case zoomType
                Case enumZoomType.enumZoomType_FitPage : FitPage()
                Case enumZoomType.enumZoomType_ZoomIn : m_Tool = Tool.ZoomArea
                Case enumZoomType.enumZoomType_ZoomInFixed : ZoomBy(1.25F)
                Case enumZoomType.enumZoomType_ZoomOutFixed : ZoomBy(0.8F)
            End Select
        End Sub

        Private Sub FitPage()
            If m_Pages.Count > 0 Then
                Dim size As Size = m_Pages(m_Page).Image.Size
                Dim s As Single = Math.Min((ClientSize.Width - 20) / size.Width, (ClientSize.Height - 20) / size.Height)
                m_Scale = If(s > 0, s, 1)
                m_Offset = New PointF((ClientSize.Width - size.Width * m_Scale) / 2, (ClientSize.Height - size.Height * m_Scale) / 2)
            End If
            Invalidate()
        End Sub

        Private Sub ZoomBy(ByVal factor As Single)
            Dim c As New PointF(ClientSize.Width / 2.0F, ClientSize.Height / 2.0F)
            m_Offset = New PointF(c.X - (c.X - m_Offset.X) * factor, c.Y - (c.Y - m_Offset.Y) * factor)
            m_Scale *= factor
            Invalidate()
        End Sub

        Private Function ToPage(ByVal p As Point) As PointF
            Return New PointF((p.X - m_Offset.X) / m_Scale, (p.Y - m_Offset.Y) / m_Scale)
        End Function

        Public Sub ScreenToWorld(ByVal x As Integer, ByVal y As Integer, ByRef worldX As Integer, ByRef worldY As Integer)
            Dim p As PointF = ToPage(New Point(x, y))
            worldX = CInt(p.X)
            worldY = CInt(p.Y)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_Pages.Count = 0 Then Return
            Using bmp As Bitmap = RenderPage(True)
                e.Graphics.DrawImage(bmp, m_Offset.X, m_Offset.Y, bmp.Width * m_Scale, bmp.Height * m_Scale)
            End Using
            If m_Dragging And m_Path.Count > 1 Then
                Dim a As PointF = m_Path(0), b As PointF = m_Path(m_Path.Count - 1)
                Using pen As New Pen(Color.Blue) With {.DashStyle = DashStyle.Dash}
                    e.Graphics.DrawRectangle(pen, m_Offset.X + Math.Min(a.X, b.X) * m_Scale, m_Offset.Y + Math.Min(a.Y, b.Y) * m_Scale, Math.Abs(b.X - a.X) * m_Scale, Math.Abs(b.Y - a.Y) * m_Scale)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' The current page with its markups; as the view draws it, the comparison while one is open
        ''' and the watermark when enabled.
        ''' </summary>
        Private Function RenderPage(ByVal asViewed As Boolean) As Bitmap
            Dim bmp As Bitmap = New Bitmap(If(asViewed And m_Compare IsNot Nothing, CompareImage(), m_Pages(m_Page).Image))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.SmoothingMode = SmoothingMode.AntiAlias
                For Each m As Markup In m_Markups
                    If m.Page = -1 Or m.Page = m_Page Then DrawMarkup(g, m)
                Next
                If asViewed And EnableWatermark And m_WatermarkText <> "" Then
                    Dim dpi As Single = m_Pages(m_Page).Dpi
                    Using font As New Font(m_WatermarkFont.FontFamily, m_WatermarkFont.SizeInPoints * dpi / 72, m_WatermarkFont.Style, GraphicsUnit.Pixel), brush As New SolidBrush(m_WatermarkColor)
                        g.TranslateTransform(bmp.Width / 2.0F, bmp.Height / 2.0F)
                        g.RotateTransform(-m_WatermarkAngle)
                        g.DrawString(m_WatermarkText, font, brush, 0, 0, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center})
                    End Using
                End If
            End Using
            Return bmp
        End Function

        ' ---- Markups ----

        Public Sub MarkupDrawElement(ByVal drawType As enumMarkupDrawType)
            m_DrawType = drawType
            m_Tool = Tool.Draw
        End Sub

        Public Sub SetMouseAction(ByVal action As enumMouseAction)
            m_MouseAction = action
            m_Tool = Tool.Action
        End Sub

        Public Sub MarkupShapeSettings(ByVal shape As Integer, ByVal size As Integer, ByVal color As Integer)
            m_ShapeType = shape
            m_ShapeSize = size
            m_ShapeColor = ColorTranslator.FromWin32(color)
        End Sub

        Public Function MarkupCanUndo() As Integer
            Return m_Markups.Count
        End Function

        Public Sub MarkupUndo(ByVal flags As Integer)
            If m_Markups.Count = 0 Then Return
            m_Markups.RemoveAt(m_Markups.Count - 1)
            Invalidate()
        End Sub

        Private Function NewMarkup(ByVal kind As enumMarkupDrawType) As Markup
            Return New Markup With {.Kind = kind, .Color = MarkupDrawColor, .Width = CSng(MarkupLineWidth), .Filled = Not MarkupTransparency, .Page = m_Page}
        End Function

        ''' <summary>
        ''' A markup's lines in page pixels: what the view draws and what a DXF export writes.
        ''' </summary>
        Private Function Outline(ByVal m As Markup) As List(Of PointF())
            Dim lines As New List(Of PointF())
            Dim a As PointF = m.Points(0), b As PointF = m.Points(m.Points.Count - 1)
            Dim r As New RectangleF(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(b.X - a.X), Math.Abs(b.Y - a.Y))
            Dim corners() As PointF = {New PointF(r.Left, r.Top), New PointF(r.Right, r.Top), New PointF(r.Right, r.Bottom), New PointF(r.Left, r.Bottom), New PointF(r.Left, r.Top)}
            Select Case m.Kind
                Case enumMarkupDrawType.enumMarkup_Scribble
                    lines.Add(m.Points.ToArray())
                Case enumMarkupDrawType.enumMarkup_Rectangle
                    lines.Add(corners)
                Case enumMarkupDrawType.enumMarkup_Ellipse
                    Dim pts As New List(Of PointF)
                    For i As Integer = 0 To 48
                        pts.Add(New PointF(r.X + r.Width / 2 * (1 + CSng(Math.Cos(i * Math.PI / 24))), r.Y + r.Height / 2 * (1 + CSng(Math.Sin(i * Math.PI / 24)))))
                    Next
                    lines.Add(pts.ToArray())
                Case enumMarkupDrawType.enumMarkup_Arrow
                    Dim angle As Double = Math.Atan2(b.Y - a.Y, b.X - a.X)
                    Dim head As Single = 6 * Math.Max(m.Width, 1) + 6
                    lines.Add({a, b})
                    lines.Add({New PointF(b.X - head * CSng(Math.Cos(angle - 0.45)), b.Y - head * CSng(Math.Sin(angle - 0.45))), b,
                               New PointF(b.X - head * CSng(Math.Cos(angle + 0.45)), b.Y - head * CSng(Math.Sin(angle + 0.45)))})
                Case enumMarkupDrawType.enumMarkup_Cloud
                    ' Half circles bulging out along each side of the dragged rectangle.
                    Dim pts As New List(Of PointF)
                    Dim bump As Single = Math.Max(8, Math.Min(r.Width, r.Height) / 4)
                    For side As Integer = 0 To 3
                        Dim p0 As PointF = corners(side), p1 As PointF = corners(side + 1)
                        Dim length As Single = CSng(Math.Sqrt((p1.X - p0.X) ^ 2 + (p1.Y - p0.Y) ^ 2))
                        If length = 0 Then Continue For
                        Dim n As Integer = Math.Max(1, CInt(Math.Round(length / bump)))
                        Dim dx As Single = (p1.X - p0.X) / length, dy As Single = (p1.Y - p0.Y) / length
                        Dim radius As Single = length / (2 * n)
                        For k As Integer = 0 To n - 1
                            Dim cx As Single = p0.X + dx * radius * (2 * k + 1), cy As Single = p0.Y + dy * radius * (2 * k + 1)
                            For t As Integer = 0 To 8
                                Dim theta As Double = Math.PI * t / 8
                                pts.Add(New PointF(cx - dx * radius * CSng(Math.Cos(theta)) + dy * radius * CSng(Math.Sin(theta)),
                                                   cy - dy * radius * CSng(Math.Cos(theta)) - dx * radius * CSng(Math.Sin(theta))))
                            Next
                        Next
                    Next
                    lines.Add(pts.ToArray())
                Case enumMarkupDrawType.enumMarkup_CheckShape
                    Dim s As Single = m.Size / 2
                    If m.Shape = 0 Then
                        lines.Add({New PointF(a.X - s, a.Y), New PointF(a.X - s / 3, a.Y + s), New PointF(a.X + s, a.Y - s)})
                    Else
                        lines.Add({New PointF(a.X - s, a.Y - s), New PointF(a.X + s, a.Y + s)})
                        lines.Add({New PointF(a.X - s, a.Y + s), New PointF(a.X + s, a.Y - s)})
                    End If
                Case enumMarkupDrawType.enumMarkup_Text
                    If m.Points.Count > 1 Then lines.Add(corners)
            End Select
            Return lines
        End Function

        Private Sub DrawMarkup(ByVal g As Graphics, ByVal m As Markup)
            Dim dpi As Single = m_Pages(m_Page).Dpi
            Dim lines As List(Of PointF()) = Outline(m)
            Using pen As New Pen(m.Color, Math.Max(1, m.Width * dpi / 72)), brush As New SolidBrush(m.Color)
                If m.Filled And lines.Count = 1 And m.Kind <> enumMarkupDrawType.enumMarkup_Scribble Then g.FillPolygon(Brushes.White, lines(0))
                For Each line As PointF() In lines
                    If line.Length > 1 Then g.DrawLines(pen, line)
                Next
                If m.Text <> "" Then
                    Using font As New Font(FontFamily.GenericSansSerif, 12 * dpi / 72, GraphicsUnit.Pixel)
                        g.DrawString(m.Text, font, brush, m.Points(0))
                    End Using
                End If
                If m.Selected Then
                    Dim box As RectangleF = MarkupBounds(m)
                    Using selection As New Pen(Color.Blue) With {.DashStyle = DashStyle.Dot}
                        g.DrawRectangle(selection, box.X, box.Y, box.Width, box.Height)
                    End Using
                End If
            End Using
        End Sub

        Private Function MarkupBounds(ByVal m As Markup) As RectangleF
            Dim pts As New List(Of PointF)(m.Points)
            For Each line As PointF() In Outline(m)
                pts.AddRange(line)
            Next
            Dim x0 As Single = pts.Min(Function(p) p.X), y0 As Single = pts.Min(Function(p) p.Y)
            Dim box As New RectangleF(x0, y0, pts.Max(Function(p) p.X) - x0, pts.Max(Function(p) p.Y) - y0)
            box.Inflate(5, 5)
            Return box
        End Function

        Public Sub MarkupAddFromFile(ByVal fileName As String)
            MarkupCreateFromXML(File.ReadAllText(fileName))
        End Sub

        ''' <summary>
        ''' Reads markups written as Form1 writes them: a Circle becomes an ellipse, any other
        ''' element a rectangle with its text. Unit "mm" or "native" (page pixels).
        ''' </summary>
        Public Sub MarkupCreateFromXML(ByVal xml As String)
            Dim doc As New Xml.XmlDocument()
            doc.LoadXml(xml)
            Dim unit As Xml.XmlNode = doc.SelectSingleNode("//Header/Unit")
            Dim factor As Single = 1
            If unit IsNot Nothing AndAlso LCase(unit.InnerText) = "mm" AndAlso m_Pages.Count > 0 Then factor = m_Pages(m_Page).Dpi / 25.4F
            For Each element As Xml.XmlNode In doc.SelectNodes("//Elements/Element")
                Dim boundary As Xml.XmlNode = element.SelectSingleNode("boundary")
                If boundary Is Nothing Then Continue For
                Dim m As Markup = NewMarkup(If(element.SelectSingleNode("type")?.InnerText = "Circle", enumMarkupDrawType.enumMarkup_Ellipse, enumMarkupDrawType.enumMarkup_Rectangle))
                m.Points.Add(New PointF(System.Xml.XmlConvert.ToSingle(boundary.Attributes("x1").Value) * factor, System.Xml.XmlConvert.ToSingle(boundary.Attributes("y1").Value) * factor))
                m.Points.Add(New PointF(System.Xml.XmlConvert.ToSingle(boundary.Attributes("x2").Value) * factor, System.Xml.XmlConvert.ToSingle(boundary.Attributes("y2").Value) * factor))
                If element.SelectSingleNode("page") IsNot Nothing Then m.Page = CInt(element.SelectSingleNode("page").InnerText)
                If element.SelectSingleNode("color") IsNot Nothing Then m.Color = ColorTranslator.FromHtml(element.SelectSingleNode("color").InnerText)
                If element.SelectSingleNode("linewidth") IsNot Nothing Then m.Width = CSng(Val(element.SelectSingleNode("linewidth").InnerText))
                If m.Kind = enumMarkupDrawType.enumMarkup_Rectangle And element.SelectSingleNode("text") IsNot Nothing Then m.Text = element.SelectSingleNode("text").InnerText
                m_Markups.Add(m)
            Next
            Invalidate()
        End Sub

        ' ---- Mouse ----

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Or m_Pages.Count = 0 Then Return
            m_Dragging = True
            m_Path = New List(Of PointF) From {ToPage(e.Location)}
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not m_Dragging Then Return
            m_Path.Add(ToPage(e.Location))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not m_Dragging Then Return
            m_Dragging = False
            m_Path.Add(ToPage(e.Location))
            Dim a As PointF = m_Path(0), b As PointF = m_Path(m_Path.Count - 1)
            Dim dpi As Single = m_Pages(m_Page).Dpi
            Dim distance As Double = Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2) / dpi * 25.4
            Select Case m_Tool
                Case Tool.ZoomArea
                    m_Tool = Tool.None
                    If Math.Abs(b.X - a.X) * m_Scale < 3 Or Math.Abs(b.Y - a.Y) * m_Scale < 3 Then Exit Select
                    m_Scale = Math.Min(ClientSize.Width / Math.Abs(b.X - a.X), ClientSize.Height / Math.Abs(b.Y - a.Y))
                    m_Offset = New PointF(ClientSize.Width / 2.0F - (a.X + b.X) / 2 * m_Scale, ClientSize.Height / 2.0F - (a.Y + b.Y) / 2 * m_Scale)
                Case Tool.Draw
                    m_Tool = Tool.None
                    Dim m As Markup = NewMarkup(m_DrawType)
                    Select Case m_DrawType
                        Case enumMarkupDrawType.enumMarkup_Scribble
                            m.Points.AddRange(m_Path)
                        Case enumMarkupDrawType.enumMarkup_Text
                            m.Text = Microsoft.VisualBasic.Interaction.InputBox("Teksti")
                            If m.Text = "" Then Exit Select
                            m.Points.Add(b)
                        Case enumMarkupDrawType.enumMarkup_CheckShape
                            m.Color = m_ShapeColor
                            m.Shape = m_ShapeType
                            m.Size = m_ShapeSize / 25.4F * dpi
                            m.Width = Math.Max(1, m.Width) * 2
                            m.Points.Add(b)
                        Case Else
                            m.Points.Add(a)
                            m.Points.Add(b)
                    End Select
                    If m.Points.Count > 0 Then m_Markups.Add(m)
                Case Tool.Action
                    Select Case m_MouseAction
                        Case enumMouseAction.enumMouseAction_MarkupSelect
                            Dim hit As Markup = m_Markups.LastOrDefault(Function(x) (x.Page = -1 Or x.Page = m_Page) AndAlso MarkupBounds(x).Contains(b))
                            For Each x As Markup In m_Markups
                                x.Selected = x Is hit
                            Next
                        Case enumMouseAction.enumMouseAction_Measure
                            RaiseEvent MeasuredValue(Me, New _DScviewerEvents_MeasuredValueEvent(1, Math.Round(distance, 2)))
                        Case enumMouseAction.enumMouseAction_MeasureArea
                            RaiseEvent MeasuredValue(Me, New _DScviewerEvents_MeasuredValueEvent(0, Math.Round(Math.Abs(b.X - a.X) * Math.Abs(b.Y - a.Y) / dpi / dpi * 25.4 * 25.4, 2)))
                        Case enumMouseAction.enumMouseAction_CalibrateDoc
                            RaiseEvent MeasuredValue(Me, New _DScviewerEvents_MeasuredValueEvent(2, Math.Round(distance, 2)))
                    End Select
            End Select
            Invalidate()
        End Sub

        ' ---- Compare ----

        Public Sub AddCompareDocument(ByVal fileName As String)
            m_Compare = ReadPages(fileName)
            m_CompareImage = Nothing
            Invalidate()
        End Sub

        Public Sub CloseCompareDocument()
            m_Compare = Nothing
            m_CompareImage = Nothing
            Invalidate()
        End Sub

        ''' <summary>
        ''' The current page against the compare document's page: white where both are white,
        ''' #F0F0F0 where both hold the same colour, red where they differ.
        ''' </summary>
        Private Function CompareImage() As Bitmap
            If m_CompareImage IsNot Nothing Then Return m_CompareImage
            Dim first As Bitmap = m_Pages(m_Page).Image
            Dim second As Bitmap = m_Compare(Math.Min(m_Page, m_Compare.Count - 1)).Image
            Dim w As Integer = Math.Max(first.Width, second.Width), h As Integer = Math.Max(first.Height, second.Height)
            Dim a() As Integer = Pixels(first, w, h), b() As Integer = Pixels(second, w, h)
            Dim white As Integer = Color.White.ToArgb()
            For i As Integer = 0 To a.Length - 1
                If a(i) <> b(i) Then
                    a(i) = Color.Red.ToArgb()
                ElseIf a(i) <> white Then
                    a(i) = &HFFF0F0F0
                End If
            Next
            m_CompareImage = New Bitmap(w, h, PixelFormat.Format32bppArgb)
            m_CompareImage.SetResolution(m_Pages(m_Page).Dpi, m_Pages(m_Page).Dpi)
            Dim data As BitmapData = m_CompareImage.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            Runtime.InteropServices.Marshal.Copy(a, 0, data.Scan0, a.Length)
            m_CompareImage.UnlockBits(data)
            Return m_CompareImage
        End Function

        ''' <summary>
        ''' The image's pixels on a white page of w x h.
        ''' </summary>
        Private Shared Function Pixels(ByVal image As Bitmap, ByVal w As Integer, ByVal h As Integer) As Integer()
            Using canvas As Bitmap = BlankImage(w, h)
                Using g As Graphics = Graphics.FromImage(canvas)
                    g.DrawImage(image, New Rectangle(0, 0, image.Width, image.Height))
                End Using
                Dim result(w * h - 1) As Integer
                Dim data As BitmapData = canvas.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
                Runtime.InteropServices.Marshal.Copy(data.Scan0, result, 0, result.Length)
                canvas.UnlockBits(data)
                Return result
            End Using
        End Function

        ' ---- Output ----

        Public Sub SaveCompareResult(ByVal fileName As String, ByVal type As String, ByVal scale As Double, ByVal dpi As Integer)
            If m_Compare Is Nothing Or m_Pages.Count = 0 Then Return
            WriteImage(New Bitmap(CompareImage()), fileName, type, scale, dpi)
        End Sub

        ''' <summary>
        ''' Writes the current page with its markups; the paper margin does not apply to a file.
        ''' </summary>
        Public Sub Export(ByVal fileName As String, ByVal type As String, ByVal scale As Double, ByVal margin As enumPaperMargin, ByVal dpi As Integer)
            If m_Pages.Count = 0 Then Return
            If UCase(type) <> "DXF" Then
                WriteImage(RenderPage(False), fileName, type, scale, dpi)
                Return
            End If
            Dim page As Page = m_Pages(m_Page)
            Dim dxf As New System.Text.StringBuilder("0" & vbLf & "SECTION" & vbLf & "2" & vbLf & "ENTITIES" & vbLf)
            Dim mm = Function(v As Single) (v / page.Dpi * 25.4).ToString("0.###", Globalization.CultureInfo.InvariantCulture)
            For Each m As Markup In m_Markups.Where(Function(x) x.Page = -1 Or x.Page = m_Page)
                For Each line As PointF() In Outline(m)
                    For i As Integer = 1 To line.Length - 1
                        dxf.Append(String.Join(vbLf, {"0", "LINE", "8", "0", "10", mm(line(i - 1).X), "20", mm(page.Image.Height - line(i - 1).Y), "30", "0",
                                                      "11", mm(line(i).X), "21", mm(page.Image.Height - line(i).Y), "31", "0"}) & vbLf)
                    Next
                Next
            Next
            dxf.Append("0" & vbLf & "ENDSEC" & vbLf & "0" & vbLf & "EOF" & vbLf)
            File.WriteAllText(fileName, dxf.ToString())
        End Sub

        ''' <summary>
        ''' Writes the image at scale times the page's size in pixels at dpi, as TIFF, PNG, JPEG
        ''' through System.Drawing's encoders, or as a one-page PDF holding it.
        ''' </summary>
        Private Sub WriteImage(ByVal image As Bitmap, ByVal fileName As String, ByVal type As String, ByVal scale As Double, ByVal dpi As Integer)
            Dim pageDpi As Single = m_Pages(m_Page).Dpi
            Dim factor As Double = scale * If(dpi > 0, dpi / pageDpi, 1)
            Dim output As New Bitmap(Math.Max(1, CInt(image.Width * factor)), Math.Max(1, CInt(image.Height * factor)), PixelFormat.Format32bppArgb)
            output.SetResolution(If(dpi > 0, dpi, pageDpi), If(dpi > 0, dpi, pageDpi))
            Using g As Graphics = Graphics.FromImage(output)
                g.InterpolationMode = InterpolationMode.NearestNeighbor
                g.PixelOffsetMode = PixelOffsetMode.Half
                g.DrawImage(image, New Rectangle(0, 0, output.Width, output.Height))
            End Using
            image.Dispose()
            Dim format As ImageFormat = Nothing
            Select Case UCase(type)
                Case "TIFF" : format = ImageFormat.Tiff
                Case "PNG" : format = ImageFormat.Png
                Case "JPEG" : format = ImageFormat.Jpeg
            End Select
            If format IsNot Nothing Then
                Using stream As New MemoryStream()
                    output.Save(stream, format)
                    File.WriteAllBytes(fileName, stream.ToArray())
                End Using
                ' Mono's Image.FromFile finds the path through File, which maps "\" under MONO_IOMAP,
                ' then opens it as written: such a path is written that way too, to read back.
                If fileName.Contains("\") Then output.Save(fileName, format)
            Else
                Using png As New MemoryStream()
                    output.Save(png, ImageFormat.Png)
                    Dim builder As New UglyToad.PdfPig.Writer.PdfDocumentBuilder()
                    Dim w As Double = output.Width / output.HorizontalResolution * 72, h As Double = output.Height / output.VerticalResolution * 72
                    builder.AddPage(w, h).AddPng(png.ToArray(), New UglyToad.PdfPig.Core.PdfRectangle(0, 0, w, h))
                    File.WriteAllBytes(fileName, builder.Build())
                End Using
            End If
            output.Dispose()
        End Sub

        Public Sub SelectPrinter(ByVal driver As String, ByVal device As String, ByVal port As String)
            m_Printer = device
        End Sub

        ''' <summary>
        ''' Prints the current page as the view draws it, at its own size, or fitted to the paper's
        ''' margins, at their top left or centred on them.
        ''' </summary>
        Public Sub Print()
            If m_Pages.Count = 0 Then Return
            Using doc As New PrintDocument()
                If Not UseDefaultPrinter Then doc.PrinterSettings.PrinterName = m_Printer
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Using bmp As Bitmap = RenderPage(True)
                            Dim dpi As Single = m_Pages(m_Page).Dpi
                            Dim size As New SizeF(bmp.Width / dpi * 100, bmp.Height / dpi * 100)
                            Dim area As Rectangle = e.MarginBounds
                            If PrintFitToPaper Then
                                Dim s As Single = Math.Min(area.Width / size.Width, area.Height / size.Height)
                                size = New SizeF(size.Width * s, size.Height * s)
                            End If
                            Dim at As New PointF(area.Left, area.Top)
                            If PrintCenterOnPaper Then at = New PointF(area.Left + (area.Width - size.Width) / 2, area.Top + (area.Height - size.Height) / 2)
                            e.Graphics.DrawImage(bmp, at.X, at.Y, size.Width, size.Height)
                        End Using
                    End Sub
                doc.Print()
            End Using
        End Sub

    End Class

End Namespace
