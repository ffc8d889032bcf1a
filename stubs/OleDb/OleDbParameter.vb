' Stands in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection. As with OLE DB, the
' names don't matter: the parameters fill the command's ? marks in the order they were added.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbParameter
        Inherits SqlServer.HandOnParameter

        Private _oleDbType As OleDbType = OleDbType.VarWChar
        Private _dbType As DbType = DbType.String
        Private _typeSet As Boolean = False

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the framework's parameter, which infers both types from a value given without
        ''' one, this stub keeps VarWChar and String here and leaves TypeSet False.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _oleDbType
            End Get
            Set(value As OleDbType)
                _oleDbType = value
                _dbType = _ToDbType(value)
                _typeSet = True
            End Set
        End Property

        ''' <summary>
        ''' The framework maps Currency to DbType.Currency, DBDate to Date, TinyInt to SByte and
        ''' Char or VarChar to the Ansi string types, where this stub gives Decimal, DateTime, Byte
        ''' and String.
        ''' </summary>
        Private Shared Function _ToDbType(ByVal type As OleDbType) As DbType
            Select Case type
                Case OleDbType.SmallInt : Return DbType.Int16
                Case OleDbType.Integer : Return DbType.Int32
                Case OleDbType.BigInt : Return DbType.Int64
                Case OleDbType.TinyInt, OleDbType.UnsignedTinyInt : Return DbType.Byte
                Case OleDbType.Single : Return DbType.Single
                Case OleDbType.Double : Return DbType.Double
                Case OleDbType.Currency, OleDbType.Decimal, OleDbType.Numeric : Return DbType.Decimal
                Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp : Return DbType.DateTime
                Case OleDbType.DBTime : Return DbType.Time
                Case OleDbType.Boolean : Return DbType.Boolean
                Case OleDbType.Guid : Return DbType.Guid
                Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary : Return DbType.Binary
                Case OleDbType.Variant : Return DbType.Object
                Case Else : Return DbType.String
            End Select
        End Function

        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                ' OleDbType is left as it was, unlike the framework, which sets it to match the
                ' new DbType.
                _dbType = value
                _typeSet = True
            End Set
        End Property

        ''' <summary>True when the caller gave the type; otherwise SQLite takes the value's own.</summary>
        Friend ReadOnly Property TypeSet As Boolean
            Get
                Return _typeSet
            End Get
        End Property

        Public Overrides Sub ResetDbType()
            _oleDbType = OleDbType.VarWChar
            _dbType = DbType.String
            _typeSet = False
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits SqlServer.HandOnParameterCollection(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size))
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return Items(index)
            End Get
            Set(value As OleDbParameter)
                Items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(ByVal name As String) As OleDbParameter
            Get
                Return Items(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                Items(IndexOf(name)) = value
            End Set
        End Property
    End Class

End Namespace
