Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

''' <summary>
''' The city and subdivision lookups LegalsService hands on.
''' </summary>
Partial Public Class LegalsProcessor

    Private ReadOnly _connectionString As String

    Public Sub AddCityEntity(cityEntity As CityEntity, Optional insertIdentity As Boolean = False)
        _legalsDal.AddCityEntity(cityEntity, insertIdentity)
    End Sub

    Public Sub AddSubdivisionEntity(subdivisionEntity As SubdivisionEntity)
        _legalsDal.AddSubdivisionEntity(subdivisionEntity)
    End Sub

    Public Function GetAllSubdivisionEntities() As List(Of SubdivisionEntity)
        Using context = _NewDataContext()
            Return context.SubdivisionEntities.OrderBy(Function(s) s.Name).ToList
        End Using
    End Function

    ''' <summary>
    ''' 0 when the city has no subdivision of that name.
    ''' </summary>
    Public Function GetSubdivisionIDByCityAndName(cityId As Integer, subdivisionName As String) As Integer
        Using context = _NewDataContext()
            Return context.SubdivisionEntities.Where(Function(s) s.CityId = cityId AndAlso s.Name = subdivisionName) _
                .Select(Function(s) s.SubdivisionId).ToList.FirstOrDefault
        End Using
    End Function

    Public Function GetSubdivisionIdByCode(fieldValue As String) As Integer?
        Using context = _NewDataContext()
            Return context.SubdivisionEntities.Where(Function(s) s.Code = fieldValue) _
                .Select(Function(s) CType(s.SubdivisionId, Integer?)).ToList.FirstOrDefault
        End Using
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
