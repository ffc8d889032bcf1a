Imports System.Data.Linq

Namespace BrateNo
    ''' <summary>
    ''' The legal's city (Cities by CityID) and its cnc column, as the assessor integration's legal
    ''' summary reads them, and its subdivision (Subdivisions by SubdivisionID), as the compact legal
    ''' shows it.
    ''' </summary>
    Partial Public Class Legal
        Private _City As EntityRef(Of City)
        Private _cnc As String
        Private _Subdivision As EntityRef(Of Subdivision)

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="City_Legal", Storage:="_City", ThisKey:="CityID", OtherKey:="CityID", IsForeignKey:=True)>
        Public ReadOnly Property City() As City
            Get
                Return Me._City.Entity
            End Get
        End Property

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Subdivision_Legal", Storage:="_Subdivision", ThisKey:="SubdivisionID", OtherKey:="SubdivisionID", IsForeignKey:=True)>
        Public ReadOnly Property Subdivision() As Subdivision
            Get
                Return Me._Subdivision.Entity
            End Get
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cnc", DbType:="NVarChar(50)")>
        Public Property cnc() As String
            Get
                Return Me._cnc
            End Get
            Set(value As String)
                If Not String.Equals(Me._cnc, value) Then
                    Me.SendPropertyChanging()
                    Me._cnc = value
                    Me.SendPropertyChanged("cnc")
                End If
            End Set
        End Property
    End Class
End Namespace
