Namespace BrateNo.Common.Enums
    Public Enum ExternalFactoryConversionType
        ''' <summary>
        ''' None is 0, then CSV 1 through MissouriTextFile at 7 by position.
        ''' </summary>
        None = 0
        CSV
        XML
        ColoradoTextFile
        MultiCSV
        MultiText
        DefinedType
        MissouriTextFile
        ComputerToComputer
        ''' <summary>A zip of an export folder (the export window's FTP send).</summary>
        Zip
    End Enum
End Namespace
