' Wraps a WCF operation invoker so that string fields of an incoming ImageArgs or DocumentArgs
' argument have their angle-bracket tags removed before the operation runs. Putting
' CleanOperationBehavior on an operation swaps the dispatcher's invoker for a
' CleanOperationInvoker that holds the previous invoker. Invoke and InvokeBegin clean the inputs
' and then pass them on, while AllocateInputs and InvokeEnd forward the call unchanged. Cleaning
' edits the argument objects in place, and only the first argument is inspected.
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.Text.RegularExpressions
Imports BrateNo.Common.POCO
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

Namespace BrateNo.Common.Web
Public Class CleanOperationInvoker
    Implements IOperationInvoker

    ''' <summary>
    ''' The inner invoker that receives every call. The constructor sets it, and
    ''' CacheOperationInvoker can replace it.
    ''' </summary>
    Private _invoker As IOperationInvoker

    Public Sub New(ByVal invoker As IOperationInvoker)
        _invoker = invoker
    End Sub

    ''' <summary>
    ''' Replaces the inner invoker, so every later call goes to the new one.
    ''' </summary>
    Public Sub CacheOperationInvoker(ByVal invoker As IOperationInvoker)
        _invoker = invoker
    End Sub


    ''' <summary>
    ''' The arguments are cleaned before the inner invoker sees them, so the operation only receives
    ''' stripped strings.
    ''' </summary>
    Public Function Invoke(ByVal instance As Object, ByVal inputs As Object(), ByRef outputs As Object()) As Object Implements IOperationInvoker.Invoke
        inputs = CleanInputs(inputs)
        Return _invoker.Invoke(instance, inputs, outputs)
    End Function

    ''' <summary>
    ''' Only inputs(0) is checked, and its runtime type must equal ImageArgs or DocumentArgs
    ''' exactly, so a subclass of either is passed on uncleaned. Any other first argument leaves the
    ''' array untouched.
    ''' </summary>
    Private Shared Function CleanInputs(ByVal inputs As Object()) As Object()
        If inputs(0).GetType() Is GetType(iDocCounty.ImageArgs) Then
            Dim imagearg As iDocCounty.ImageArgs = If(TypeOf inputs(0) Is BrateNo.Common.POCO.iDocCounty.ImageArgs, CType(inputs(0), iDocCounty.ImageArgs), New iDocCounty.ImageArgs())
            ' Image and its ImageTypeEntity are read without a check, so they must be set on any
            ' ImageArgs that reaches this point.
            imagearg.CountyKey = StripHTML(imagearg.CountyKey)
            imagearg.DocumentNumber = StripHTML(imagearg.DocumentNumber)
            imagearg.DepartmentName = StripHTML(imagearg.DepartmentName)
            imagearg.DepartmentName = StripHTML(imagearg.DepartmentName)

            imagearg.Image.RelativePath = StripHTML(imagearg.Image.RelativePath)
            imagearg.Image.Filename = StripHTML(imagearg.Image.Filename)

            imagearg.Image.ImageTypeEntity.Name = StripHTML(imagearg.Image.ImageTypeEntity.Name)

        ElseIf inputs(0).GetType() Is GetType(iDocCounty.DocumentArgs) Then
            ' Document is read without a check and must be set. Its scalar string fields are
            ' cleaned first, then each optional collection.
            Dim docargs As iDocCounty.DocumentArgs = If(TypeOf inputs(0) Is BrateNo.Common.POCO.iDocCounty.DocumentArgs, CType(inputs(0), iDocCounty.DocumentArgs), New iDocCounty.DocumentArgs())
            docargs.CountyKey = StripHTML(docargs.CountyKey)
            docargs.Document.Number = StripHTML(docargs.Document.Number)
            docargs.Document.Type = StripHTML(docargs.Document.Type)
            docargs.Document.Pages = StripHTML(docargs.Document.Pages)
            docargs.Document.Department = StripHTML(docargs.Document.Department)
            docargs.Document.ReleasedBy = StripHTML(docargs.Document.ReleasedBy)
            docargs.Document.BookType = StripHTML(docargs.Document.BookType)
            docargs.Document.Book = StripHTML(docargs.Document.Book)
            docargs.Document.Page = StripHTML(docargs.Document.Page)
            docargs.Document.VolCert = StripHTML(docargs.Document.VolCert)
            docargs.Document.ReturnTo = StripHTML(docargs.Document.ReturnTo)
            docargs.Document.ReturnToAddress1 = StripHTML(docargs.Document.ReturnToAddress1)
            docargs.Document.ReturnToAddress2 = StripHTML(docargs.Document.ReturnToAddress2)
            docargs.Document.ReturnCity = StripHTML(docargs.Document.ReturnCity)
            docargs.Document.ReturnState = StripHTML(docargs.Document.ReturnState)
            docargs.Document.ReturnZip = StripHTML(docargs.Document.ReturnZip)
            docargs.Document.Description = StripHTML(docargs.Document.Description)
            docargs.Document.FileNumber = StripHTML(docargs.Document.FileNumber)
            docargs.Document.Restricted = StripHTML(docargs.Document.Restricted)
            docargs.Document.ExpirationDate = StripHTML(docargs.Document.ExpirationDate)


            ' Each child collection is optional and cleaned only when present. Items are changed
            ' in place through the loop variable.
            If docargs.Document.Parties IsNot Nothing Then
                For Each dparty As iDocSync.DocumentParty In docargs.Document.Parties
                    dparty.AddressLine1 = StripHTML(dparty.AddressLine1)
                    dparty.AddressLine2 = StripHTML(dparty.AddressLine2)
                    dparty.State = StripHTML(dparty.State)
                    dparty.City = StripHTML(dparty.City)
                    dparty.ZipCode = StripHTML(dparty.ZipCode)
                    dparty.PartyName = StripHTML(dparty.PartyName)
                Next
            End If

            ' Every free-text field of each legal entry is stripped, including the three custom
            ' fields.
            If docargs.Document.Legals IsNot Nothing Then
                For Each dlegal As iDocSync.DocumentLegal In docargs.Document.Legals
                    dlegal.CityName = StripHTML(dlegal.CityName)
                    dlegal.SubdivisionName = StripHTML(dlegal.SubdivisionName)
                    dlegal.Lot = StripHTML(dlegal.Lot)
                    dlegal.Block = StripHTML(dlegal.Block)
                    dlegal.Township = StripHTML(dlegal.Township)
                    dlegal.Range = StripHTML(dlegal.Range)
                    dlegal.Section = StripHTML(dlegal.Section)
                    dlegal.Legal = StripHTML(dlegal.Legal)
                    dlegal.Custom1 = StripHTML(dlegal.Custom1)
                    dlegal.Custom2 = StripHTML(dlegal.Custom2)
                    dlegal.Custom3 = StripHTML(dlegal.Custom3)
                    dlegal.AbstractNumber = StripHTML(dlegal.AbstractNumber)
                    dlegal.SurveyName = StripHTML(dlegal.SurveyName)
                    dlegal.LegalCompare = StripHTML(dlegal.LegalCompare)
                    dlegal.Page = StripHTML(dlegal.Page)
                Next
            End If


            ' Number, book and page references of related documents are stripped the same way as
            ' the document's own.
            If docargs.Document.RelatedDocuments IsNot Nothing Then
                For Each dl As iDocSync.DocumentRelatedDocument In docargs.Document.RelatedDocuments
                    dl.RelatedDocDepartment = StripHTML(dl.RelatedDocDepartment)
                    dl.Number = StripHTML(dl.Number)
                    dl.Book = StripHTML(dl.Book)
                    dl.Page = StripHTML(dl.Page)
                    dl.VolCert = StripHTML(dl.VolCert)
                    dl.FullRelease = StripHTML(dl.FullRelease)
                    dl.PartialRelease = StripHTML(dl.PartialRelease)

                    dl.RelatedDocID = StripHTML(dl.RelatedDocID)
                    dl.FullRelease = StripHTML(dl.FullRelease)
                    dl.FullRelease = StripHTML(dl.FullRelease)
                Next

            End If

            ' Only AssessorNumber1 and Sort are cleaned for assessor entries.
            If docargs.Document.Assessors IsNot Nothing Then
                For Each da As iDocSync.DocumentAssessor In docargs.Document.Assessors
                    da.AssessorNumber1 = StripHTML(da.AssessorNumber1)
                    da.Sort = StripHTML(da.Sort)

                Next

            End If

            ' Collateral entries have their Year, Make and VIN stripped.
            If docargs.Document.Collaterals IsNot Nothing Then
                For Each coll As iDocSync.DocumentCollateral In docargs.Document.Collaterals
                    coll.Year = StripHTML(coll.Year)
                    coll.Make = StripHTML(coll.Make)
                    coll.VIN = StripHTML(coll.VIN)

                Next

            End If

            ' The check is two levels deep: CustomFields may exist while its Fields list is
            ' Nothing, and then nothing is cleaned.
            If docargs.Document.CustomFields IsNot Nothing Then

                If docargs.Document.CustomFields.Fields IsNot Nothing Then
                    For Each cfld As iDocSync.DocumentCustomFieldsField In docargs.Document.CustomFields.Fields
                        cfld.FieldValue = StripHTML(cfld.FieldValue)

                    Next

                End If

            End If

            ' Only the class name is cleaned for each class entry.
            If docargs.Document.Classes IsNot Nothing Then

                For Each class1 As iDocSync.DocumentClass In docargs.Document.Classes
                    class1.ClassName = StripHTML(class1.ClassName)

                Next

            End If

            ' Only Fees.Total is cleaned, and only when a Fees object is present.
            If docargs.Document.Fees IsNot Nothing Then
                docargs.Document.Fees.Total = StripHTML(docargs.Document.Fees.Total)

            End If

            ' File name and relative path are cleaned together with the page, privacy flag and
            ' document number of each image.
            If docargs.Document.Images IsNot Nothing Then
                For Each dimage As iDocSync.DocumentImage In docargs.Document.Images
                    dimage.Filename = StripHTML(dimage.Filename)
                    dimage.Page = StripHTML(dimage.Page)
                    dimage.IsPrivate = StripHTML(dimage.IsPrivate)
                    dimage.DocumentNumber = StripHTML(dimage.DocumentNumber)

                    dimage.RelativePath = StripHTML(dimage.RelativePath)

                Next

            End If

        End If

        ' Returns the same array it received. The cleaning has already happened on the objects the
        ' array holds.
        Return inputs
    End Function

    ''' <summary>
    ''' The lazy match removes each span from a '&lt;' to the nearest '&gt;', so
    ''' "a&lt;b&gt;c&lt;/b&gt;" becomes "ac". A greedy match would also drop the text between the
    ''' tags. '.' does not match a newline, so a tag that spans lines is left as it is. A lone
    ''' '&lt;' with no closing '&gt;' also stays. A null input is returned as null, so optional
    ''' fields may be left empty.
    ''' </summary>
    Public Shared Function StripHTML(ByVal input As String) As String
        If input Is Nothing Then Return Nothing
        Return Regex.Replace(input, "<.*?>", String.Empty)
    End Function

    ''' <summary>
    ''' Forwarded unchanged, because the array is still empty at this stage and the dispatcher fills
    ''' it after deserializing.
    ''' </summary>
    Public Function AllocateInputs() As Object() Implements IOperationInvoker.AllocateInputs
        Return _invoker.AllocateInputs()

    End Function

    ''' <summary>
    ''' The asynchronous path cleans the arguments in the same way, so both entry points pass on
    ''' stripped values.
    ''' </summary>
    Public Function InvokeBegin(ByVal instance As Object, ByVal inputs() As Object, ByVal callback As AsyncCallback, ByVal state As Object) As IAsyncResult Implements IOperationInvoker.InvokeBegin
        inputs = CleanInputs(inputs)
        Return _invoker.InvokeBegin(instance, inputs, callback, state)
    End Function

    ''' <summary>
    ''' Outputs and the return value are passed back without cleaning; only inputs are sanitized.
    ''' </summary>
    Public Function InvokeEnd(ByVal instance As Object, ByRef outputs() As Object, ByVal result As IAsyncResult) As Object Implements IOperationInvoker.InvokeEnd
        Return _invoker.InvokeEnd(instance, outputs, result)
    End Function

    ''' <summary>
    ''' A read-only auto-property with no initializer reports False, so the dispatcher calls
    ''' InvokeBegin and InvokeEnd rather than Invoke.
    ''' </summary>
    Public ReadOnly Property IsSynchronous() As Boolean Implements IOperationInvoker.IsSynchronous
 End Class

    ''' <summary>
    ''' Used as an attribute on an operation contract, where WCF picks it up as an operation
    ''' behavior for the service side.
    ''' </summary>
    Public Class CleanOperationBehavior
        Inherits Attribute
        Implements Description.IOperationBehavior
        Public Sub ApplyDispatchBehavior(ByVal operationDescription As OperationDescription, ByVal dispatchOperation As DispatchOperation) Implements IOperationBehavior.ApplyDispatchBehavior
            ' Wraps whatever invoker the dispatcher already holds, so normal dispatch still runs
            ' underneath once the inputs are cleaned.
            dispatchOperation.Invoker = New CleanOperationInvoker(dispatchOperation.Invoker)
        End Sub
        Public Sub Validate(ByVal operationDescription As OperationDescription) Implements IOperationBehavior.Validate
        End Sub

        ''' <summary>
        ''' Client proxies stay unchanged; cleaning happens only where the service dispatches calls.
        ''' </summary>
        Public Sub ApplyClientBehavior(ByVal operationDescription As OperationDescription, ByVal clientOperation As ClientOperation) Implements IOperationBehavior.ApplyClientBehavior
        End Sub

        Public Sub AddBindingParameters(ByVal operationDescription As OperationDescription, ByVal bindingParameters As BindingParameterCollection) Implements IOperationBehavior.AddBindingParameters
        End Sub

    End Class
End Namespace
