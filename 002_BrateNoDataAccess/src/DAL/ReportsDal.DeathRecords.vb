' Reads report data through a BrateNoDataContext built from the class's connection string. One
' method picks document IDs by date range or by document-number range, and another checks whether
' a death record uses a given number. A private helper turns an encrypted SSN into plain text.
' Each public method opens and disposes its own context.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Filters
Imports BrateNo.Common.Responses
Imports BrateNo.DataAccess.Data
Namespace DAL
    Partial Public Class ReportsDal

        ''' <summary>
        ''' The date range wins when both are given, and the number range is used only when there is
        ''' no begin date. If neither is set, the list comes back empty.
        ''' </summary>
        Public Function GetDocumentIdsForDocumentReport(criteria As GetDocumentsByDateOrNumberRangeCriteria) As List(Of Integer)
            Dim documentIds As New List(Of Integer)

            Using ctx As New BrateNoDataContext(_connectionString)
                Dim query = From de In ctx.DocumentEntities
                            Select de

                If criteria.BeginDate IsNot Nothing Then
                    ' Both bounds are inclusive, and undated records are dropped. EndDate is read
                    ' with .Value, so it must be set whenever BeginDate is.
                    query = query.Where(Function(r) r.DateRecorded.HasValue AndAlso r.DateRecorded.Value >= criteria.BeginDate.Value AndAlso r.DateRecorded.Value <= criteria.EndDate.Value)

                    Dim sortedQuery = query.OrderBy(Function(r) r.DateRecorded.Value)
                    documentIds = sortedQuery.Select(Function(d) d.DocumentId).ToList()
                ElseIf Not String.IsNullOrWhiteSpace(criteria.BeginDocumentNumber) Then
                    ' The database compares the numbers as strings, with both ends inclusive. The
                    ' sort then uses DocumentNumberPadded rather than DocumentNumber.
                    query = query.Where(Function(r) r.DocumentNumber >= criteria.BeginDocumentNumber AndAlso r.DocumentNumber <= criteria.EndDocumentNumber)

                    Dim sortedQuery = query.OrderBy(Function(r) r.DocumentNumberPadded)

                    documentIds = sortedQuery.Select(Function(d) d.DocumentId).ToList()
                End If

            End Using

            Return documentIds
        End Function

        Public Function DeathNumberExists(documentNumber As String) As Boolean
            Using ctx As New BrateNoDataContext(_connectionString)
                ' A match needs a "Death" row joined to the document and a primary instrument. A
                ' number attached only to non-primary instruments gives False.
                Dim deathDocuments = From deaths In ctx.BirthAndDeathEntities
                                     Join documents In ctx.DocumentEntities On deaths.DocumentID Equals documents.DocumentId
                                     Join docInstruments In ctx.DocumentInstrumentEntities On documents.DocumentId Equals docInstruments.DocumentId
                                     Where (documents.DocumentNumber = documentNumber And
                                     docInstruments.IsPrimary) And
                                     deaths.RecordType = "Death"

                DeathNumberExists = deathDocuments.Any()
            End Using
        End Function

#Region "CountyTax"
        ''' <summary>
        ''' Tries three keys in turn and moves on only on CryptographicException. Any other
        ''' exception propagates to the caller.
        ''' </summary>
        Private Function DecryptSSN(encryptedSSN As String) As String
            Dim security = New BrateNoSecUtil.Security()
            Dim decryptedSSN = String.Empty

            Try
                decryptedSSN = security.Decrypt(encryptedSSN, "<decryption-key-1>")
            Catch ex As CryptographicException
                Try
                    decryptedSSN = security.Decrypt(encryptedSSN, "<decryption-key-2>")
                Catch ex2 As CryptographicException
                    Try
                        decryptedSSN = security.Decrypt(encryptedSSN, "<decryption-key-3>")
                    Catch ex3 As CryptographicException
                    End Try
                End Try
            End Try

            ' Shorter results, including the empty string left when every key fails, become empty.
            If decryptedSSN.Length < 11 Then
                decryptedSSN = String.Empty
            End If

            Return decryptedSSN
        End Function
#End Region

    End Class
End Namespace
