' Holds one document's values for the fee and reception report as plain auto-implemented
' properties with no constructor, validation or logic. Callers fill it and read it directly.
Namespace BrateNo.Common.Reports.POCO
    ''' <summary>
    ''' No property is derived from another. Each holds only what a caller assigns, so keeping
    ''' related values consistent is up to whoever fills the object.
    ''' </summary>
    Public Class FeeAndReceptionReportIntermediateItem
        ''' <summary>
        ''' Collection properties start as Nothing rather than empty, so readers must check them
        ''' before enumerating.
        ''' </summary>
        Public Property AssessorNumbers As IEnumerable(Of String)
        Public Property Book As String
        Public Property BookOrder As String
        Public Property BookTypeId As Integer?
        Public Property Classes As IEnumerable(Of String)
        Public Property Consideration As Decimal?
        Public Property CustomerId As Integer?
        Public Property DateReturned As Date?
        Public Property DocumentClassIds As IEnumerable(Of Integer)
        Public Property DocumentDate As Date?
        ''' <summary>
        ''' DocumentId is not nullable, so an unset item reads 0 rather than Nothing, unlike the
        ''' nullable ids around it.
        ''' </summary>
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property DepartmentId As Integer?
        Public Property Fees As Decimal?
        Public Property FileNumber As String
        Public Property Grantee As String
        Public Property Grantor As String
        Public Property Instrument As String
        Public Property InstrumentGroupIds As IEnumerable(Of Integer)
        Public Property MortgageAmount As Decimal?
        Public Property Notes As String
        Public Property Page As String
        Public Property PageOrder As String
        Public Property Pages As Integer?
        Public Property ReceivedFrom As String
        Public Property RecordDateTime As Date?
        ''' <summary>
        ''' An unset flag reads False.
        ''' </summary>
        Public Property RestrictedInstrument As Boolean
        Public Property ReturnAddressLine1 As String
        Public Property ReturnAddressLine2 As String
        Public Property ReturnCity As String
        Public Property ReturnState As String
        Public Property ReturnTo As String
        Public Property ReturnZip As String
        Public Property UCCDescription As String
        Public Property VolCert As String
        Public Property VolOrder As String
        Public Property CollateralNotes As IEnumerable(Of String)
        Public Property CollateralVINs As IEnumerable(Of String)
        Public Property CollateralYears As IEnumerable(Of String)
        ''' <summary>
        ''' Each outer entry is its own list of strings. Both the outer list and the inner lists may
        ''' be Nothing unless assigned.
        ''' </summary>
        Public Property Collaterals As List(Of List(Of String))
        Public Property CollateralMakes As List(Of List(Of String))
    End Class
End Namespace
