' Serializable link between a column name from the source file, its FieldIndex position and a
' MelriBexField; FieldName derives display text from that mapping.
Namespace AlbeTec.POCO
    <Serializable()>
    Public Class DataIntegrationWizardMappedField

#Region "Class Variables"

#End Region

#Region "Constructor"
        Public Sub New()
        End Sub

        ''' <summary>
        ''' MappedMelriBexField stays Nothing here, so FieldName returns an empty string until a
        ''' field is mapped.
        ''' </summary>
        Public Sub New(ByVal fieldName As String)
            Me.FileFieldName = fieldName
        End Sub
#End Region


#Region "Methods"

#End Region

#Region "Properties"

        Public Property FileFieldName As String

        Public Property MappedMelriBexField As MelriBexField

        Public Property FieldIndex As Integer

        ReadOnly Property FieldName As String
            Get
                Dim result As String = String.Empty

                ' A mapping whose Field is zero is handled the same as no mapping, so FieldName is
                ' empty in both cases; only nonzero values go to GetEnumDescription.
                If Me.MappedMelriBexField IsNot Nothing AndAlso Me.MappedMelriBexField.Field <> 0 Then
                    result = AlbeTec.Core.EnumHelpers.GetEnumDescription(Me.MappedMelriBexField.Field)
                End If

                Return result
            End Get
        End Property

#End Region

    End Class

End Namespace
