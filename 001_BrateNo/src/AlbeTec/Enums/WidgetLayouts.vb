' Widget layouts numbered 0 to 4, with SingleFull as the default 0.
Namespace AlbeTec.Enums
Public Enum WidgetLayouts
    SingleFull
    DoubleFull
    WideLeft
    WideRight
    ThreeColumn
End Enum
End Namespace
