' Holds the filter values for a business registration search. These are date ranges, a document
' number range, owner and business names, an address, a phone and an instrument id. Each name and
' the address carry their own string match mode, which is Contains unless changed. Unset dates
' stay Nothing. The upper bounds of the expire and dissolution ranges can only be written, and
' this class keeps them in private fields with no getter.
Namespace BrateNo.Data.Criteria
    Public Class BusinessRegistrationSearchCriteria

        ''' <summary>
        ''' Each From/To pair bounds one range, and Nothing leaves that side of the range open.
        ''' </summary>
        Public Property RecordDateFrom As Nullable(Of Date) = Nothing
        Public Property RecordDateTo As Nullable(Of Date) = Nothing
        Public Property DocNumberFrom As String
        Public Property DocNumberTo As String
        Public Property OwnerFirstNameTypeSearch As SearchEnums.StringSearchTypes = SearchEnums.StringSearchTypes.Contains
        Public Property OwnerFirstName As String
        Public Property OwnerLastNameTypeSearch As SearchEnums.StringSearchTypes = SearchEnums.StringSearchTypes.Contains
        Public Property OwnerLastName As String
        Public Property ExpireDateFrom As Nullable(Of Date) = Nothing
        ''' <summary>
        ''' This bound cannot be read back through the property, because the setter only stores it
        ''' in _expireDateTo.
        ''' </summary>
        Public WriteOnly Property ExpireDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _expireDateTo = value
            End Set
        End Property
        Public Property BusinessNameTypeSearch As SearchEnums.StringSearchTypes = SearchEnums.StringSearchTypes.Contains
        Public Property BusinessName As String
        Public Property DissolutionDateFrom As Nullable(Of Date) = Nothing
        Public Property SearchTitle As String
        Public Property BusinessAddress As String
        Public Property BusinessAddressTypSearch  As SearchEnums.StringSearchTypes = SearchEnums.StringSearchTypes.Contains

        Public Property BusinessPhone As String
        ''' <summary>
        ''' This is a plain Integer, so an unset instrument id is 0 rather than Nothing.
        ''' </summary>
        Public Property InstrumentID As Integer

        Public WriteOnly Property DissolutionDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _dissolutionDateTo = value
            End Set
        End Property

        Dim _expireDateTo As Nullable(Of Date) = Nothing

        Dim _dissolutionDateTo As Nullable(Of Date) = Nothing
    End Class
End Namespace
