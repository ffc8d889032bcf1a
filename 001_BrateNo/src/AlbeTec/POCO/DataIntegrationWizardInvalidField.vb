' Records a document number, a field value, a data type string and the enum field it belongs to;
' no validation or comparison happens in this class.
Namespace AlbeTec.POCO

    Public Class DataIntegrationWizardInvalidField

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

        Public Property DocumentNumber As String

        Public Property FieldValue As String

        Public Property DataType As String
#End Region


    End Class

End Namespace
