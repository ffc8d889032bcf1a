' Stands in for EntityFramework.SqlServer's provider services: EF6 runs the program's maps (written
' for SQL Server column types) on SQLite through System.Data.SQLite.EF6, and every command EF sends
' goes through the T-SQL rewrite (TSql.Rewrite), raw SQL included (TsqlCommand, or the interceptor
' below for a plain SQLite connection).
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Data.Entity.Core.Common
Imports System.Data.Entity.Core.Common.CommandTrees
Imports System.Data.Entity.Core.Metadata.Edm
Imports System.Data.Entity.Infrastructure.Interception
Imports System.Data.SQLite
Imports System.Data.SQLite.EF6
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Linq

Public NotInheritable Class TsqlOnSqliteProviderServices
    Inherits DbProviderServices

    Public Shared ReadOnly Instance As New TsqlOnSqliteProviderServices()

    Private ReadOnly _inner As DbProviderServices
    ' Built on first use: a manifest reads EF's configuration, which is still being made when
    ' the DbConfiguration creates this instance.
    Private ReadOnly _innerManifest As New Lazy(Of DbProviderManifest)(AddressOf CreateInnerManifest)
    Private ReadOnly _manifest As New Lazy(Of TsqlOnSqliteManifest)(Function() New TsqlOnSqliteManifest(_innerManifest.Value))

    Private Sub New()
        TSql.RegisterFunctions()
        DbInterception.Add(New TsqlCommandInterceptor())
        _inner = CType(CType(SQLiteProviderFactory.Instance, IServiceProvider).GetService(GetType(DbProviderServices)), DbProviderServices)
    End Sub

    ' SQLiteProviderManifest's own constructor calls a SQLiteConnection.ParseConnectionString
    ' overload that System.Data.SQLite 2.0.4 no longer has; build it with its default options instead.
    Private Shared Function CreateInnerManifest() As DbProviderManifest
        Dim manifestType = GetType(SQLiteProviderFactory).Assembly.GetType("System.Data.SQLite.EF6.SQLiteProviderManifest", True)
        Dim manifest = FormatterServices.GetUninitializedObject(manifestType)
        Dim xml = CType(manifestType.GetMethod("GetProviderManifest", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing), XmlReader)
        Dim baseCtor = GetType(DbXmlEnabledProviderManifest).GetConstructor(BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(XmlReader)}, Nothing)
        baseCtor.Invoke(manifest, {xml})
        manifestType.GetMethod("SetFromOptions", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(manifest, {New SortedList(Of String, String)(StringComparer.OrdinalIgnoreCase)})
        Return CType(manifest, DbProviderManifest)
    End Function

    Friend Shared Function InnerManifestXml() As XDocument
        Dim name = "System.Data.SQLite.SQLiteProviderServices.ProviderManifest.xml"
        Using stream = GetType(SQLiteProviderFactory).Assembly.GetManifestResourceStream(name)
            Return XDocument.Load(stream)
        End Using
    End Function

    Protected Overrides Function CreateDbCommandDefinition(providerManifest As DbProviderManifest, commandTree As DbCommandTree) As DbCommandDefinition
        Return New TsqlCommandDefinition(_inner.CreateCommandDefinition(_innerManifest.Value, commandTree))
    End Function

    Protected Overrides Function GetDbProviderManifestToken(connection As DbConnection) As String
        Return "ISO8601"
    End Function

    Protected Overrides Function GetDbProviderManifest(manifestToken As String) As DbProviderManifest
        Return _manifest.Value
    End Function

    Protected Overrides Sub SetDbParameterValue(parameter As DbParameter, parameterType As TypeUsage, value As Object)
        _inner.SetParameterValue(parameter, parameterType, value)
    End Sub

    ' A SQLite database file comes into being when it is first opened, and its tables come from
    ' the schema script (002's Data\Schema.sql), never from EF: to EF the database always exists.
    Protected Overrides Function DbDatabaseExists(connection As DbConnection, commandTimeout As Integer?, storeItemCollection As StoreItemCollection) As Boolean
        Return True
    End Function

End Class

''' <summary>Hands every command EF runs (generated or raw SQL) through the T-SQL rewrite.</summary>
Public Class TsqlCommandInterceptor
    Implements IDbCommandInterceptor

    Private Shared Sub Rewrite(command As DbCommand)
        Dim sqlite = TryCast(command, SQLiteCommand)
        If sqlite Is Nothing Then Return
        sqlite.CommandText = TSql.Rewrite(sqlite.CommandText)
        RunOn(sqlite, sqlite.Connection, sqlite.Transaction)
    End Sub

    Public Sub NonQueryExecuting(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of Integer)) Implements IDbCommandInterceptor.NonQueryExecuting
        Rewrite(command)
    End Sub

    Public Sub ReaderExecuting(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of DbDataReader)) Implements IDbCommandInterceptor.ReaderExecuting
        Rewrite(command)
    End Sub

    Public Sub ScalarExecuting(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of Object)) Implements IDbCommandInterceptor.ScalarExecuting
        Rewrite(command)
    End Sub

    Public Sub NonQueryExecuted(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of Integer)) Implements IDbCommandInterceptor.NonQueryExecuted
    End Sub

    Public Sub ReaderExecuted(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of DbDataReader)) Implements IDbCommandInterceptor.ReaderExecuted
    End Sub

    Public Sub ScalarExecuted(command As DbCommand, interceptionContext As DbCommandInterceptionContext(Of Object)) Implements IDbCommandInterceptor.ScalarExecuted
    End Sub

End Class
