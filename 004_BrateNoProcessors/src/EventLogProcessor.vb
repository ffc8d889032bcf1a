' Forwards event log queries to a data access object created lazily on first use, built with the
' given connection string or, without one, with its default constructor.
Imports System.Collections.Generic
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL

Public Class EventLogProcessor
    Private _eventLogDal As Lazy(Of EventLogDal)
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UI)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UI)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UI)>
    Private Sub _InitializeDals()

        ' Both constructors call this, so the field is set before any query; the DAL itself is
        ' built only when Value is first read.
        _eventLogDal = New Lazy(Of EventLogDal)(Function() _LoadEventLogDal())

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UI)>
    Private Function _LoadEventLogDal() As EventLogDal
        ' Covers the parameterless constructor, where the field stays Nothing, as well as blank
        ' strings.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New EventLogDal()
        End If
        Return New EventLogDal(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCoverage)>
    Public Function GetEventLogs(itemTypes As List(Of Integer), itemId As Integer) As List(Of EventLogEntity)
        Return _eventLogDal.Value.GetEventLogs(itemTypes, itemId)
    End Function

End Class
