Imports System.IO
Imports SCVIEWERLib

Public Class Form1
    ''' <summary>
    ''' Loaded file format, compared in AddStampXML to choose the world-to-millimetre divisor: DXF
    ''' and PLT use 10000, and every other value uses 1016.
    ''' </summary>
    Dim m_eLoadedFormat                  As Integer

    ''' <summary>
    ''' Coordinates of detected changes, written by FIND_CHANGES and read by BTN_markchanges_Click.
    ''' The bound of 10 gives indices 0 to 10, and FIND_CHANGES fills at most indices 0 to 9.
    ''' </summary>
    Public iChangeX(10)             As Long
    Public iChangeY(10)             As Long
    ''' <summary>
    ''' Number of changed spots found by the last FIND_CHANGES run. It keeps counting past 10 even
    ''' though only the first 10 positions are stored, so readers cap it with Math.Min before
    ''' indexing the arrays.
    ''' </summary>
    Public sChangeCount             As Single

    ''' <summary>
    ''' Size of the current page as returned by GetPageSize, refreshed on open and on each page
    ''' change. AddStampXML declares locals with the same names, so stamping never alters these.
    ''' </summary>
    Public dWidth As Double = 0
    Public dHeight As Double = 0

    ''' <summary>
    ''' Reads up to three lines from the settings file: the first is the markup line width, the
    ''' second the colour code and the third the registration code, and later lines are ignored. A
    ''' missing file leaves every global untouched and still returns True. Any exception returns
    ''' False, which Form1_Load does not check.
    ''' </summary>
    Private Function GET_SETTINGS_AND_REGISTERATION_FROM_FILE() As Boolean
        Dim strWidth As String = ""
        Dim strColor As String = ""
        Dim sTemp As String = ""
        Dim sCounter As Single = 0.0
        Try
            ' Try to read from file...
            sTemp = ""
            If File.Exists(strPersonalDataFolder & "\NETV_0_ERROR.jpg") = True Then
                For Each line As String In IO.File.ReadAllLines(strPersonalDataFolder & "\NETV_0_ERROR.jpg")
                    ' sCounter is the zero-based line index, and the exact comparisons pick which
                    ' of the first three lines goes into which string.
                    If sCounter = 0.0 Then strWidth = line
                    If sCounter = 1.0 Then strColor = line
                    If sCounter = 2.0 Then sTemp = line
                    sCounter += 1.0
                Next

                ' IsNumeric guards the conversion, so an empty or non-numeric line keeps the
                ' previous draw_dWidth. Only 0.5, 1.0 and 2.0 tick a width menu item, so a value
                ' such as 1.5 is still applied to drawing but leaves no item checked.
                If IsNumeric(strWidth) = True Then
                    draw_dWidth = CDbl(strWidth)
                    If draw_dWidth = 0.5 Then OhutToolStripMenuItem.Checked = True
                    If draw_dWidth = 1.0 Then NormaaliToolStripMenuItem.Checked = True
                    If draw_dWidth = 2.0 Then PaksuToolStripMenuItem.Checked = True
                End If
                ' Colour codes 1 to 6 match the mapping in SET_MARKUP_VALUES. For example, a line
                ' reading 4 selects blue and ticks SininenToolStripMenuItem, while 7 is stored but
                ' ticks nothing.
                If IsNumeric(strColor) = True Then
                    draw_sColor = CSng(strColor)
                    If draw_sColor = 1.0 Then PunainenToolStripMenuItem.Checked = True
                    If draw_sColor = 2.0 Then MustaToolStripMenuItem.Checked = True
                    If draw_sColor = 3.0 Then ValkoinenToolStripMenuItem.Checked = True
                    If draw_sColor = 4.0 Then SininenToolStripMenuItem.Checked = True
                    If draw_sColor = 5.0 Then VihreäToolStripMenuItem.Checked = True
                    If draw_sColor = 6.0 Then KeltainenToolStripMenuItem.Checked = True
                End If

                ' Any non-blank third line counts as registered. The code is stored as read, and
                ' the register and order menu items are switched off.
                If Trim(sTemp) <> "" Then
                    bIsRegistered = True
                    strRegCode = sTemp
                    RekisteröiToolStripMenuItem_Register.Enabled = False
                    TilaaToolStripMenuItem.Enabled = False

                End If
            End If

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Settings are loaded first so that the registration flag and draw values exist before the
    ''' trial check and before SET_MARKUP_VALUES pushes them to the viewer.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dCreateTime As DateTime
        Dim dCurrentTime As DateTime

        Try

            GET_SETTINGS_AND_REGISTERATION_FROM_FILE()

            TulostaToolStripMenuItem.Enabled = True
            TallennaToolStripMenuItem.Enabled = True

            ' The deadline is the folder's creation time plus 10 days. For a folder created on day
            ' 0, opening still works until that moment passes, after which the open button and
            ' menu item are disabled and a message is shown.
            If bIsRegistered = False Then
                dCreateTime = IO.Directory.GetCreationTime(strSoftwareFolder & "\CMap").AddDays(10)
                dCurrentTime = DateTime.Now
                If dCreateTime < dCurrentTime Then
                    AvaaToolStripMenuItem.Enabled = False
                    BTN_avaa.Enabled = False
                    MsgBox("Ohjelman koeaika on päättynyt")
                End If
            End If

            ToolStripStatusLabel_cordinates.Text = ""
            ToolStripStatusLabel_Measurement.Text = ""
            AxScviewer1.SetSerialNumber("YOUR-SCVIEWER-SERIAL-NUMBER")

            ToolStripStatusLabel_Filename.Text = ""
            lblPage.Text = "0 / 0"
            ' Applies the width and colour read from the settings file to the viewer's markup
            ' tool.
            SET_MARKUP_VALUES()

        Catch
            MsgBox("Virhe ohjelman käynnistyksessä! " & Err.Description, vbOKOnly, "Virhe!")
        End Try
    End Sub

    Private Sub BTN_avaa_Click(sender As Object, e As EventArgs) Handles BTN_avaa.Click
        OPEN_DOCUMENT()
    End Sub


    ''' <summary>
    ''' Fills the info labels from the newly loaded document. OPEN_DOCUMENT calls it right after
    ''' LoadFile, so the viewer already reports the new page count, pen count and resolution. Any
    ''' viewer error returns False, which the caller ignores.
    ''' </summary>
    Private Function SETUP_FORM_VALUES() As Boolean
        Try
            lblPageCount.Text = "Sivuja: " & AxScviewer1.GetNumPages
            lblPens.Text = "Kyniä: " & AxScviewer1.GetNumPens
            lblResolution.Text = "Resoluutio: " & AxScviewer1.GetResolution & " dpi"

            ' Page navigation is switched on only for documents with more than one page.
            If AxScviewer1.GetNumPages > 1 Then
                Button1.Enabled = True
                Button2.Enabled = True
            End If

            ' Page index 0 is the first page. The size is written into the form fields dWidth and
            ' dHeight and shown rounded, so 209.9 x 297.04 becomes "210 x 297".
            AxScviewer1.GetPageSize(0, dWidth, dHeight)
            lblPagesize.Text = "Koko: " & Math.Round(dWidth, 0) & " x " & Math.Round(dHeight, 0) & " mm"
            Return True
        Catch
            Return False
        End Try
    End Function
    Private Sub BTN_fit2screen_Click(sender As Object, e As EventArgs) Handles BTN_fit2screen.Click
        AxScviewer1.SetZoomType(enumZoomType.enumZoomType_FitPage)
    End Sub

    Private Sub BTN_selectarea_Click(sender As Object, e As EventArgs) Handles BTN_selectarea.Click
        AxScviewer1.SetZoomType(enumZoomType.enumZoomType_ZoomIn)
    End Sub

    Private Sub BTN_zoomin_Click(sender As Object, e As EventArgs) Handles BTN_zoomin.Click
        AxScviewer1.SetZoomType(enumZoomType.enumZoomType_ZoomInFixed)
    End Sub

    Private Sub BTN_zoomout_Click(sender As Object, e As EventArgs) Handles BTN_zoomout.Click
        AxScviewer1.SetZoomType(enumZoomType.enumZoomType_ZoomOutFixed)
    End Sub

    Private Sub AvaaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvaaToolStripMenuItem.Click
        OPEN_DOCUMENT()
    End Sub

    ''' <summary>
    ''' Shows the open dialog and, on OK, replaces the current document and any compare document
    ''' with the chosen file, then refreshes labels and buttons. Cancelling changes nothing and
    ''' still returns True. A viewer error shows its message and returns False.
    ''' </summary>
    Private Function OPEN_DOCUMENT() As Boolean
        Try
            OpenFileDialog1.FileName = "" ' Default file name
            ' The first filter entry combines all the listed extensions, so one choice shows every
            ' openable file.
            OpenFileDialog1.Filter = "Kaikki tuetut formaatit (*.pdf;*.tif;*.dxf;*.plt;*.png;*.jpg)|*.pdf;*.tif;*.dxf;*.plt;*.png;*.jpg|Acrobat PDF (*.pdf)|*.pdf|TIFF (*.tif)|*.tif|DXF (*.dxf)|*.dxf|HPGL/2 (*.plt)|*.plt|Portable Network Graphics (*.png)|*.png" ' Filter files by extension

            ' Process open file dialog box results
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Open selected document
                AxScviewer1.CloseFile()
                ' Both the main file and any compare document are closed before loading, so the
                ' new file starts without a comparison attached.
                AxScviewer1.CloseCompareDocument()

                AxScviewer1.LoadFile(OpenFileDialog1.FileName)

                ' Rotation uses PDF calls, so the rotate menu is offered only when the lower-cased
                ' extension is .pdf; for example, "Plan.PDF" qualifies.
                If LCase(IO.Path.GetExtension(OpenFileDialog1.FileName)) = ".pdf" Then
                    KäännäToolStripMenuItem.Enabled = True
                Else
                    KäännäToolStripMenuItem.Enabled = False
                End If

                SETUP_FORM_VALUES()
                BTN_AddCompare.Enabled = True
                ToolStripStatusLabel_Filename.Text = OpenFileDialog1.FileName
                ' The page label is one-based, so a newly opened 5-page file shows "1 / 5".
                lblPage.Text = "1 / " & AxScviewer1.GetNumPages

                bIsRegistered = False
                If bIsRegistered = False Then
                    AxScviewer1.SetWatermarkFont("Ariel", 100, 400, 0)
                    AxScviewer1.SetWatermarkText("NETTI Viewer", RGB(0, 0, 0), 0.3F, 45)
                    AxScviewer1.EnableWatermark = True
                    TallennaToolStripMenuItem.Enabled = False
                End If

            End If

            Return True
        Catch
            MsgBox(Err.Description)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds a Rubber Stamp markup as an XML string and passes it to MarkupCreateFromXML. The
    ''' stamp is 100 by 30 millimetres, centred on the middle of the visible viewer area on the
    ''' current page, with the given text, text colour and background colour.
    ''' </summary>
    Private Sub AddStampXML(ByVal csStampText As String, ByVal crText As Color, ByVal crBack As Color)
        Dim csXMLData As String
        Dim csTemp As String

        Dim x1 As Double
        Dim y1 As Double
        Dim x2 As Double
        Dim y2 As Double

        csXMLData = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>" &
            "<SCMarkupFormat>" &
            "<Header>" &
            "<Unit>mm</Unit>" &
            "</Header>" &
            "<Elements>" & "\r\n" &
            "<Element>" & "\r\n" &
            "<type>Rubber Stamp</type>" &
            "<layer>0</layer>"

        'Set Page
        csTemp = "<page>" & AxScviewer1.CurrentPage.ToString & "</page>"
        csXMLData = csXMLData & csTemp

        'Set area of stamp to the center of the view (don't forget to convert screen 
        'coordinates to world coordinates)
        Dim iScreenWidth As Integer
        Dim iScreenHeight As Integer
        Dim iWorldX As Integer
        Dim iWorldY As Integer

        iScreenWidth = AxScviewer1.Width
        iScreenHeight = AxScviewer1.Height

        iWorldX = 0
        iWorldY = 0
        ' Converting the top-left and bottom-right screen corners gives the world coordinates of
        ' the visible area. iWorldX and iWorldY serve as output variables for both calls, so each
        ' result is copied out before the next call.
        AxScviewer1.ScreenToWorld(0, 0, iWorldX, iWorldY)

        x1 = iWorldX
        y1 = iWorldY

        AxScviewer1.ScreenToWorld(iScreenWidth, iScreenHeight, iWorldX, iWorldY)
        x2 = iWorldX
        y2 = iWorldY

        ' World units are converted to millimetres to match the Unit element in the header. For a
        ' non-DXF file, 2032 gives 2032 / 1016 * 25.4 = 50.8 mm; for DXF or PLT, 20000 gives 20000
        ' / 10000 * 25.4 = 50.8 mm.
        If m_eLoadedFormat = enumLoadedFormat.LOADED_FORMAT_DXF Or
            m_eLoadedFormat = enumLoadedFormat.LOADED_FORMAT_PLT Then
            x1 = x1 / 10000.0 * 25.4
            x2 = x2 / 10000.0 * 25.4
            y1 = y1 / 10000.0 * 25.4
            y2 = y2 / 10000.0 * 25.4
        Else
            x1 = x1 / 1016.0 * 25.4
            x2 = x2 / 1016.0 * 25.4
            y1 = y1 / 1016.0 * 25.4
            y2 = y2 / 1016.0 * 25.4
        End If

        'make sure we have top left and bottom right corner
        If (x1 > x2) Then
            Dim x3 As Double
            x3 = x1
            x1 = x2
            x2 = x3
        End If

        If (y1 > y2) Then
            Dim y3 As Double
            y3 = y1
            y1 = y2
            y2 = y3
        End If

        'we want to get an area of fixed width and height (always in mm in this case) centered at the 
        ' center of the screen
        Dim centerX As Double = (x1) + (x2 - x1) / 2.0
        Dim centerY As Double = (y1) + (y2 - y1) / 2.0

        ' These locals shadow the form fields of the same name, so the fixed stamp size never
        ' overwrites the stored page size.
        Dim dWidth As Double = 100.0
        Dim dHeight As Double = 30.0
        x1 = centerX - dWidth / 2.0
        x2 = centerX + dWidth / 2.0
        y1 = centerY - dHeight / 2.0
        y2 = centerY + dHeight / 2.0

        'Set the boundary
        csTemp = "<boundary " & "x1=" & Chr(39) & x1.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
        csTemp = csTemp & "y1=" & Chr(39) & y1.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
        csTemp = csTemp & "x2=" & Chr(39) & x2.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
        csTemp = csTemp & "y2=" & Chr(39) & y2.ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39)
        csTemp = csTemp & "/>"

        csXMLData = csXMLData & csTemp

        'Set Text
        'change the text of the rubber stamp element here
        csTemp = "<text>" & csStampText & "</text>"
        csXMLData = csXMLData & csTemp

        ' change the color of the Stamp so the above old stamp properties will be changed:
        ' set text color
        csTemp = "<textcolor>"
        ' ToHtml yields a colour name for known colours such as Red and a #RRGGBB string
        ' otherwise.
        csTemp = csTemp & System.Drawing.ColorTranslator.ToHtml(crText)
        csTemp = csTemp & "</textcolor>"
        csXMLData = csXMLData & csTemp

        ' set background color
        csTemp = "<backcolor>"
        csTemp = csTemp & System.Drawing.ColorTranslator.ToHtml(crBack)
        csTemp = csTemp & "</backcolor>"
        csXMLData = csXMLData & csTemp

        csXMLData = csXMLData & "<font italic='0' facename='Times New Roman'/>" &
        "<transparent/></Element></Elements></SCMarkupFormat>"

        ' The viewer parses the finished XML and adds the element, and Invalidate repaints the
        ' control so the stamp appears at once.
        AxScviewer1.MarkupCreateFromXML(csXMLData)
        AxScviewer1.Invalidate()
    End Sub


    ''' <summary>
    ''' Adds a second document to compare with the open one and enables the compare tools, while the
    ''' rotate menu is switched off. Cancelling the dialog leaves everything unchanged.
    ''' </summary>
    Private Sub BTN_AddCompare_Click(sender As Object, e As EventArgs) Handles BTN_AddCompare.Click
        OpenFileDialog1.FileName = "" ' Default file name
        OpenFileDialog1.Filter = "Kaikki tuetut formaatit (*.pdf;*.tif;*.dxf;*.plt;*.png;*.jpg)|*.pdf;*.tif;*.dxf;*.plt;*.png;*.jpg|Acrobat PDF (*.pdf)|*.pdf|TIFF (*.tif)|*.tif|DXF (*.dxf)|*.dxf|HPGL/2 (*.plt)|*.plt|Portable Network Graphics (*.png)|*.png" ' Filter files by extension

        ' Process open file dialog box results
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Open selected document
            AxScviewer1.AddCompareDocument(OpenFileDialog1.FileName)
            BTN_compare_find_changes.Enabled = True
            BTN_closecompare.Enabled = True
            BTN_markchanges.Enabled = True
            VertailuToolStripMenuItem.Enabled = True
            KäännäToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Removes the comparison and disables the compare buttons and the save-comparison menu item
    ''' that BTN_AddCompare_Click enabled.
    ''' </summary>
    Private Sub BTN_closecompare_Click(sender As Object, e As EventArgs) Handles BTN_closecompare.Click
        AxScviewer1.CloseCompareDocument()
        BTN_closecompare.Enabled = False
        BTN_compare_find_changes.Enabled = False
        BTN_markchanges.Enabled = False
        VertailuToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' The three width handlers keep exactly one width item checked and push the new width to the
    ''' viewer at once. Their widths of 0.5, 1.0 and 2.0 match those recognised when settings are
    ''' loaded.
    ''' </summary>
    Private Sub OhutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OhutToolStripMenuItem.Click
        PaksuToolStripMenuItem.Checked = False
        OhutToolStripMenuItem.Checked = True
        NormaaliToolStripMenuItem.Checked = False
        draw_dWidth = 0.5
        SET_MARKUP_VALUES()
    End Sub

    Private Sub NormaaliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormaaliToolStripMenuItem.Click
        PaksuToolStripMenuItem.Checked = False
        OhutToolStripMenuItem.Checked = False
        NormaaliToolStripMenuItem.Checked = True
        draw_dWidth = 1.0
        SET_MARKUP_VALUES()
    End Sub

    Private Sub PaksuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaksuToolStripMenuItem.Click
        PaksuToolStripMenuItem.Checked = True
        OhutToolStripMenuItem.Checked = False
        NormaaliToolStripMenuItem.Checked = False
        draw_dWidth = 2.0
        SET_MARKUP_VALUES()
    End Sub

    ''' <summary>
    ''' Copies the shared drawing globals onto the viewer's markup properties, and runs at startup
    ''' and after every width or colour change. Codes 1 to 6 map to red, black, white, blue, green
    ''' and yellow, and any other code leaves the viewer's current colour unchanged. Returns False
    ''' if the viewer throws.
    ''' </summary>
    Private Function SET_MARKUP_VALUES() As Boolean
        Try
            AxScviewer1.MarkupTransparency = draw_Transparent
            AxScviewer1.MarkupLineWidth = draw_dWidth
            If draw_sColor = 1 Then
                AxScviewer1.MarkupDrawColor = Color.Red
            End If

            If draw_sColor = 2 Then
                AxScviewer1.MarkupDrawColor = Color.Black
            End If
            If draw_sColor = 3 Then
                AxScviewer1.MarkupDrawColor = Color.White
            End If
            If draw_sColor = 4 Then
                AxScviewer1.MarkupDrawColor = Color.Blue
            End If
            If draw_sColor = 5 Then
                AxScviewer1.MarkupDrawColor = Color.Green
            End If
            If draw_sColor = 6 Then
                AxScviewer1.MarkupDrawColor = Color.Yellow
            End If


            Return True
        Catch
            Return False
        End Try
    End Function
    Private Sub BTN_draw_Click(sender As Object, e As EventArgs) Handles BTN_draw.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Scribble)
    End Sub

    ''' <summary>
    ''' Each colour handler only stores its code and reapplies the markup values, so the codes must
    ''' stay in step with SET_MARKUP_VALUES and with the settings reader.
    ''' </summary>
    Private Sub PunainenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PunainenToolStripMenuItem.Click
        draw_sColor = 1
        SET_MARKUP_VALUES()
    End Sub

    Private Sub MustaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MustaToolStripMenuItem.Click
        draw_sColor = 2
        SET_MARKUP_VALUES()
    End Sub

    Private Sub ValkoinenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValkoinenToolStripMenuItem.Click
        draw_sColor = 3
        SET_MARKUP_VALUES()
    End Sub

    Private Sub BTN_arrow_Click(sender As Object, e As EventArgs) Handles BTN_arrow.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Arrow)
    End Sub

    Private Sub BTN_round_Click(sender As Object, e As EventArgs) Handles BTN_round.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Ellipse)
    End Sub

    Private Sub BTN_nelio_Click(sender As Object, e As EventArgs) Handles BTN_nelio.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Rectangle)
    End Sub

    Private Sub BTN_pilvi_Click(sender As Object, e As EventArgs) Handles BTN_pilvi.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Cloud)
    End Sub

    Private Sub BTN_text_Click(sender As Object, e As EventArgs) Handles BTN_text.Click
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_Text)
    End Sub

    Private Sub BTN_select_Click(sender As Object, e As EventArgs) Handles BTN_select.Click
        AxScviewer1.SetMouseAction(enumMouseAction.enumMouseAction_MarkupSelect)
    End Sub

    ''' <summary>
    ''' MarkupUndo runs only when MarkupCanUndo reports a non-zero value, so the button does nothing
    ''' when there is nothing to undo.
    ''' </summary>
    Private Sub BTN_cancel_Click(sender As Object, e As EventArgs) Handles BTN_cancel.Click
        If AxScviewer1.MarkupCanUndo <> 0 Then
            AxScviewer1.MarkupUndo(0)
        End If
    End Sub

    Private Sub KeltainenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeltainenToolStripMenuItem.Click
        draw_sColor = 6
        SET_MARKUP_VALUES()
    End Sub

    Private Sub SininenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SininenToolStripMenuItem.Click
        draw_sColor = 4
        SET_MARKUP_VALUES()
    End Sub

    Private Sub VihreäToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VihreäToolStripMenuItem.Click
        draw_sColor = 5
        SET_MARKUP_VALUES()
    End Sub

    Private Sub BTN_etaisyys_Click(sender As Object, e As EventArgs) Handles BTN_etaisyys.Click
        AxScviewer1.SetMouseAction(enumMouseAction.enumMouseAction_Measure)
    End Sub

    Private Sub BTN_pintaala_Click(sender As Object, e As EventArgs) Handles BTN_pintaala.Click
        AxScviewer1.SetMouseAction(enumMouseAction.enumMouseAction_MeasureArea)
    End Sub

    Private Sub BTN_kalibroi_Click(sender As Object, e As EventArgs) Handles BTN_kalibroi.Click
        AxScviewer1.SetMouseAction(enumMouseAction.enumMouseAction_CalibrateDoc)
    End Sub

    ''' <summary>
    ''' A mesureType of 1 or 2 is shown as a distance and 0 as an area, and any other value leaves
    ''' the status text unchanged.
    ''' </summary>
    Private Sub AxScviewer1_MeasuredValue(sender As Object, e As AxSCVIEWERLib._DScviewerEvents_MeasuredValueEvent) Handles AxScviewer1.MeasuredValue
        If e.mesureType = 1 Or e.mesureType = 2 Then
            ToolStripStatusLabel_Measurement.Text = "Mitattu etäisyys : " & e.length.ToString
        End If
        If e.mesureType = 0 Then
            ToolStripStatusLabel_Measurement.Text = "Mitattu alue : " & e.length.ToString
        End If

    End Sub

    ''' <summary>
    ''' Runs change detection on the compare result and, if anything was found, writes one red
    ''' circle markup per stored position to a new XML file and loads it into the viewer. When no
    ''' change is found, nothing is written.
    ''' </summary>
    Private Sub BTN_markchanges_Click(sender As Object, e As EventArgs) Handles BTN_markchanges.Click
        Dim csXMLData As String

        sChangeCount = 0.0
        FIND_CHANGES()
        If sChangeCount > 0 Then
            csXMLData = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?> "
            csXMLData = csXMLData & "<SCMarkupFormat> "
            csXMLData = csXMLData & "<Header>"
            csXMLData = csXMLData & "<Unit>native</Unit>"
            csXMLData = csXMLData & "</Header> "
            csXMLData = csXMLData & "<Elements> "

            Dim iXval As Single
            Dim iYval As Single
            ' sChangeCount can exceed 10 because FIND_CHANGES keeps counting while storing only 10
            ' positions, so the cap keeps the loop inside the filled entries.
            For iChange As Single = 0 To Math.Min(sChangeCount, 10) - 1
                iXval = iChangeX(iChange)
                iYval = iChangeY(iChange)
                csXMLData = csXMLData & "<Element>"
                csXMLData = csXMLData & "<type>Circle</type>"
                csXMLData = csXMLData & "<boundary "
                ' Each corner of the boundary scales the stored pixel position by its own factor.
                ' For example, a change at (100, 200) gives x1 = 1100, y1 = 2600, x2 = 1550 and y2
                ' = 3200 in native units.
                csXMLData = csXMLData & "x1=" & Chr(39) & (iXval * 11).ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
                csXMLData = csXMLData & "y1=" & Chr(39) & (iYval * 13).ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
                csXMLData = csXMLData & "x2=" & Chr(39) & (iXval * 15.5).ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " "
                csXMLData = csXMLData & "y2=" & Chr(39) & (iYval * 16).ToString(Globalization.CultureInfo.InvariantCulture) & Chr(39) & " />"

                csXMLData = csXMLData & "<radius>25</radius>"
                csXMLData = csXMLData & "<layer>0</layer>"
                csXMLData = csXMLData & "<page>-1</page>"
                csXMLData = csXMLData & "<color>" & "#FF0000" & "</color>"
                csXMLData = csXMLData & "<fillcolor>" & "#FFA0A0" & "</fillcolor>"
                csXMLData = csXMLData & "<fillstyle>0</fillstyle>"
                csXMLData = csXMLData & "<linewidth>2.0</linewidth>"
                csXMLData = csXMLData & "<transparent/>"
                csXMLData = csXMLData & "</Element>"
            Next

            csXMLData = csXMLData & "</Elements> "
            csXMLData = csXMLData & "</SCMarkupFormat>"
            Dim sFileName As String

            ' A new GUID name means each run creates its own file, so the append flag on the
            ' writer never adds to an earlier result.
            sFileName = Guid.NewGuid.ToString & ".xml"
            Dim MyWriter As System.IO.StreamWriter
            MyWriter = My.Computer.FileSystem.OpenTextFileWriter(strPersonalDataFolder & "\" & sFileName, True)
            MyWriter.Write(csXMLData)
            MyWriter.Close()

            ' The writer is closed before this call, so the complete XML is on disk when
            ' MarkupAddFromFile reads it.
            AxScviewer1.MarkupAddFromFile(strPersonalDataFolder & "\" & sFileName)
        End If
    End Sub


    ''' <summary>
    ''' Saves the viewer's comparison to a temporary TIFF in the personal data folder, then scans it
    ''' column by column for pixels matching neither of two ARGB values. It records up to 10 hit
    ''' positions in iChangeX and iChangeY and the total hit count in sChangeCount. Any error shows
    ''' a message and returns False.
    ''' </summary>
    Private Function FIND_CHANGES() As Boolean
        Try
            Dim strNewFileName As String
            Dim strFullNewPath As String
            Dim intX As Integer
            Dim intY As Integer
            Dim iMaxWidth   As Integer
            Dim iMaxHeight  As Integer

            Dim sCounter As Single

            strNewFileName = Guid.NewGuid.ToString & ".tif"

            strFullNewPath = strPersonalDataFolder & "\" & strNewFileName
            ' The scan reads pixels from this file, so the comparison must be saved before it is
            ' loaded as a bitmap.
            AxScviewer1.SaveCompareResult(strFullNewPath, "TIFF", 1, 100)

            ' The first column starts at pixel row 1, and each later column restarts at row 0
            ' through the reset after the inner loop.
            intX = 1
            intY = 1

            Dim bmpResult As Bitmap
            bmpResult = Image.FromFile(strFullNewPath)

            ' The maximum indices are width - 1 and height - 1, so GetPixel stays inside the
            ' image.
            iMaxHeight = bmpResult.Height - 1
            iMaxWidth = bmpResult.Width - 1

            sCounter = 0


            ' Columns and rows both advance by 3, so one pixel in nine is sampled. After a hit,
            ' both X and Y jump ahead by 300, and X is clamped to the last column so the outer
            ' loop still ends. Example: a hit at (10, 40) is recorded and the scan resumes at
            ' (310, 340).
            Do While intX <= iMaxWidth
                Do While intY <= iMaxHeight
                    If bmpResult.GetPixel(intX, intY).ToArgb <> -986896 And
                        bmpResult.GetPixel(intX, intY).ToArgb <> -1 Then
                        ' Hits past the tenth are counted but not stored, since the arrays are
                        ' filled only at indices 0 to 9.
                        If sCounter < 10 Then
                            iChangeX(sCounter) = intX
                            iChangeY(sCounter) = intY
                        End If
                        intY = intY + 300
                        intX = intX + 300
                        If intX > iMaxWidth Then intX = iMaxWidth
                        sCounter += 1
                    Else
                        intY = intY + 3
                    End If
                Loop
                intY = 0
                intX += 3
            Loop
            ' Image.FromFile keeps the TIFF open until the bitmap is disposed.
            bmpResult.Dispose()
            sChangeCount = sCounter
            Return True
        Catch
            MsgBox("Virhe! " & Err.Description)
            Return False
        End Try
    End Function

    Private Sub BTN_search_Click(sender As Object, e As EventArgs) Handles BTN_search.Click
        AxScviewer1.SearchText(TXT_search.Text, 0, False, False)
    End Sub
    ''' <summary>
    ''' CurrentPage is zero-based, so moving back stops at index 0 and the label adds 1; going back
    ''' from index 1 shows "1 / n". The stored page size is then refreshed for the new page.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If AxScviewer1.CurrentPage > 0 Then
            AxScviewer1.CurrentPage = AxScviewer1.CurrentPage - 1
            lblPage.Text = (AxScviewer1.CurrentPage + 1) & " / " & AxScviewer1.GetNumPages

            AxScviewer1.GetPageSize(AxScviewer1.CurrentPage, dWidth, dHeight)

            lblPagesize.Text = "Koko: " & Math.Round(dWidth, 0) & " x " & Math.Round(dHeight, 0) & " mm"
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The last valid index is GetNumPages - 1. With 3 pages, index 2 shows "3 / 3", and
        ' further clicks do nothing.
        If AxScviewer1.CurrentPage < AxScviewer1.GetNumPages - 1 Then
            AxScviewer1.CurrentPage = AxScviewer1.CurrentPage + 1
            lblPage.Text = (AxScviewer1.CurrentPage + 1) & " / " & AxScviewer1.GetNumPages

            AxScviewer1.GetPageSize(AxScviewer1.CurrentPage, dWidth, dHeight)

            lblPagesize.Text = "Koko: " & Math.Round(dWidth, 0) & " x " & Math.Round(dHeight, 0) & " mm"
        End If
    End Sub

    ''' <summary>
    ''' Saves the comparison result to the chosen file, deleting an existing file with that name
    ''' first.
    ''' </summary>
    Private Sub VertailuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VertailuToolStripMenuItem.Click
        SaveFileDialog1.FileName = "" ' Default file name
        SaveFileDialog1.Filter = "Acrobat PDF (*.pdf)|*.pdf|TIFF (*.tif)|*.tif|PNG (.pgn)|*.png|JPEG (.jpg)|*.jpg" ' Filter files by extension

        ' Process save file dialog box results
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim SaveFilePath As String
            Dim ext As String
            Dim strType As String

            SaveFilePath = SaveFileDialog1.FileName
            ' Write compare result to selected output file
            If File.Exists(SaveFilePath) Then
                File.Delete(SaveFilePath)
            End If

            ' Extension matching is exact and case-sensitive. ".tif", ".png" and ".jpg" pick their
            ' own types, and anything else, including ".TIF", is saved as PDF.
            ext = Path.GetExtension(SaveFilePath)
            strType = "PDF"

            If ext = ".tif" Then strType = "TIFF"
            If ext = ".png" Then strType = "PNG"
            If ext = ".jpg" Then strType = "JPEG"

            AxScviewer1.SaveCompareResult(SaveFilePath, strType, 1.0, 200)

        End If
    End Sub

    Private Sub mnu_File_Click(sender As Object, e As EventArgs) Handles mnu_File.Click

    End Sub

    ''' <summary>
    ''' The markup export item is enabled only while the viewer reports something to undo.
    ''' </summary>
    Private Sub mnu_File_MouseDown(sender As Object, e As MouseEventArgs) Handles mnu_File.MouseDown
        If AxScviewer1.MarkupCanUndo <> 0 Then
            PunakynäToolStripMenuItem1.Enabled = True
        Else
            PunakynäToolStripMenuItem1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the document with its markups to the chosen file. The format follows the same
    ''' extension rules as the comparison save, with .dxf added for DXF.
    ''' </summary>
    Private Sub PunakynäToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PunakynäToolStripMenuItem1.Click
        SaveFileDialog1.FileName = "" ' Default file name
        SaveFileDialog1.Filter = "Acrobat PDF (*.pdf)|*.pdf|TIFF (*.tif)|*.tif|PNG (.pgn)|*.png|JPEG (.jpg)|*.jpg|Autodesk Drawing Exchange Format (*.dxf)|*.dxf" ' Filter files by extension

        ' Process save file dialog box results
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim SaveFilePath As String
            Dim ext As String
            Dim strType As String

            SaveFilePath = SaveFileDialog1.FileName
            ' Write markups to selected overlay file
            If File.Exists(SaveFilePath) Then
                File.Delete(SaveFilePath)
            End If

            ext = Path.GetExtension(SaveFilePath)
            strType = "PDF"

            If ext = ".tif" Then strType = "TIFF"
            If ext = ".png" Then strType = "PNG"
            If ext = ".jpg" Then strType = "JPEG"
            If ext = ".dxf" Then strType = "DXF"

            AxScviewer1.Export(SaveFilePath, strType, 1.0, enumPaperMargin.enumPaperMarginNormal, 200)
        End If
    End Sub

    Private Sub TulostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TulostaToolStripMenuItem.Click
        Form_Print.Show()
    End Sub

    Private Sub LopetaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LopetaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub OhjelmastaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OhjelmastaToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub TilaaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TilaaToolStripMenuItem.Click
        Process.Start("https:\\www.shop.example\tilaanettiviewer.aspx")
    End Sub

    Private Sub RekisteröiToolStripMenuItem_Register_Click(sender As Object, e As EventArgs) Handles RekisteröiToolStripMenuItem_Register.Click
        Form_Register.Show()
    End Sub

    Private Sub AstettaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AstettaToolStripMenuItem.Click
        'Rotate current page 90 degrees 
        AxScviewer1.PDFRotatePage(0, 90)
    End Sub

    Private Sub AstettaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AstettaToolStripMenuItem1.Click
        'Rotate current page 180 degrees 
        AxScviewer1.PDFRotatePage(0, 180)
    End Sub

    Private Sub AstettaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles AstettaToolStripMenuItem2.Click
        'Rotate current page 270 degrees 
        AxScviewer1.PDFRotatePage(0, 270)
    End Sub

    ''' <summary>
    ''' The shape settings are applied immediately before drawing, so each of the two buttons draws
    ''' its own variant of the check shape.
    ''' </summary>
    Private Sub Button_Accept_Click(sender As Object, e As EventArgs) Handles Button_Accept.Click
        'create the new shape
        AxScviewer1.MarkupShapeSettings(0, 10, 65337)
        'draw it
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_CheckShape)
    End Sub

    Private Sub Button_Reject_Click(sender As Object, e As EventArgs) Handles Button_Reject.Click
        'create the new shape
        AxScviewer1.MarkupShapeSettings(1, 10, 75000)
        'draw it
        AxScviewer1.MarkupDrawElement(enumMarkupDrawType.enumMarkup_CheckShape)
    End Sub

    ''' <summary>
    ''' Does the same as BTN_select_Click.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AxScviewer1.SetMouseAction(enumMouseAction.enumMouseAction_MarkupSelect)
    End Sub

    ''' <summary>
    ''' Does the same guarded undo as BTN_cancel_Click.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If AxScviewer1.MarkupCanUndo <> 0 Then
            AxScviewer1.MarkupUndo(0)
        End If
    End Sub


    Private Sub Label2_Click(sender As Object, e As EventArgs)
        Process.Start("https:\\www.shop.example")
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs)
        Process.Start("https://www.quotes.example/")
    End Sub
End Class
