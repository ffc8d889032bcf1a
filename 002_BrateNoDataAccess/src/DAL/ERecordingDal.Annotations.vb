' Reads and updates package and package-annotation rows through BrateNoDataContext. Each method
' opens its own context from _connectionString and disposes it on return, so no tracked entity
' outlives a call. The annotation lookup and the two page-shift methods all select rows by package
' id, document sequence and helper flag. The shift methods renumber every matching annotation
' together and save them in one SaveChanges call.
Imports BrateNo.Common.Utilities
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Extensions


Namespace DAL
Partial Public Class ERecordingDal

    ''' <summary>
    ''' Returns Nothing when no annotation matches; SingleOrDefault throws if more than one row
    ''' shares the same package, sequence, page and helper flag.
    ''' </summary>
    Public Function GetDocumentAnnotationData(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean) As EPackageAnnotationEntity
        Using db = New BrateNoDataContext(_connectionString)
            Return (From ie In db.EPackageAnnotationEntities
                    Where ie.EPackageId = ePackageId And ie.DocumentSequence = documentSequence And ie.PageNumber = pageNumber And ie.IsHelperDocument = isHelper
                    Select ie).SingleOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' Counts packages on the given workflow task whose StatusID is 1; the query runs in the
    ''' database only when Count is read.
    ''' </summary>
    Public Function GetPendingTaskCount(workflowTaskId As Integer) As Integer
        Using db = New BrateNoDataContext(_connectionString)
            Dim query = From ePackages In db.EPackageEntities
                        Where ePackages.WorkflowTaskID = workflowTaskId And ePackages.StatusID = 1

            Return query.Count
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotFollowCodeStandards)>
    Public Sub UpdateG2GFields(packageNumber As String, vendorId As Integer, originalImageName As String)

        Using db = New BrateNoDataContext(_connectionString)

            ' SingleOrDefault throws if two packages share this package number and vendor; with no
            ' match, nothing is changed or saved.
            Dim epe = (From e In db.EPackageEntities Where e.PackageNumber = packageNumber AndAlso e.EVendorID = vendorId Select e).SingleOrDefault()
            If epe IsNot Nothing Then
                epe.IsGovToGov = True
                epe.GovToGovePackageFileName = originalImageName
                db.SaveChanges()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Lowers PageNumber by one for every annotation of the document, whatever its page; for
    ''' example, pages 1, 2, 3 become 0, 1, 2.
    ''' </summary>
    Public Sub ShiftAnnotationPagesDownForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        Using db = New BrateNoDataContext(_connectionString)
            Dim eAnnotations = (From ea In db.EPackageAnnotationEntities Where ea.EPackageId = ePackageId AndAlso ea.DocumentSequence = documentSequence _
                                                                         AndAlso ea.IsHelperDocument = isHelperDocument Select ea).ToList()
            ' Skips SaveChanges when no annotation matches.
            If eAnnotations.Any() Then
                For Each ea In eAnnotations
                    ea.PageNumber -= 1
                Next
                db.SaveChanges()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same selection as the downward shift, but raises each page by one, so pages 1, 2, 3 become
    ''' 2, 3, 4.
    ''' </summary>
    Public Sub ShiftAnnotationPagesUpForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        Using db = New BrateNoDataContext(_connectionString)
            Dim eAnnotations = (From ea In db.EPackageAnnotationEntities Where ea.EPackageId = ePackageId AndAlso ea.DocumentSequence = documentSequence _
                                                                         AndAlso ea.IsHelperDocument = isHelperDocument Select ea).ToList()
            If eAnnotations.Any() Then
                For Each ea In eAnnotations
                    ea.PageNumber += 1
                Next
                db.SaveChanges()
            End If
        End Using
    End Sub

End Class
End Namespace
