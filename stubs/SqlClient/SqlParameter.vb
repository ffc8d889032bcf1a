' Stands in for System.Data.SqlClient.SqlParameter and SqlParameterCollection: a named value of a
' SqlCommand (see SqlCommand.vb), handed to SQLite under its @name.
Imports System.Data.Common

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlParameter
        Inherits SqlServer.HandOnParameter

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
    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits SqlServer.HandOnParameterCollection(Of SqlParameter)

        Public Overloads Function Add(ByVal name As String, ByVal dataType As SqlDbType) As SqlParameter
            Return Add(New SqlParameter(name, dataType))
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As SqlParameter
            Return Add(New SqlParameter(name, value))
        End Function
    End Class

End Namespace
