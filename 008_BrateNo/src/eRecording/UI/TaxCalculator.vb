' Builds the list of recording taxes for a document. The constructor and Calculate both rebuild
' Taxes from scratch. A mortgage tax entry is added when MortgageConsideration is set, then a deed
' tax entry when Consideration is set. A document can get both entries, one, or none.
Imports ERecordingModule

Namespace BrateNo.eRecording.UI
Public Class TaxCalculator

    Property Taxes As New List(Of TaxDetail)
    Public Sub New(doc As IERecordDocument)
        calculateTaxes(doc)
    End Sub
    Public Sub Calculate(doc As IERecordDocument)
        calculateTaxes(doc)
    End Sub
    Private Sub calculateTaxes(doc As IERecordDocument)
        ' Clearing first means repeated Calculate calls do not pile up entries.
        Taxes.Clear()
        Dim deedTaxAmount As Decimal
        Dim mortgageTaxAmount As Decimal


        'here placed to selected the teaxes
        If doc.MortgageConsideration IsNot Nothing Then ' this is in case of recording a Mortgage document type
            'calculate mortgage taxes
            Dim mortgageTaxFactor As Double = 0.0023 '$23 per 10K
            Dim amt = CType(doc.MortgageConsideration, Double?)
            Dim pVal = amt * mortgageTaxFactor
            ' For example, 100,000 × 0.0023 gives 230.
            mortgageTaxAmount = CDec(pVal)
            Taxes.Add(New TaxDetail With {.Description = "Mortgage Tax", .Amount = mortgageTaxAmount})
        End If
        If doc.Consideration IsNot Nothing Then
            Dim deedTaxFactor As Double = 0.0033 '$33 per 10K
            Dim amt = CType(doc.Consideration, Double?)
            Dim dVal = amt * deedTaxFactor
            ' For example, 100,000 × 0.0033 gives 330.
            deedTaxAmount = CDec(dVal)
            Taxes.Add(New TaxDetail With {.Description = "Deed Tax", .Amount = deedTaxAmount})
        End If
    End Sub
End Class
Public Class TaxDetail
    Public Property Description As String
    Public Property Amount As Decimal
End Class


End Namespace
