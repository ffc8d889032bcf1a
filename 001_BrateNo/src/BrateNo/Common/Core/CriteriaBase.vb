Imports System.Reflection
Imports BrateNo.Common.Core.Attributes

Namespace BrateNo.Common.Core
''' <summary>
''' Base for search criteria. HasCriteria inspects, through reflection, the properties of the
''' runtime type that carry SearchCriteriaAttribute.
''' </summary>
Public Class CriteriaBase

#Region "Fields"

    Dim _recordsPerPage As Integer
    Dim _returnAllRecords As Boolean?

#End Region

#Region "Properties"

    Public Property MaxRecordsPerPage As Integer
        Get
            ' A value of 0 means unset and reads back as 50, including after an explicit set to 0.
            ' Negative values are returned as stored.
            If _recordsPerPage = 0 Then
                _recordsPerPage = 50
            End If
            Return _recordsPerPage
        End Get
        Set(value As Integer)
            _recordsPerPage = value
        End Set
    End Property

    Public Property ReturnAllRecords As Boolean
        Get
            ' Unset reads as True, and the default is stored on first read.
            If Not _returnAllRecords.HasValue Then
                _returnAllRecords = True
            End If
            Return _returnAllRecords
        End Get
        Set(value As Boolean)
            _returnAllRecords = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns True at the first marked property that holds a value. Any Boolean counts, True or
    ''' False alike. A Date counts unless it is DateTime.MinValue. A non-empty list of Integer or
    ''' NameValuePairInteger also counts, as does any other non-null value whose text is neither
    ''' blank nor "0". A Nothing value never counts.
    ''' </summary>
    Public Function HasCriteria() As Boolean
        Dim hasSearchCriteria = False
        Dim properties = Me.GetType().GetProperties()
        Dim searchCriteria = properties.Where(Function(prop) System.Attribute.IsDefined(prop, GetType(SearchCriteriaAttribute)))

        For Each [property] In searchCriteria
            Dim value = [property].GetValue(Me, Nothing)

            If TypeOf value Is Date AndAlso CDate(value) <> DateTime.MinValue Then
                hasSearchCriteria = True
                Exit For
            ElseIf TypeOf value Is List(Of Integer) AndAlso DirectCast(value, List(Of Integer)).Any() Then
                hasSearchCriteria = True
                Exit For
            ElseIf TypeOf value Is List(Of NameValuePairInteger) AndAlso DirectCast(value, List(Of NameValuePairInteger)).Any() Then
                hasSearchCriteria = True
                Exit For
            ElseIf TypeOf value Is Boolean AndAlso (CBool(value) OrElse Not CBool(value)) Then
                hasSearchCriteria = True
                Exit For
            ElseIf Not value Is Nothing AndAlso Not TypeOf value Is Date AndAlso Not TypeOf value Is List(Of Integer) AndAlso Not TypeOf value Is List(Of NameValuePairInteger) AndAlso Not String.IsNullOrWhiteSpace(value.ToString()) AndAlso value.ToString() <> "0" Then
                hasSearchCriteria = True
                Exit For
            End If
        Next

        Return hasSearchCriteria
    End Function


#End Region
End Class
End Namespace
