' Lists image viewer tool modes, numbered from 0 by position; Erase is bracketed because it is a
' Visual Basic keyword.
Namespace AlbeTec.Enums

    Public Enum ImageMode
        SelectTool
        Drag
        ZoomIn
        ZoomOut
        Annotate
        Zoom
        Magnify
        AnnRedact
        AnnNote
        CopyImageTool
        CopyTextTool
        Dilate
        Erode
        CropTool
        CurrentTool
        LightenDarken
        [Erase]
    End Enum
End Namespace
