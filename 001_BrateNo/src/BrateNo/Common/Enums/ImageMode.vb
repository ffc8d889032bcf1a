' Image tool modes numbered implicitly from SelectTool at 0 to Erase at 16. Inserting a member
' renumbers all that follow it.
Namespace BrateNo.Common.Enums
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
