''' <summary>
''' Drives the main window's markup, measuring, comparison and saving features through clicks and
''' drags on the viewer control, each test starting from a fresh window with a generated PNG open.
''' All control access goes through Run, so it executes on the forms' thread; values needed after a
''' job are captured in locals and asserted outside it. Results are read back from the viewer's undo
''' count, the status bar text and counts of coloured pixels in snapshots or saved files. Paths for
''' the dialogs are queued in Answers beforehand, in the order the dialogs appear.
''' </summary>
Public Class MarkupTests

    Private Shared Function Middle(view As Control) As Point
        ' The centre uses integer halves of the control's size, so a 301 by 201 view gives (150,
        ' 100).
        Return New Point(view.Width \ 2, view.Height \ 2)
    End Function

    Private Shared Function Offset(p As Point, dx As Integer, dy As Integer) As Point
        Return New Point(p.X + dx, p.Y + dy)
    End Function

    <Fact>
    Public Sub ADrawnMarkupCanBeUndone()
        Dim form = Open(StartProgram(), Png())
        Run(Sub()
                Dim view = form.AxScviewer1
                For Each tool As Button In {form.BTN_draw, form.BTN_nelio, form.BTN_round, form.BTN_arrow, form.BTN_pilvi}
                    Click(tool)
                    ' Every drag runs from 30 left and 20 above the centre to the mirror point, so
                    ' all five markups cover the same 60 by 40 box.
                    Drag(view, Offset(Middle(view), -30, -20), Offset(Middle(view), 30, 20))
                Next
                Assert.Equal(5, view.MarkupCanUndo)
                Click(form.BTN_cancel)
                Assert.Equal(4, view.MarkupCanUndo)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePenMenusSetTheColourAndWidthOfTheNextMarkup()
        Dim form = Open(StartProgram(), Png())
        Dim thin As Integer, thick As Integer
        Run(Sub()
                Dim view = form.AxScviewer1
                Click(form.OhutToolStripMenuItem)
                Click(form.PunainenToolStripMenuItem)
                Click(form.BTN_nelio)
                ' Both rectangles are 50 by 60 and sit apart, left and right of the centre, so
                ' their pixel counts differ by pen width, not by size.
                Drag(view, Offset(Middle(view), -60, -30), Offset(Middle(view), -10, 30))
                Click(form.PaksuToolStripMenuItem)
                Click(form.SininenToolStripMenuItem)
                Click(form.BTN_nelio)
                Drag(view, Offset(Middle(view), 10, -30), Offset(Middle(view), 60, 30))
                Dim shown As Bitmap = Snapshot(view)
                thin = Count(shown, Function(c) c.R > 200 And c.G < 60 And c.B < 60)
                thick = Count(shown, Function(c) c.B > 200 And c.R < 60 And c.G < 60)
            End Sub)
        Assert.True(thin > 0 And thick > 2 * thin, thin & " red, " & thick & " blue")
    End Sub

    <Fact>
    Public Sub AMeasuringDragPutsItsValueInTheStatusBar()
        Dim form = Open(StartProgram(), Png())
        Run(Sub()
                Dim view = form.AxScviewer1
                Dim a As Point = Offset(Middle(view), -40, -20), b As Point = Offset(Middle(view), 40, 20)
                Dim x1, y1, x2, y2 As Integer
                view.ScreenToWorld(a.X, a.Y, x1, y1)
                view.ScreenToWorld(b.X, b.Y, x2, y2)
                Click(form.BTN_etaisyys)
                Drag(view, a, b)
                ' Double.Parse reads the number left after the label's prefix is removed, using
                ' the current culture.
                Dim distance As Double = Double.Parse(form.ToolStripStatusLabel_Measurement.Text.Replace("Mitattu etäisyys : ", ""))
                ' World distance over 100 dpi gives inches, and times 25.4 gives millimetres,
                ' compared at 0 decimals: a world length of 100 gives 25.4, which matches any
                ' reading that rounds to 25.
                Assert.Equal(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) / 100 * 25.4, distance, 0)
                Click(form.BTN_pintaala)
                Drag(view, a, b)
                Dim area As Double = Double.Parse(form.ToolStripStatusLabel_Measurement.Text.Replace("Mitattu alue : ", ""))
                Dim expected As Double = (x2 - x1) * (y2 - y1) / 100 / 100 * 25.4 * 25.4
                ' The area is accepted within 5 percent of width times height in square
                ' millimetres.
                Assert.InRange(area, expected * 0.95, expected * 1.05)
                Click(form.BTN_kalibroi)
                ' A drag that starts and ends at the same point measures zero.
                Drag(view, a, a)
                Assert.Equal("Mitattu etäisyys : 0", form.ToolStripStatusLabel_Measurement.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AcceptAndRejectPlaceTheirMarks()
        Dim form = Open(StartProgram(), Png())
        Run(Sub()
                Dim view = form.AxScviewer1
                Click(form.Button_Accept)
                ' A press and release at one point places the mark.
                Drag(view, Middle(view), Middle(view))
                Assert.True(Count(Snapshot(view), Function(c) c.G > 200 And c.R < 100 And c.B < 60) > 20)
                Click(form.Button_Reject)
                Drag(view, Offset(Middle(view), 60, 0), Offset(Middle(view), 60, 0))
                Assert.True(Count(Snapshot(view), Function(c) c.R > 200 And c.G < 80 And c.B < 60) > 20)
                Assert.Equal(2, view.MarkupCanUndo)
            End Sub)
    End Sub

    <Fact>
    Public Sub TwoDifferentImagesCompareRedWhereTheyDifferAndTheChangesAreMarked()
        ' The opened page and the page queued for comparison have their boxes at (24, 20) and
        ' (120, 40), which do not overlap.
        Dim form = Open(StartProgram(), Png(24, 20))
        Answers.Enqueue(Png(120, 40))
        Run(Sub()
                Click(form.BTN_AddCompare)
                Assert.True(form.BTN_closecompare.Enabled)
                Assert.True(Count(Snapshot(form.AxScviewer1), Function(c) c.ToArgb() = Color.Red.ToArgb()) > 100)
            End Sub)
        ' Shown is cleared so that the check after marking finds no dialog shown by it.
        Shown.Clear()
        Run(Sub()
                ' The one change found, at (25, 21), is marked by a circle whose right edge is at 387.5,
                ' written with a point under a locale with a decimal comma too.
                Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fi-FI")
                Try
                    Click(form.BTN_markchanges)
                Finally
                    ' The culture is restored in Finally so that later code on this thread keeps
                    ' its own culture.
                    Threading.Thread.CurrentThread.CurrentCulture = culture
                End Try
            End Sub)
        Assert.Empty(Shown)
        Run(Sub()
                Assert.Equal(1, form.sChangeCount)
                Assert.Equal(1, form.AxScviewer1.MarkupCanUndo)
                Click(form.BTN_closecompare)
                Assert.Equal(0, Count(Snapshot(form.AxScviewer1), Function(c) c.ToArgb() = Color.Red.ToArgb()))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheComparisonAndTheMarkupsAreSavedInEachType()
        Dim form = Open(StartProgram(), Png(20, 20))
        Answers.Enqueue(Png(120, 40))
        Run(Sub()
                Click(form.BTN_AddCompare)
                Click(form.PunainenToolStripMenuItem)
                Click(form.BTN_nelio)
                ' One red 120 by 60 rectangle around the centre is the only markup.
                Drag(form.AxScviewer1, Offset(Middle(form.AxScviewer1), -60, -30), Offset(Middle(form.AxScviewer1), 60, 30))
            End Sub)
        For Each type As String In {".tif", ".png", ".jpg", ".pdf"}
            Dim comparison As String = TempFile("comparison" & type), markups As String = TempFile("markups" & type)
            ' The first queued path answers the save dialog of the first menu item clicked below,
            ' and the second answers that of the next.
            Answers.Enqueue(comparison)
            Answers.Enqueue(markups)
            Run(Sub()
                    Click(form.VertailuToolStripMenuItem)
                    Click(form.PunakynäToolStripMenuItem1)
                End Sub)
            If type = ".pdf" Then
                For Each file As String In {comparison, markups}
                    Using pdf = UglyToad.PdfPig.PdfDocument.Open(file)
                        ' For PDF only the page count is checked, one page per file.
                        Assert.Equal(1, pdf.NumberOfPages)
                    End Using
                Next
            Else
                Using image As Bitmap = CType(Image.FromFile(comparison), Bitmap)
                    Assert.True(Count(image, Function(c) c.R > 200 And c.G < 60 And c.B < 60) > 100)
                End Using
                Using image As Bitmap = CType(Image.FromFile(markups), Bitmap)
                    Assert.True(Count(image, Function(c) c.R > 200 And c.G < 60 And c.B < 60) > 100)
                    Assert.True(Count(image, Function(c) c.R < 60 And c.G < 60 And c.B < 60) > 100)
                End Using
            End If
        Next
        ' The DXF export is checked by counting lines that are exactly LINE; four are expected.
        Dim dxf As String = TempFile("markups.dxf")
        Answers.Enqueue(dxf)
        Run(Sub() Click(form.PunakynäToolStripMenuItem1))
        Assert.Equal(4, IO.File.ReadAllLines(dxf).Count(Function(line) line = "LINE"))
    End Sub
End Class
