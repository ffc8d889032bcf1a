Namespace BrateNo.Automation.Receipts
''' <summary>
''' One line of a receipt: the document it receipts and the fees of its instrument's fee structure
''' in its department.
''' </summary>
Public Class ReceiptItem
    Private _Document As BrateNo.Automation.Documents.Document
    Private _FeeStructure As FeeStructure

    Public Property ReceiptItemID As Integer
    Public Property DepartmentID As Integer
    Public Property InstrumentID As Integer
    Public Property Description As String
    Public Property SortOrder As Integer

    ''' <summary>
    ''' A DocID above 0 names a document already saved; Receipt.Save makes the others.
    ''' </summary>
    Public ReadOnly Property Document As BrateNo.Automation.Documents.Document
        Get
            Return _Document
        End Get
    End Property

    Public ReadOnly Property FeeStructure As FeeStructure
        Get
            Return _FeeStructure
        End Get
    End Property

    ''' <summary>
    ''' The sum of the active fee items' totals as last calculated.
    ''' </summary>
    Public ReadOnly Property Amount As Decimal
        Get
            Return _FeeStructure.Items.Sum(Function(f) f.Total)
        End Get
    End Property

    Public Sub New(ByVal departmentID As Integer, ByVal instrumentID As Integer, ByVal pages As Integer, ByVal documentID As Integer, ByVal sortOrder As Integer, ByVal creationSource As String)
        Me.DepartmentID = departmentID
        Me.InstrumentID = instrumentID
        Me.SortOrder = sortOrder
        _FeeStructure = New FeeStructure(instrumentID, departmentID)
        _Document = New BrateNo.Automation.Documents.Document(instrumentID, departmentID, Nothing, pages, creationSource)
        If documentID > 0 Then _Document.DocID = documentID
        ' The document's auto file number reads the same inputs as the fees.
        _Document.setFeeInputs(_FeeStructure.Inputs)
        Using db As New ServerDataDC
            Description = (From i In db.Instruments Where i.InstrumentID = instrumentID Select i.Name).ToList().FirstOrDefault()
        End Using
        Calculate()
    End Sub

    ''' <summary>
    ''' Each fee item's total is its formula with the input codes replaced by their values; a
    ''' formula that does not evaluate gives 0.
    ''' </summary>
    Public Sub Calculate()
        Dim formula As String
        Dim calc As New ExpEval.mcCalc
        ' The items list is rebuilt on each read, but holds the same fee item objects.
        For Each fee As FeeItem In _FeeStructure.Items
            formula = fee.Formula & ""
            ' Longer codes first, so a code inside a longer one does not replace part of it.
            For Each inp In _FeeStructure.Inputs.OrderByDescending(Function(i) (i.Code & "").Length)
                If Not String.IsNullOrEmpty(inp.Code) Then formula = formula.Replace(inp.Code, CStr(Val(inp.Value & "")))
            Next
            Try
                fee.Total = Math.Round(CDec(calc.evaluate(formula)), 2)
            Catch ex As Exception
                fee.Total = 0D
            End Try
        Next
    End Sub
End Class
End Namespace
