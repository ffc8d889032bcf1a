' Stands in for the data readers of System.Data.OleDb and System.Data.Odbc (Mono has neither provider):
' hands a SQLite query's rows on to the caller and, when the command asked for it, closes the
' stand-in connection with the reader. OleDbDataReader and OdbcDataReader derive from it.
Imports System.Collections
Imports System.Data.Common
Imports System.Data.SQLite

Public Class HandOnDataReader
    Inherits DbDataReader

    Private ReadOnly _command As SQLiteCommand
    Private ReadOnly _inner As SQLiteDataReader
    Private ReadOnly _closeConnection As DbConnection

    Protected Sub New(ByVal command As SQLiteCommand, ByVal inner As SQLiteDataReader, ByVal closeConnection As DbConnection)
        _command = command
        _inner = inner
        _closeConnection = closeConnection
    End Sub

    Public Overrides Sub Close()
        _inner.Close()
        _command.Dispose()
        If _closeConnection IsNot Nothing Then _closeConnection.Close()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not _inner.IsClosed Then Close()
        MyBase.Dispose(disposing)
    End Sub

    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return _inner.Depth
        End Get
    End Property

    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return _inner.FieldCount
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return _inner.HasRows
        End Get
    End Property

    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return _inner.IsClosed
        End Get
    End Property

    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return _inner.RecordsAffected
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return GetValue(GetOrdinal(name))
        End Get
    End Property

    Public Overrides Function Read() As Boolean
        Return _inner.Read()
    End Function

    Public Overrides Function NextResult() As Boolean
        Return _inner.NextResult()
    End Function

    Public Overrides Function GetSchemaTable() As DataTable
        Dim schema = _inner.GetSchemaTable()
        For Each column As DataRow In schema.Rows
            ' DataType is taken from this reader's GetFieldType, so a column declared INTEGER
            ' shows as Int32 in the schema as well as in GetFieldType.
            column("DataType") = GetFieldType(CInt(column("ColumnOrdinal")))
        Next
        Return schema
    End Function

    Public Overrides Function GetEnumerator() As IEnumerator
        Return New DbEnumerator(Me)
    End Function

    Public Overrides Function GetName(ByVal ordinal As Integer) As String
        Return _inner.GetName(ordinal)
    End Function

    Public Overrides Function GetOrdinal(ByVal name As String) As Integer
        Return _inner.GetOrdinal(name)
    End Function

    Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
        Return _inner.GetDataTypeName(ordinal)
    End Function

    ''' <summary>
    ''' A column declared INTEGER (the schema's INTEGER PRIMARY KEY, SQL Server's int identity) is
    ''' an Int32, as SQL Server gives it; SQLite types it Int64, which a DataSet that buffers the
    ''' reader (LINQ to SQL's, for a second query while it is open) then refuses to GetInt32.
    ''' </summary>
    Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
        If _inner.GetDataTypeName(ordinal) = "INTEGER" Then Return GetType(Integer)
        Return _inner.GetFieldType(ordinal)
    End Function

    Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
        Return _inner.GetValue(ordinal)
    End Function

    Public Overrides Function GetValues(ByVal values() As Object) As Integer
        Return _inner.GetValues(values)
    End Function

    Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
        Return _inner.IsDBNull(ordinal)
    End Function

    ''' <summary>
    ''' Each typed getter here passes the value through Convert, so a value stored as another type
    ''' is converted rather than refused: text "1" read with GetInt32 gives 1. OleDbDataReader and
    ''' OdbcDataReader throw InvalidCastException when the stored type differs from the one asked
    ''' for.
    ''' </summary>
    Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
        Return Convert.ToBoolean(GetValue(ordinal))
    End Function

    Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
        Return Convert.ToByte(GetValue(ordinal))
    End Function

    Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
        Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
        Return Convert.ToChar(GetValue(ordinal))
    End Function

    Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
        Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
        Return Convert.ToDateTime(GetValue(ordinal))
    End Function

    Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
        Return Convert.ToDecimal(GetValue(ordinal))
    End Function

    Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
        Return Convert.ToDouble(GetValue(ordinal))
    End Function

    Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
        Return Convert.ToSingle(GetValue(ordinal))
    End Function

    Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
        Return _inner.GetGuid(ordinal)
    End Function

    Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
        Return Convert.ToInt16(GetValue(ordinal))
    End Function

    Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
        Return Convert.ToInt32(GetValue(ordinal))
    End Function

    Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
        Return Convert.ToInt64(GetValue(ordinal))
    End Function

    ''' <summary>
    ''' A null column gives an empty string here, because Convert.ToString turns DBNull into
    ''' String.Empty; the public readers throw InvalidCastException for it.
    ''' </summary>
    Public Overrides Function GetString(ByVal ordinal As Integer) As String
        Return Convert.ToString(GetValue(ordinal))
    End Function
End Class
