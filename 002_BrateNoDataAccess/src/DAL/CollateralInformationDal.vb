' Fetches collateral records for a list of document ids, querying in batches of at most 1000 ids
' and mapping each match to a CollateralInformation, using a connection string from settings or
' from the caller.
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports System.Diagnostics.CodeAnalysis

Namespace DAL
Public Class CollateralInformationDal
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage> Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage> Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub
    ''' <summary>
    ''' Empty input returns an empty list with no query; sorting by DocumentId holds only within
    ''' each batch.
    ''' </summary>
    Public Function GetCollateralInformationByDocumentId(documentIds As List(Of Integer)) As List(Of CollateralInformation)
        Dim result = New List(Of CollateralInformation)
        Using context = New BrateNoDataContext(_connectionString)
            Dim valuesToRemove = New List(Of Integer)()
            Dim countDocumentIds = documentIds.Count
            Dim currentIndex = 0
            valuesToRemove.AddRange(documentIds)
            ' For 2500 ids: batches of 1000, 1000 and 500.
            While currentIndex < countDocumentIds
                Dim valuesToProcess = valuesToRemove.Take(1000).ToList()
                currentIndex += valuesToProcess.Count
                ' Dropping the taken ids from the working copy makes the next Take return the
                ' following batch, leaving the caller's list unchanged.
                valuesToRemove.RemoveRange(0, valuesToProcess.Count)

                result.AddRange((
                From collateralResult In context.CollateralEntities
                Where collateralResult.DocumentId.HasValue AndAlso valuesToProcess.Contains(collateralResult.DocumentId)
                Order By collateralResult.DocumentId
                Select New CollateralInformation With {.DocumentId = collateralResult.DocumentId,
                     .Make = collateralResult.Make,
                     .Notes = collateralResult.Notes,
                     .Year = collateralResult.Year,
                     .VIN = collateralResult.VIN}
                            ).ToList())
            End While
        End Using
        Return result
    End Function

End Class
End Namespace
