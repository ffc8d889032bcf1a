' Runs department queries against the data context: listing a department's instruments by name,
' reading and formatting document numbers, and yes/no checks for links to documents, instruments
' and users, duplicate names and the iDoc export flag. Most methods open a short-lived
' BrateNoDataContext from _connectionString and dispose of it before returning. The two numbering
' methods also accept an optional caller-owned context, which they use without disposing of it,
' and pass the real work to private underscore-prefixed counterparts.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.DTOs
Imports BrateNo.Common.Objects
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Utils
Imports BrateNo.DataAccess.Data
Imports System.Data.SqlClient
Imports BrateNo.Common.Enums

Namespace DAL

   Partial Public Class DepartmentDal

#Region "-- public methods --"

      Public Function GetInstrumentsRelatedToDepartment(departmentId As Integer) As List(Of InstrumentLite)
         Dim result As List(Of InstrumentLite)

         Using ctx As New BrateNoDataContext(_connectionString)
            ' The inner join keeps only link rows whose InstrumentID matches an instrument, and
            ' CInt converts the link column's value for the result. A department with no links
            ' yields an empty list, not Nothing.
            Dim items = From
               departmentInstrumentEntity In ctx.DepartmentInstrumentEntities
               Join
               instrumentEntity In ctx.InstrumentEntities
               On departmentInstrumentEntity.InstrumentID Equals instrumentEntity.InstrumentId
                     Order By instrumentEntity.Name
                     Where departmentInstrumentEntity.DepartmentId = departmentId
                     Select New InstrumentLite With {.InstrumentId = CInt(departmentInstrumentEntity.InstrumentID), .InstrumentName = instrumentEntity.Name}

            ' ToList runs the deferred query while the context is still open; enumerating items
            ' after End Using would fail.
            result = items.ToList

         End Using

         Return result
      End Function

      Public Function GetNextDocumentNumber(args As GetNextDocNumberArgs,
                                            ByRef autoBook As AutoBookInfo,
                                            Optional outsideContext As BrateNoDataContext = Nothing) As String
         ' Without a supplied context, a new one is created and disposed of once the private call
         ' returns. A supplied context stays open, so numbering can share the caller's unit of
         ' work. autoBook is passed ByRef, so the private method's changes reach the caller.
         If (outsideContext Is Nothing) Then
            Using ctx As New BrateNoDataContext(_connectionString)
               Return _GetNextDocumentNumber(args, autoBook, ctx)
            End Using
         Else
            Return _GetNextDocumentNumber(args, autoBook, outsideContext)
         End If
      End Function

      Public Function GetNextDocumentNumberSimple(departmentId As Integer) As String
         Using ctx As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault gives Nothing both for an unknown department and for a null
            ' NextAvailableNumber, and throws if more than one row matches. Both null cases return
            ' an empty string; otherwise a value such as 42 becomes "42". The number is only read
            ' here, never advanced.
            Dim result = (From de In ctx.DepartmentEntities Where de.DepartmentId = departmentId Select de.NextAvailableNumber).SingleOrDefault
            Return If(result.HasValue, result.Value.ToString(), String.Empty)
         End Using
      End Function


      Public Function FormatDocNumber(documentNumber As Integer,
                                      departmentId As Integer,
                                      ByRef autoBook As AutoBookInfo,
                                      Optional outsideContext As BrateNoDataContext = Nothing) As String
         ' This follows the same context-ownership pattern as GetNextDocumentNumber, with autoBook
         ' again passed ByRef.
         If (outsideContext Is Nothing) Then
            Using ctx As New BrateNoDataContext(_connectionString)
               Return _FormatDocNumber(documentNumber, departmentId, autoBook, ctx)
            End Using
         Else
            Return _FormatDocNumber(documentNumber, departmentId, autoBook, outsideContext)
         End If
      End Function

      Public Function IsDepartmentAssociatedWithDocuments(departmentId As Integer) As Boolean
         Dim result As Boolean

         Using ctx As New BrateNoDataContext(_connectionString)
            Dim query = From documentEntity In ctx.DocumentEntities Where documentEntity.DepartmentId = departmentId

            ' Any becomes an existence check, so no document rows are loaded.
            result = query.Any
         End Using

         Return result
      End Function

      Public Function IsDepartmentAssociatedWithInstruments(departmentId As Integer) As Boolean
         Dim result As Boolean

         Using ctx As New BrateNoDataContext(_connectionString)
            Dim query = From departmentInstrumentEntity In ctx.DepartmentInstrumentEntities Where departmentInstrumentEntity.DepartmentId = departmentId
            result = query.Any
         End Using

         Return result
      End Function

      Public Function IsDepartmentAssociatedWithUsers(departmentId As Integer) As Boolean
         Dim result As Boolean

         Using ctx As New BrateNoDataContext(_connectionString)
            Dim query = From userDepartmentEntity In ctx.UserDepartmentEntities Where userDepartmentEntity.DepartmentId = departmentId
            result = query.Any
         End Using

         Return result
      End Function


      Public Function IsDepartmentNameUsed(departmentNameToCheck As String, departmentIdToExclude As Integer) As Boolean
         Dim result As Boolean

         Using ctx As New BrateNoDataContext(_connectionString)
            ' Excluding departmentIdToExclude lets a department being renamed keep its own name
            ' without a false clash. An id that matches no department checks the name against
            ' every department.
            Dim query = From departmentEntity In ctx.DepartmentEntities
                        Where departmentEntity.DepartmentName = departmentNameToCheck _
                              And departmentEntity.DepartmentId <> departmentIdToExclude
                        Select departmentEntity.DepartmentId

            result = (query.Any)
         End Using

         Return result
      End Function

      Public Function IsDepartmentFlaggedForIDoc(departmentId As Integer) As Boolean
         Dim result As Boolean

         Using ctx As New BrateNoDataContext(_connectionString)
            ' The HasValue test makes a null ExportToiDoc count as not flagged instead of failing
            ' on Value.
            Dim query = From departmentEntity In ctx.DepartmentEntities
                        Where departmentEntity.DepartmentId = departmentId And departmentEntity.ExportToiDoc.HasValue AndAlso departmentEntity.ExportToiDoc.Value

            ' This is False for an unknown or unflagged department, and SingleOrDefault would
            ' throw if the id matched more than one row.
            result = (query.SingleOrDefault IsNot Nothing)
         End Using

         Return result
      End Function

#End Region

   End Class

End Namespace
