' Holds a document number, a field value, the enum field and a MaxLength; the class neither
' compares the value with MaxLength nor shortens it.
Namespace AlbeTec.POCO

    Public Class DataIntegrationWizardTruncatedField

#Region "Class Variables"

#End Region

#Region "Constructor"
        Public Sub New()
        End Sub
#End Region

#Region "Methods"

#End Region

#Region "Properties"

        Public Property MelriBexField As Enums.DataIntegrationWizardMelriBexFields

        Public Property MaxLength As Integer

        Public Property DocumentNumber As String

        Public Property FieldValue As String
#End Region


    End Class

End Namespace
