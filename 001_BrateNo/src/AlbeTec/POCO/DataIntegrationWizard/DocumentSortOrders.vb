' Plain data holder pairing a document number with counts of legals, grantors and grantees; the
' counts start at zero and nothing here computes them.
Namespace AlbeTec.POCO.DataIntegrationWizard

    Public Class DocumentSortOrders

#Region "Class Variables"


#End Region

#Region "Constructor"
        Public Sub New()
        End Sub
#End Region

#Region "Methods"

#End Region

#Region "Properties"

        Public Property DocumentNumber As String

        Public Property LegalsCount As Integer

        Public Property GrantorsCount As Integer

        Public Property GranteesCount As Integer

#End Region


    End Class

End Namespace
