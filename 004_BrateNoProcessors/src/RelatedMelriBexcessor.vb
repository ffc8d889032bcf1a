' Provides a thin layer over one related-document data-access object that holds the links between
' documents. Each method forwards its arguments to that object and returns its result unchanged,
' with no checks, caching or transformation of its own. The constructors only decide how that
' object is built. After that, callers can add links, look up links in either direction, check
' whether a link exists, or remove one.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data

Public Class RelatedMelriBexcessor
    ''' <summary>
    ''' Holds the class's only state. It is set once by whichever constructor runs, and every method
    ''' delegates to it.
    ''' </summary>
    Private ReadOnly _relatedDocumentDal As RelatedDocumentDal

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GiveUp)>
    Public Sub New()
        _relatedDocumentDal = New RelatedDocumentDal()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GiveUp)>
    Public Sub New(connectionString As String)
        ' The connection string goes straight to the DAL, while the parameterless constructor
        ' leaves the DAL to use its own default.
        _relatedDocumentDal = New RelatedDocumentDal(connectionString)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    Public Sub AddRelatedDocumentEntity(relatedDocument As RelatedDocumentEntity)
        ' The typed Nothing selects the DAL overload whose second parameter is a
        ' BrateNoDataContext, so no shared context is passed in.
        _relatedDocumentDal.AddRelatedDocumentEntity(relatedDocument, DirectCast(Nothing, BrateNoDataContext))
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    Public Function GetRelatedFromDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedFromDocument)
        Return _relatedDocumentDal.GetRelatedFromDocumentsByDocumentId(documentIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    Public Function GetRelatedToDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedToDocument)
        ' Unlike the "from" lookup above, this call passes the typed Nothing context, so it
        ' selects the same kind of DAL overload as the add method.
        Return _relatedDocumentDal.GetRelatedToDocumentsByDocumentId(documentIds, DirectCast(Nothing, BrateNoDataContext))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetRelatedFromDocumentsForUI(documentId As Long) As List(Of RelatedFromDocumentUI)
        Return _relatedDocumentDal.GetRelatedFromDocumentsForUI(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetRelatedToDocumentsForUI(documentId As Long) As List(Of RelatedToDocumentUI)
        Return _relatedDocumentDal.GetRelatedToDocumentsForUI(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    Public Function RelatedExists(documentId As Integer, relatedId As Integer) As Boolean
        Return _relatedDocumentDal.RelatedExists(documentId, relatedId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GoldPlate)>
    Public Sub RemoveRelatedDocumentRecord(documentId As Integer, relatedDocNumber As String)
        _relatedDocumentDal.RemoveRelatedDocumentRecord(documentId, relatedDocNumber)
    End Sub

End Class
