' Stand-in for the viewer control's type library (SCVIEWERLib): the enums that NETViewer names.
Namespace SCVIEWERLib

    Public Enum enumZoomType
        enumZoomType_FitPage
        enumZoomType_ZoomIn
        enumZoomType_ZoomInFixed
        enumZoomType_ZoomOutFixed
    End Enum

    Public Enum enumMarkupDrawType
        enumMarkup_Scribble
        enumMarkup_Arrow
        enumMarkup_Ellipse
        enumMarkup_Rectangle
        enumMarkup_Cloud
        enumMarkup_Text
        enumMarkup_CheckShape
    End Enum

    Public Enum enumMouseAction
        enumMouseAction_MarkupSelect
        enumMouseAction_Measure
        enumMouseAction_MeasureArea
        enumMouseAction_CalibrateDoc
    End Enum

    Public Enum enumPaperMargin
        enumPaperMarginNormal
    End Enum

End Namespace
