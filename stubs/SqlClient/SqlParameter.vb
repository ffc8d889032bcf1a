' Stands in for System.Data.SqlClient.SqlParameter and SqlParameterCollection: a named value of a
' SqlCommand (see SqlCommand.vb), handed to SQLite under its @name.
Imports System.Collections
Imports System.Data.Common

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As SqlDbType)
            ParameterName = name
            SqlDbType = dataType
        End Sub

        ''' <summary>SQLite keeps each value as it is given, so the type is only held.</summary>
        Public Property SqlDbType As SqlDbType = SqlDbType.NVarChar
        Public Overrides Property DbType As DbType = DbType.String

        Public Overrides Sub ResetDbType()
            SqlDbType = SqlDbType.NVarChar
            DbType = DbType.String
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = String.Empty
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = String.Empty
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of SqlParameter)

        Public Overloads Function Add(ByVal parameter As SqlParameter) As SqlParameter
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal dataType As SqlDbType) As SqlParameter
            Return Add(New SqlParameter(name, dataType))
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(CType(value, SqlParameter))
            Return _items.Count - 1
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As SqlParameter
            Return Add(New SqlParameter(name, value))
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value In values
                Add(value)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return CType(_items, ICollection).SyncRoot
            End Get
        End Property

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, SqlParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, SqlParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, CType(value, SqlParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(CType(value, SqlParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = CType(value, SqlParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, SqlParameter)
        End Sub
    End Class

End Namespace
