' Keeps one shared XML label definition for a reference stamp, built once when the module is first
' used and then read through its public field. The definition has a visible bold "Reference Stamp"
' text item at the label origin and two hidden items that carry bracketed placeholder text.
' Callers share one document instance, so a change one caller makes is seen by every later reader.
Namespace BrateNo.Common.Keys
    Public Module eRecordingStamps
        Public ReferenceStamp As XDocument
        ''' <summary>
        ''' A module's Sub New acts as its shared constructor, so it runs once, before the first
        ''' access to ReferenceStamp. Readers therefore never see the field unset.
        ''' </summary>
        Sub New()
            ' The document starts with only a version 1.0 declaration and no root. The root must
            ' be added in a separate step so that the finished document has exactly one top-level
            ' element.
            ReferenceStamp = New XDocument(
                New XDeclaration("1.0", Nothing, Nothing),
                Nothing
            )
            ' Every value is stored as element text, so sizes such as ".25" stay strings until a
            ' reader parses them. The hidden items have zero size and a Top of -100, which places
            ' them off the label area. Their bracketed text is stored exactly as written, and
            ' SecondaryItems is left empty.
            ReferenceStamp.Add(
                New XElement("LabelDefinition",
                    New XElement("PrimaryItems",
                        New XElement("LabelItem",
                            New XElement("Text", "Reference Stamp"),
                            New XElement("ItemType", "Text"),
                            New XElement("Top", "0"),
                            New XElement("Left", "0"),
                            New XElement("Width", "1"),
                            New XElement("Height", ".25"),
                            New XElement("FontFace", "Arial"),
                            New XElement("FontSize", "9"),
                            New XElement("FontBold", "true"),
                            New XElement("FontItalic", "false"),
                            New XElement("Alignment", "Left"),
                            New XElement("FontColor", "-16777216")
                        ),
                        New XElement("LabelItem",
                            New XElement("Text", ">[feeinput:Stamp_Type]"),
                            New XElement("ItemType", "Hidden"),
                            New XElement("Top", "-100"),
                            New XElement("Left", "0"),
                            New XElement("Width", "0"),
                            New XElement("Height", "0"),
                            New XElement("FontFace", "Arial"),
                            New XElement("FontSize", "9"),
                            New XElement("FontBold", "false"),
                            New XElement("FontItalic", "false"),
                            New XElement("Alignment", "Left"),
                            New XElement("FontColor", "-16777216")
                        ),
                        New XElement("LabelItem",
                            New XElement("Text", ">[feeinput:Document_Sequence]"),
                            New XElement("ItemType", "Hidden"),
                            New XElement("Top", "-100"),
                            New XElement("Left", "0"),
                            New XElement("Width", "0"),
                            New XElement("Height", "0"),
                            New XElement("FontFace", "Arial"),
                            New XElement("FontSize", "9"),
                            New XElement("FontBold", "false"),
                            New XElement("FontItalic", "false"),
                            New XElement("Alignment", "Left"),
                            New XElement("FontColor", "-16777216")
                        )
                    ),
                    New XElement("SecondaryItems"),
                    New XElement("DisplayName", "Reference Stamp"),
                    New XElement("Width", "1"),
                    New XElement("Height", ".25"),
                    New XElement("Left", "0"),
                    New XElement("Top", "0"),
                    New XElement("OnePerPage", "true"),
                    New XElement("LabelType", "StampLabel"),
                    New XElement("SkipFirstPage", "false"),
                    New XElement("CurrentPage", "0"),
                    New XElement("IsRelatingReference", "true")
                )
            )
        End Sub
    End Module

End Namespace
