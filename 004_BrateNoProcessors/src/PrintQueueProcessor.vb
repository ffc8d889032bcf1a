' Manages print queues and prices public-printing jobs. Most public methods forward directly to a
' PrintQueueDal. CalculatePublicPrintingFeesForPrintJob instead fetches a fee structure through a
' DepartmentDal and evaluates each fee item's formula text with the mcCalc evaluator for every
' document to print. GetOpenPrintQueueEntity and SavePrintQueueEntity add small rules on top of
' the DAL. Both DALs are created lazily on first use from the connection string, if any, given to
' the constructor.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
Imports ExpEval
Imports BrateNo.Common.Core.Attributes

Public Class PrintQueueProcessor

    Private _printQueueDal As Lazy(Of PrintQueueDal)
    Private _departmentDal As Lazy(Of DepartmentDal)
    ''' <summary>
    ''' Nothing when the parameterless constructor runs, which makes both _Load functions use the
    ''' DALs' parameterless constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

#Region "Methods for Lazy Loading in the Processor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeDals()
        _printQueueDal = New Lazy(Of PrintQueueDal)(Function() Me._LoadPrintQueueDal)
        _departmentDal = New Lazy(Of DepartmentDal)(Function() Me._LoadDepartmentDal)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadDepartmentDal() As DepartmentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DepartmentDal
        Else
            Return New DepartmentDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadPrintQueueDal() As PrintQueueDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New PrintQueueDal
        Else
            Return New PrintQueueDal(_connectionString)
        End If
    End Function

#End Region
    ''' <summary>
    ''' Looks up the fee structure for the department and instrument in args, then for each document
    ''' sums the evaluated formula of every fee item. Each document's own sum is written to its
    ''' PublicPrintingFeeAmount unrounded, while the grand total is rounded to two places. With no
    ''' fee structure the result is 0 and no document is changed. Example: one fee item
    ''' "[pages]*0.25" with documents of 3 and 5 pages gives 0.75 and 1.25 per document and a total
    ''' of 2.00.
    ''' </summary>
    Public Function CalculatePublicPrintingFeesForPrintJob(args As CalculatePublicPrintingFeeArgs) As Decimal
        Dim totalFeeAmount As Decimal
        Dim feeStructure As FeeStructure = _departmentDal.Value.GetFeeStructureForDepartmentAndInstrument(args.PublicPrintingDepartmentId, args.PublicPrintingInstrumentId)
        Dim formula As String
        Dim calculator As New mcCalc
        Dim printItemFeeAmount As Decimal
        If Not feeStructure Is Nothing Then
            For Each pDoc As PrintingDocument In args.DocumentsToPrint
                printItemFeeAmount = 0
                For Each feeItem As FeeItem In feeStructure.FeeItems
                    ' Placeholders are filled by plain text replacement: [pages] becomes the
                    ' document's page count and [desc] is removed, so "[pages]*0.25" for 3 pages
                    ' becomes "3*0.25".
                    formula = feeItem.Formula.Replace("[pages]", pDoc.PagesToPrintCount).Replace("[desc]", String.Empty)
                    ' When the formula mentions certified, the [certified] token becomes the
                    ' expression 1=1 for a certified job, and otherwise becomes the text of the
                    ' Boolean, "False".
                    If formula.ToLower().Contains($"certified") Then
                        If args.Certified Then
                            formula = formula.Replace("[certified]", "1=1")
                        Else
                            formula = formula.Replace("[certified]", args.Certified)
                        End If
                    End If

                    ' A blank formula adds nothing. Otherwise the formula is evaluated once for
                    ' the job total and again for the document's own sum, so both totals receive
                    ' the same amount.
                    totalFeeAmount += If(String.IsNullOrWhiteSpace(formula), 0, calculator.evaluate(formula))
                    printItemFeeAmount += If(String.IsNullOrWhiteSpace(formula), 0, calculator.evaluate(formula))
                Next
                pDoc.PublicPrintingFeeAmount = printItemFeeAmount
            Next

            ' Decimal.Round with no mode rounds halves to even, so 2.345 becomes 2.34 and 2.355
            ' becomes 2.36.
            totalFeeAmount = Decimal.Round(totalFeeAmount, 2)
        End If

        Return totalFeeAmount
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub DeletePrintQueue(printQueueId As Long)
        _printQueueDal.Value.DeletePrintQueue(printQueueId)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub DeletePrintQueueItem(printQueueItem As PrintQueueItemEntity)
        _printQueueDal.Value.DeletePrintQueueItem(printQueueItem)
    End Sub

    Public Sub DeletePrintQueueItemById(printQueueItemId As Integer)
        _printQueueDal.Value.DeletePrintQueueItemById(printQueueItemId)
    End Sub
    ''' <summary>
    ''' Never returns Nothing. When the DAL finds no open queue for this user and workstation, a new
    ''' unsaved PrintQueueEntity is handed back instead.
    ''' </summary>
    Public Function GetOpenPrintQueueEntity(userId As Integer, workstation As String) As PrintQueueEntity
        Dim printQueueEntity As PrintQueueEntity = _printQueueDal.Value.GetOpenPrintQueueEntity(userId, workstation)
        If printQueueEntity Is Nothing Then
            printQueueEntity = New PrintQueueEntity
        End If

        Return printQueueEntity
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetPrintQueue(printQueueId As Long) As PrintQueueEntity
        Return _printQueueDal.Value.GetPrintQueue(printQueueId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetPrintQueues(criteria As PrintQueueCriteria) As List(Of PrintQueue)
        Return _printQueueDal.Value.GetPrintQueues(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetPrintQueueItems(printQueueId As Long) As List(Of PrintQueueItemEntity)
        Return _printQueueDal.Value.GetPrintQueueItems(printQueueId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetPrintQueueTotal(printQueueId As Long) As Decimal
        Return _printQueueDal.Value.GetPrintQueueTotal(printQueueId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetPrintQueueItemsRelatedToDocument(documentId As Integer) As List(Of PrintQueueItemEntity)
        Return _printQueueDal.Value.GetPrintQueueItemsRelatedToDocument(documentId)
    End Function
    Public Sub SavePrintQueueEntity(printQueueEntity As PrintQueueEntity)
        ' A PrintQueueID of 0 marks an entity that is not yet stored, so it is added; any other ID
        ' updates the existing row.
        If printQueueEntity.PrintQueueID = 0 Then
            _printQueueDal.Value.AddPrintQueueEntity(printQueueEntity)
        Else
            _printQueueDal.Value.UpdatePrintQueueEntity(printQueueEntity)
        End If
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub UpdatePrintQueue(printItem As PrintQueue)
        _printQueueDal.Value.UpdatePrintQueue(printItem)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub UpdatePrintQueueEntity(printItem As PrintQueueEntity)
        _printQueueDal.Value.UpdatePrintQueueEntity(printItem)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub UpdatePrintQueueItemEntity(printQueueItemEntity As PrintQueueItemEntity)
        _printQueueDal.Value.UpdatePrintQueueItemEntity(printQueueItemEntity)
    End Sub
    Public Sub UpdatePrintQueueItem(printQueueItem As PrintQueueItem)
        _printQueueDal.Value.UpdatePrintQueueItem(printQueueItem)
    End Sub
End Class
