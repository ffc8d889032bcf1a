' Writes error-log rows to the database, opening a new BrateNoDataContext for each call from the
' connection string fixed at construction. Typically AddErrorLog stores an entry, and LogEmail
' later flags that row's EmailSent by its ErrorLogId.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.DataAccess.Data

Namespace DAL

    Public Class ErrorLogDal

        ''' <summary>
        ''' Both methods build their context from this value.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteConstructor)>
        Public Sub New()
            ' The parameterless overload takes the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ObsoleteConstructor)>
        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataLayer)>
        Public Sub AddErrorLog(ByRef newLog As ErrorLogEntity)
            Using db As New BrateNoDataContext(_connectionString)
                db.ErrorLogEntities.Add(newLog)
                ' The insert is committed here, before the context is disposed at End Using.
                db.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LinqToEntities)>
        Public Sub LogEmail(ByVal errorLogId As Integer)
            Using db As New BrateNoDataContext(_connectionString)
                ' If no row has this id, log is Nothing, so nothing is changed or saved and no
                ' exception is raised.
                Dim log = db.ErrorLogEntities.FirstOrDefault(Function(errors) errors.ErrorLogId = errorLogId)
                If log IsNot Nothing Then
                    log.EmailSent = True
                    db.SaveChanges()
                End If
            End Using
        End Sub

    End Class

End Namespace
