' Carries the inputs for a public printing fee calculation: a certified flag, the documents to
' print, pages as a string, and department and instrument ids.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Arguments
    Public Class CalculatePublicPrintingFeeArgs

        Public Property Certified As Boolean
        Public Property DocumentsToPrint As List(Of PrintingDocument)
        Public Property Pages As String
        Public Property PublicPrintingDepartmentId As Integer
        Public Property PublicPrintingInstrumentId As Integer

    End Class
End Namespace
