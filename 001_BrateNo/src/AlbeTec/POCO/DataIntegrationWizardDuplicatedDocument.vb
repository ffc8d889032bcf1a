' Plain record pairing a document's ID and number with an Instances count; it has no behavior and
' every value starts at its default.
Namespace AlbeTec.POCO

    Public Class DataIntegrationWizardDuplicatedDocument

#Region "Class Variables"

#End Region

#Region "Constructor"
        Public Sub New()
        End Sub
#End Region

#Region "Methods"

#End Region

#Region "Properties"

        Public Property DocumentID As Integer

        Public Property DocumentNumber As String

        Public Property Instances As Integer
#End Region

    End Class

End Namespace
