Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ERequestDal

    ''' <summary>The eRequest forms with their type, receipting instrument and department, by name.</summary>
    Public Function GetERequestFormListing() As List(Of ERequestFormListItem)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return (From form In dataContext.ERequestFormEntities
                    Order By form.Name
                    Select New ERequestFormListItem With {
                        .ERequestFormId = form.ERequestFormId,
                        .Name = form.Name,
                        .ERequestTypeId = form.ERequestTypeId,
                        .ERequestType = form.ERequestTypeEntity.Name,
                        .PDFPath = form.PDFPath,
                        .ReceiptInstrument = form.ReceiptInstrumentEntity.Name,
                        .ReceiptDepartment = form.ReceiptDepartmentEntity.DepartmentName
                    }).ToList()
        End Using
    End Function

    ''' <summary>The form with its PDF fields, or Nothing when no form has this id.</summary>
    Public Function GetERequestFormWithFields(eRequestFormId As Integer) As ERequestFormEntity
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestFormEntities.Include(Function(f) f.FormFields).SingleOrDefault(Function(f) f.ERequestFormId = eRequestFormId)
        End Using
    End Function

    ''' <summary>
    ''' Stores the form and its fields as the editor left them: fields it no longer holds are removed,
    ''' new ones (id 0) are added and the others updated.
    ''' </summary>
    Public Sub UpdateERequestForm(eRequestFormEntity As ERequestFormEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim stored = dataContext.ERequestFormEntities.Include(Function(f) f.FormFields).Single(Function(f) f.ERequestFormId = eRequestFormEntity.ERequestFormId)
            dataContext.Entry(stored).CurrentValues.SetValues(eRequestFormEntity)

            Dim keptIds = eRequestFormEntity.FormFields.Where(Function(f) f.PDFFieldId <> 0).Select(Function(f) f.PDFFieldId).ToList()
            For Each field In stored.FormFields.Where(Function(f) Not keptIds.Contains(f.PDFFieldId)).ToList()
                dataContext.ERequestPDFFieldEntities.Remove(field)
            Next
            For Each field In eRequestFormEntity.FormFields
                If field.PDFFieldId = 0 Then
                    field.ERequestFormId = stored.ERequestFormId
                    dataContext.ERequestPDFFieldEntities.Add(field)
                Else
                    Dim storedField = stored.FormFields.Single(Function(f) f.PDFFieldId = field.PDFFieldId)
                    dataContext.Entry(storedField).CurrentValues.SetValues(field)
                End If
            Next
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>Whether any eRequest document was made from the form.</summary>
    Public Function IsERequestFormUsedInAnyRequests(eRequestFormId As Integer) As Boolean
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestDocumentEntities.Any(Function(d) d.ERequestFormId = eRequestFormId)
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPdfField(pdfFieldId As Integer) As ERequestPDFFieldEntity
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestPDFFieldEntities.SingleOrDefault(Function(f) f.PDFFieldId = pdfFieldId)
        End Using
    End Function

    ''' <summary>
    ''' The MelriBex fields an eRequest of the type may look up, named by their field code, in sort order.
    ''' </summary>
    Public Function GetMelriBexFieldsListing(eRequestType As ERequestType) As List(Of StringIntegerContainer)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim typeId = CInt(eRequestType)
            Return (From typeField In dataContext.ERequestTypeMelriBexFieldEntities
                    Join field In dataContext.MelriBexFieldEntities On typeField.MelriBexFieldId Equals field.MelriBexFieldId
                    Where typeField.ERequestTypeId = typeId
                    Order By field.SortOrder
                    Select field.FieldCode, field.MelriBexFieldId).ToList().
                    Select(Function(f) New StringIntegerContainer(f.FieldCode, f.MelriBexFieldId)).ToList()
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetOptionSetListing() As List(Of StringIntegerContainer)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestFieldValueOptionSets.OrderBy(Function(s) s.Name).ToList().
                Select(Function(s) New StringIntegerContainer(s.Name, s.ERequestFieldValueOptionSetId)).ToList()
        End Using
    End Function

    ''' <summary>The option sets with how many options each holds, by name.</summary>
    Public Function GetFieldValueOptionSetGridItems() As List(Of ERequestFieldValueOptionSetListItem)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return (From s In dataContext.ERequestFieldValueOptionSets
                    Order By s.Name
                    Select New ERequestFieldValueOptionSetListItem With {
                        .ERequestFieldValueOptionSetId = s.ERequestFieldValueOptionSetId,
                        .ERequestFieldValueOptionSetKey = s.ERequestFieldValueOptionSetKey,
                        .Name = s.Name,
                        .OptionCount = dataContext.ERequestPDFFieldValueOptions.Count(Function(o) o.ERequestFieldValueOptionSetId = s.ERequestFieldValueOptionSetId)
                    }).ToList()
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetFieldValueOptions(fieldValueOptionSetId As Integer) As List(Of ERequestPDFFieldValueOptionEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestPDFFieldValueOptions.Where(Function(o) o.ERequestFieldValueOptionSetId = fieldValueOptionSetId).
                OrderBy(Function(o) o.ERequestFieldValueOptionId).ToList()
        End Using
    End Function

    ''' <summary>The option set's name, or Nothing when no set has this id.</summary>
    Public Function GetFieldValueOptionSetName(fieldValueOptionSetId As Integer) As String
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestFieldValueOptionSets.Where(Function(s) s.ERequestFieldValueOptionSetId = fieldValueOptionSetId).Select(Function(s) s.Name).FirstOrDefault()
        End Using
    End Function

    ''' <summary>The option set with its options, or Nothing when no set has this id.</summary>
    Public Function GetPDFFieldValueOptionSetWithItems(optionSetId As Integer) As ERequestFieldValueOptionSetEntity
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestFieldValueOptionSets.Include(Function(s) s.Options).SingleOrDefault(Function(s) s.ERequestFieldValueOptionSetId = optionSetId)
        End Using
    End Function

    ''' <summary>
    ''' The value the set gives the option key (the text the PDF shows for it), or Nothing when the set
    ''' has no such key.
    ''' </summary>
    Public Function GetPDFFieldValueOptionValue(fieldValueOptionSetId As Integer, optionKey As String) As String
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestPDFFieldValueOptions.
                Where(Function(o) o.ERequestFieldValueOptionSetId = fieldValueOptionSetId AndAlso o.Key = optionKey).
                Select(Function(o) o.Value).FirstOrDefault()
        End Using
    End Function

    ''' <summary>Whether a PDF field of any form takes its values from the option set.</summary>
    Public Function IsPDFFIeldValueOptionSetAttachedToPDF(pdfFieldValueOptionSetId As Integer) As Boolean
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return dataContext.ERequestPDFFieldEntities.Any(Function(f) f.ERequestFieldValueOptionSetId = pdfFieldValueOptionSetId)
        End Using
    End Function

    ''' <summary>
    ''' Stores the option set with its options: a new set (id 0) is added, an existing one's name, key
    ''' and options replaced by those given.
    ''' </summary>
    Public Sub SaveFieldValueOptionSet(fieldValueOptionSet As ERequestFieldValueOptionSetEntity)
        SaveFieldValueOptionSetWithFields(fieldValueOptionSet, If(fieldValueOptionSet.Options, New List(Of ERequestPDFFieldValueOptionEntity)))
    End Sub

    ''' <summary>
    ''' Stores the option set (added when its id is 0) and makes the options given its options; returns
    ''' the set's id.
    ''' </summary>
    Public Function SaveFieldValueOptionSetWithFields(newOptionSet As ERequestFieldValueOptionSetEntity, newFields As List(Of ERequestPDFFieldValueOptionEntity)) As Integer?
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim stored As ERequestFieldValueOptionSetEntity
            If newOptionSet.ERequestFieldValueOptionSetId = 0 Then
                stored = New ERequestFieldValueOptionSetEntity
                dataContext.ERequestFieldValueOptionSets.Add(stored)
            Else
                stored = dataContext.ERequestFieldValueOptionSets.Single(Function(s) s.ERequestFieldValueOptionSetId = newOptionSet.ERequestFieldValueOptionSetId)
                Dim setId = stored.ERequestFieldValueOptionSetId
                For Each oldOption In dataContext.ERequestPDFFieldValueOptions.Where(Function(o) o.ERequestFieldValueOptionSetId = setId).ToList()
                    dataContext.ERequestPDFFieldValueOptions.Remove(oldOption)
                Next
            End If
            stored.Name = newOptionSet.Name
            stored.ERequestFieldValueOptionSetKey = newOptionSet.ERequestFieldValueOptionSetKey
            stored.Options = New List(Of ERequestPDFFieldValueOptionEntity)
            For Each field In newFields.Where(Function(o) Not String.IsNullOrWhiteSpace(o.Key))
                stored.Options.Add(New ERequestPDFFieldValueOptionEntity With {.Key = field.Key.Trim, .Value = field.Value.Trim})
            Next
            dataContext.SaveChanges()
            newOptionSet.ERequestFieldValueOptionSetId = stored.ERequestFieldValueOptionSetId
            Return stored.ERequestFieldValueOptionSetId
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetRejectionReasons() As List(Of ERequestRejectionReason)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Return (From r In dataContext.ERequestRejectionReasonsEntities
                    Order By r.Reason
                    Select New ERequestRejectionReason With {.ERequestRejectionReasonId = r.ERequestRejectionReasonId, .Reason = r.Reason}).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Adds the reason (id 0) or changes its text; a blank reason or one that another reason already
    ''' has is refused with a validation item. The response carries the reason's id.
    ''' </summary>
    Public Function UpdateRejectionReason(rejectionReason As ERequestRejectionReason) As Responses.UpdateERequestRejectionReasonResponse
        Dim response As New Responses.UpdateERequestRejectionReasonResponse With {.RejectionReasonId = rejectionReason.ERequestRejectionReasonId}
        Dim text = If(rejectionReason.Reason, String.Empty).Trim
        Using dataContext = New BrateNoDataContext(_connectionString)
            If text = String.Empty Then
                response.ValidationItems.Add(New Common.Core.ValidationItem("Please enter a rejection reason.", ErrorSeverity.Hard))
                Return response
            End If
            Dim id = rejectionReason.ERequestRejectionReasonId
            If dataContext.ERequestRejectionReasonsEntities.Any(Function(r) r.Reason = text AndAlso r.ERequestRejectionReasonId <> id) Then
                response.ValidationItems.Add(New Common.Core.ValidationItem("This rejection reason already exists.", ErrorSeverity.Hard))
                Return response
            End If
            Dim stored As ERequestRejectionReasonsEntity
            If id = 0 Then
                stored = New ERequestRejectionReasonsEntity
                dataContext.ERequestRejectionReasonsEntities.Add(stored)
            Else
                stored = dataContext.ERequestRejectionReasonsEntities.Single(Function(r) r.ERequestRejectionReasonId = id)
            End If
            stored.Reason = text
            dataContext.SaveChanges()
            response.RejectionReasonId = stored.ERequestRejectionReasonId
        End Using
        Return response
    End Function

End Class
End Namespace
