''' <summary>
''' Named integer codes for three things: file formats, kinds of markup element, and the format a
''' loaded file came in.
''' </summary>
Friend Enum enumFormats As Integer
    formatNone = 0
    formatHPGL = 1
    formatGerber274d = 2
    formatGerber274x = 3
    formatCalcomp = 4
    formatCals = 5
    formatTiff = 6
    formatPng = 7
    formatBmp = 8
    formatJpeg = 9
    formatCgm = 10
    formatDwf = 11
    formatPDF = 12
    formatEDMICS = 13
    formatWEBP = 14
    formatWord = 15
    formatExcel = 16
    formatPowerPoint = 17
    formatGIF = 18
    formatJPEG2000 = 19
End Enum

Friend Enum enumMarkupElements As Integer
    line = 0
    freehand = 1
    rectangle = 2
    ellipse = 3
    polygon = 4
    arrow = 5
    [text] = 6
    dib = 7
    arrowtext = 8
    revcloud = 9
    note = 10
    wave = 11
    stamp = 12
    eraser = 13
    recteraser = 14
    polyeraser = 15
    dimensionline = 16
    areameasurement = 17
    polyline = 18
    symbol = 19
    circle = 20
    counter = 21
    measureline = 22
    measurepolyline = 23
    highlighter = 24
    ''' <summary>
    ''' These two values sit outside the 0 to 24 run of the other members, so any lookup that treats
    ''' the values as a dense index cannot cover them.
    ''' </summary>
    measurerect = 1017
    arearect = 2017
End Enum

''' <summary>
''' No member has the value 0, so an uninitialized variable of this type matches neither name.
''' </summary>
Friend Enum enumLoadedFormat As Integer
    LOADED_FORMAT_DXF = 1
    LOADED_FORMAT_PLT = 2
End Enum
