' Serializable link between a column name from an input file, its index, and the MelriBexField it
' maps to. FieldName derives a display name from that mapping.
Imports BrateNo.Common.Core

Namespace BrateNo.Common.POCO.DataIntegrationWizard
<Serializable> Public Class DataIntegrationWizardMappedField
    Public Property FileFieldName As String
    Public Property MappedMelriBexField As MelriBexField
    Public Property FieldIndex As Integer

    Public ReadOnly Property FieldName As String
        Get
            Dim fieldNameValue As String = String.Empty
            ' The name is empty when there is no mapping or its Field converts to 0; otherwise it
            ' is whatever EnumHelpers.GetEnumDescription returns for that Field.
            If MappedMelriBexField IsNot Nothing AndAlso CInt(MappedMelriBexField.Field) <> 0 Then
                fieldNameValue = EnumHelpers.GetEnumDescription(MappedMelriBexField.Field)
            End If

            Return fieldNameValue
        End Get
    End Property

    Public Sub New()
    End Sub

    Public Sub New(fieldName As String)
        Me.FileFieldName = fieldName
    End Sub
End Class
End Namespace
