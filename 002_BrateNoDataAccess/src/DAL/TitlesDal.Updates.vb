' Part of TitlesDal that checks whether a title lookup code is already taken and applies small
' single-row updates to liens and titles. Each method opens its own context from
' _connectionString, finds at most one row by key, changes a few fields and saves. A missing row
' is ignored without error, and the methods share no state, so they can be called in any order.
Imports System.Linq.Expressions
Imports BrateNo.Common.Entities
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Enums
Imports MoreLinq
Imports BrateNo.Common.Core
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Queries
Imports BrateNo.Common.POCO.Interface
Imports BrateNo.Common.POCO.ToPDF
Imports BrateNo.Common.POCO.ToPDF.SalesTaxAffidavits
Imports System.Net.Mail
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class TitlesDal

        Public Function IsTitleLookupCodeInUse(ByVal lookup As ITitleLookup, Optional ByVal idToExclude As Integer = -1) As Boolean
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' The lookup's runtime type picks which table to query. Passing the lookup's own
                ' Id as idToExclude stops an edited record from matching itself. With the default
                ' -1, every row with the same Code counts.
                Dim match = CType(ctx.Set(lookup.GetType()).AsQueryable, IQueryable(Of ITitleLookup)).Where(Function(x) x.Code = lookup.Code And Not x.Id = idToExclude)
                Return match.Any()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.VGT7Baseline)>
        Public Sub TerminateAndReleaseLiens(ByVal lienId As Integer, ByVal terminationDocumentId As Integer)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault throws if more than one lien has this LienId. If no lien
                ' matches, nothing is saved.
                Dim lienToTerminate As TitleLienEntity = ctx.TitleLienEntities.SingleOrDefault(Function(entity) entity.LienId = lienId)
                If lienToTerminate IsNot Nothing Then
                    lienToTerminate.Released = True
                    ' The release time is the server's local time, not UTC.
                    lienToTerminate.ReleaseDateTime = DateTime.Now
                    lienToTerminate.TerminationDocumentId = terminationDocumentId
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.VGT7Baseline)>
        Public Sub UpdateVINReturnCode(ByVal titleID As Integer, ByVal returnCode As VINTelligenceReturnCodes)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' If no title matches, nothing is saved. Unlike UpdateTitleType, this method
                ' leaves LastModDateTime unchanged.
                Dim title = (From titleEntity In ctx.TitleEntities Where titleEntity.TitleId = titleID Select titleEntity).SingleOrDefault()
                If title IsNot Nothing Then
                    title.VINValidationResponse = returnCode
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.VGT7Baseline)>
        Public Sub UpdateTitleType(titleId As Integer, type As String)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim title = (From titleEntity In ctx.TitleEntities Where titleEntity.TitleId = titleId Select titleEntity).SingleOrDefault()
                If title IsNot Nothing Then
                    title.TypeCode = type
                    ' The modification stamp is set in the same save as the type change.
                    title.LastModDateTime = Now
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

    End Class
End Namespace
