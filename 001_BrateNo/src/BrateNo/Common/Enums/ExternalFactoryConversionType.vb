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
    End Enum
End Namespace
