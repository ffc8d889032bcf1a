' Describes one MelriBex field: its enum value, table, data type, max length and paired field
' names; marked Serializable.
Namespace AlbeTec.POCO
<Serializable>
Public Class MelriBexField
    Public Property Field As Enums.DataIntegrationWizardMelriBexFields
    Public Property TableName As String
    Public Property DataType As String
    Public Property MaxLength As String
    Public Property MelriBexFieldName As String
    Public Property PropertyFieldName As String

    Public ReadOnly Property FieldName As String
        Get
            ' Unknown yields an empty string; any other value yields the enum's description text.
            Dim fn As String = String.Empty
            If Field <> Enums.DataIntegrationWizardMelriBexFields.Unknown Then fn = Core.EnumHelpers.GetEnumDescription(Field)
            Return fn
        End Get
    End Property
End Class
End Namespace
