' Describes table columns in two forms: a raw one that keeps nullability as text, and a typed one
' that sorts a column's SQL type name into numeric, date/time or string families. Each of the
' three checks lowercases the name and looks it up in its own fixed list.
Namespace BrateNo.Common.POCO
' For getting metadata on each column in a table
Public Class ColumnMetadataRaw
    Public Property ColumnName As String
    Public Property DataType As String
    Public Property MaxLength As Integer?
    Public Property IsNullableString As String
End Class

Public Class ColumnMetadata
    Public Property ColumnName As String
    Public Property DataType As String
    Public Property MaxLength As Integer?
    Public Property IsNullable As Boolean

    Public ReadOnly Property IsNumeric As Boolean
        Get
            ' A type name that is Nothing or empty belongs to no family, and so does a name in
            ' none of the lists, such as "bit", so all three checks return False.
            If String.IsNullOrEmpty(DataType) Then Return False
            Dim numericTypes = {"int", "bigint", "smallint", "tinyint", "decimal", "numeric", "float", "real", "money", "smallmoney"}
            Return numericTypes.Contains(DataType.ToLower())
        End Get
    End Property

    Public ReadOnly Property IsDateTime As Boolean
        Get
            If String.IsNullOrEmpty(DataType) Then Return False
            Dim dateTypes = {"datetime", "datetime2", "date", "time", "smalldatetime", "datetimeoffset"}
            Return dateTypes.Contains(DataType.ToLower())
        End Get
    End Property

    Public ReadOnly Property IsString As Boolean
        Get
            If String.IsNullOrEmpty(DataType) Then Return False
            Dim stringTypes = {"varchar", "nvarchar", "char", "nchar", "text", "ntext"}
            Return stringTypes.Contains(DataType.ToLower())
        End Get
    End Property
End Class
End Namespace
