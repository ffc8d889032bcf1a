Namespace BrateNo.Common.Arguments
    ''' <summary>
    ''' What the data integration wizard hands each run: whether it only validates, and the titles
    ''' and connection text written at the top of its result files.
    ''' </summary>
    Public Class DataIntegrationWizardDataArgs
        Public Property IsValidating As Boolean
        Public Property BaseTitle As String
        Public Property SecondaryTitle As String
        Public Property ConnectionText As String
    End Class
End Namespace
