' Plain serializable record with no behaviour, describing one field by an enum value and its
' table, type and name details; every string property starts as an empty string rather than
' Nothing.
Namespace BrateNo.Common.POCO
    <Serializable>
    Public Class MelriBexField

        Public Property Field As Enums.DataIntegrationWizardMelriBexFields
        Public Property TableName As String = String.Empty

        Public Property [DataType] As String = String.Empty

        ''' <summary>
        ''' Length is kept as text, so any numeric use needs parsing by the caller.
        ''' </summary>
        Public Property MaxLength As String = String.Empty

        Public Property IsNullable As Boolean

        Public Property MelriBexFieldName As String = String.Empty

        Public Property PropertyFieldName As String = String.Empty

        Public Property AllowMappingFromMultipleSourceFields As Boolean

        Public Property FieldName As String = String.Empty

    End Class
End Namespace
