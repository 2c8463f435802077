''' <summary>
''' Drives the viewer end to end: each test starts the program, opens a TIFF, PDF, PNG or plot file
''' into a form, and then checks the form inside Run. The checks cover the form's labels, its menu
''' and button states, and the AxScviewer1 control's page size and current page. Zoom and watermark
''' checks count pixel colours in a Snapshot of the viewer. The print test then polls a folder for
''' the output file.
''' </summary>
Public Class ViewerTests

    <Fact>
    Public Sub OpeningATiffFillsTheInformationAndDrawsTheWatermark()
        Dim file As String = Tiff()
        Dim form = Open(StartProgram(), file)
        Run(Sub()
                Assert.Equal("Sivuja: 2", form.lblPageCount.Text)
                Assert.Equal("Kyniä: 0", form.lblPens.Text)
                Assert.Equal("Resoluutio: 100 dpi", form.lblResolution.Text)
                Assert.Equal("Koko: 51 x 25 mm", form.lblPagesize.Text)
                Assert.Equal("1 / 2", form.lblPage.Text)
                Assert.Equal(file, form.ToolStripStatusLabel_Filename.Text)
                Assert.True(form.BTN_AddCompare.Enabled)
                Assert.False(form.KäännäToolStripMenuItem.Enabled)
                ' Counts grey pixels with R = G = B and a channel value strictly between 150 and
                ' 230; (200,200,200) counts, while white (255) and black (0) do not, and at least
                ' 101 such pixels must be present.
                Dim watermark As Integer = Count(Snapshot(form.AxScviewer1), Function(c) c.R = c.G And c.G = c.B And c.R > 150 And c.R < 230)
                Assert.True(watermark > 100, watermark & " watermark pixels")
            End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAPdfCountsItsPagesAndAllowsRotating()
        Dim form = Open(StartProgram(), Pdf())
        Run(Sub()
                Assert.Equal("Sivuja: 2", form.lblPageCount.Text)
                Assert.Equal("Resoluutio: 72 dpi", form.lblResolution.Text)
                Assert.Equal("Koko: 210 x 297 mm", form.lblPagesize.Text)
                Assert.True(form.KäännäToolStripMenuItem.Enabled)
                Click(form.AstettaToolStripMenuItem)
                Dim width, height As Double
                form.AxScviewer1.GetPageSize(0, width, height)
                ' GetPageSize returns Doubles, so the values are rounded before comparing; the 210
                ' x 297 page reads 297 x 210 after the first rotate click.
                Assert.Equal({297, 210}, {Math.Round(width), Math.Round(height)})
                Click(form.AstettaToolStripMenuItem1)
                form.AxScviewer1.GetPageSize(0, width, height)
                ' The second rotate item is checked against the same 297 x 210 result.
                Assert.Equal({297, 210}, {Math.Round(width), Math.Round(height)})
            End Sub)
    End Sub

    <Fact>
    Public Sub APlotFileCountsThePensItsCommandsSelect()
        Dim file As String = TempFile("plot.plt")
        ' Pens are selected as SP1, SP2, SP1 again and SP0, and two pens are expected, so the
        ' repeated SP1 and the SP0 must not add to the count.
        IO.File.WriteAllText(file, "IN;SP1;PD0,0,100,100;SP2;PA0,0;SP1;SP0;")
        Dim form = Open(StartProgram(), file)
        Run(Sub()
                Assert.Equal("Sivuja: 1", form.lblPageCount.Text)
                Assert.Equal("Kyniä: 2", form.lblPens.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeReadShowsAnError()
        Dim file As String = TempFile("broken.png")
        IO.File.WriteAllText(file, "not an image")
        ' Shown is cleared first so its count reflects only what this open produces, which the
        ' test expects to be two entries.
        Shown.Clear()
        Dim form = Open(StartProgram(), file)
        Assert.Equal(2, Shown.Count)
        ' With nothing loaded, the page label is expected to read 0 of 0.
        Run(Sub() Assert.Equal("0 / 0", form.lblPage.Text))
    End Sub

    <Fact>
    Public Sub PagingMovesAndStopsAtTheEnds()
        Dim form = Open(StartProgram(), Tiff())
        Run(Sub()
                Click(form.Button2)
                Assert.Equal("2 / 2", form.lblPage.Text)
                ' The TIFF's second page reports swapped dimensions, 25 x 51 against 51 x 25 on
                ' page one.
                Assert.Equal("Koko: 25 x 51 mm", form.lblPagesize.Text)
                Click(form.Button2)
                ' Button2 on the last page must not advance, and two Button1 clicks from page 2
                ' must stop at page 1.
                Assert.Equal("2 / 2", form.lblPage.Text)
                Click(form.Button1)
                Click(form.Button1)
                Assert.Equal("1 / 2", form.lblPage.Text)
                Assert.Equal("Koko: 51 x 25 mm", form.lblPagesize.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoomStepsAndAreaChangeTheScale()
        Dim form = Open(StartProgram(), Png())
        Run(Sub()
                Dim view = form.AxScviewer1
                Click(form.BTN_fit2screen)
                Dim fitted As Integer = Count(Snapshot(view), AddressOf IsWhite)
                Click(form.BTN_zoomout)
                Dim smaller As Integer = Count(Snapshot(view), AddressOf IsWhite)
                Click(form.BTN_zoomin)
                Click(form.BTN_zoomin)
                Dim larger As Integer = Count(Snapshot(view), AddressOf IsWhite)
                ' More zoom should show more white, so the counts must rise from zoom-out to fit
                ' to two zoom-ins.
                Assert.True(smaller < fitted And fitted < larger, smaller & " < " & fitted & " < " & larger)
                Click(form.BTN_selectarea)
                Dim middle As New Point(view.Width \ 2, view.Height \ 2)
                Drag(view, middle, New Point(middle.X + 20, middle.Y + 20))
                ' After a 20 by 20 pixel area drag in the centre, every pixel of the view (width
                ' times height) must be white.
                Assert.Equal(view.Width * view.Height, Count(Snapshot(view), AddressOf IsWhite))
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsTextInAPdfAndNotInAnImage()
        Dim form = Open(StartProgram(), Pdf())
        Run(Sub()
                form.TXT_search.Text = "needle"
                Click(form.BTN_search)
                Assert.Equal(1, form.AxScviewer1.CurrentPage)
            End Sub)
        ' The same form is reused, and TXT_search still holds "needle" when the TIFF is searched.
        Open(form, Tiff())
        Run(Sub()
                Click(form.BTN_search)
                Assert.Equal(0, form.AxScviewer1.CurrentPage)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintSendsThePageToTheFilePrinter()
        ' Files already in HOME/PDF are counted first so that only the new output is detected.
        Dim printed As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before As Integer = If(IO.Directory.Exists(printed), IO.Directory.GetFiles(printed).Length, 0)
        Dim form = Open(StartProgram(), Png())
        Run(Sub()
                ' Clearing the default instance makes the next access create a new Form_Print,
                ' which the test then reads.
                NET_Viewer.My.MyProject.Forms.Form_Print = Nothing
                Click(form.TulostaToolStripMenuItem)
                Dim print = NET_Viewer.My.MyProject.Forms.Form_Print
                print.ListBox_Tulostin.SelectedItem = "PDF"
                Assert.Equal("PDF", print.ListBox_Tulostin.SelectedItem)
                print.CheckBox_Fit2Page.Checked = True
                Click(print.Button_Print)
                Assert.True(print.IsDisposed)
            End Sub)
        Dim waited As Integer = 0
        ' Polls at most 300 times at 100 ms each, about 30 seconds, until the folder's file count
        ' changes.
        Do While waited < 300 And If(IO.Directory.Exists(printed), IO.Directory.GetFiles(printed).Length, 0) = before
            Threading.Thread.Sleep(100)
            waited += 1
        Loop
        ' Exactly one new file must appear.
        Assert.Equal(before + 1, IO.Directory.GetFiles(printed).Length)
    End Sub
End Class
