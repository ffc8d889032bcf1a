' Holds the filter values for a concealed license search. There are date ranges for issue, record,
' birth, expiry and gun board dates, plus a document number range. First, middle and last name and
' permit number each have a match mode, and there are also status and an instrument id. No match
' mode has an initializer, so each one starts at the enum's default value of 0 rather than
' Contains. Four range upper bounds, for issue, birth, expire and gun board dates, can only be
' written into private fields. RecordDateTo, however, is an ordinary readable property.
Namespace BrateNo.Data.Criteria
    Public Class ConcealedLicenseSearchCriteria

        Public Property IssueDateFrom As Nullable(Of Date) = Nothing
        ''' <summary>
        ''' The value goes only to _issueDateTo, and this class offers no way to read it back.
        ''' </summary>
        Public WriteOnly Property IssueDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _issueDateTo = value
            End Set
        End Property

        Public Property RecordDateFrom As Nullable(Of Date) = Nothing
        ''' <summary>
        ''' Unlike the other To bounds here, this one can be both read and written.
        ''' </summary>
        Public Property RecordDateTo As Nullable(Of Date) = Nothing

        Public Property BirthDateFrom As Nullable(Of Date) = Nothing
        Public WriteOnly Property BirthDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _birthDateTo = value
            End Set
        End Property

        Public Property ExpireDateFrom As Nullable(Of Date) = Nothing
        Public WriteOnly Property ExpireDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _expireDateTo = value
            End Set
        End Property

        Public Property GunBoardDateFrom As Nullable(Of Date) = Nothing
        Public WriteOnly Property GunBoardDateTo As Nullable(Of Date)
            Set(value As Nullable(Of Date))
                _gunBoardDateTo = value
            End Set
        End Property

        Public Property DocNumberFrom As String
        Public Property DocNumberTo As String

        Public Property FirstName As String
        ''' <summary>
        ''' With no initializer, this match mode is the enum's 0 value until it is set.
        ''' </summary>
        Public Property FirstNameSearchType As SearchEnums.StringSearchTypes

        Public Property MiddleName As String
        Public Property MiddleNameSearchType As SearchEnums.StringSearchTypes

        Public Property LastName As String
        Public Property LastNameSearchType As SearchEnums.StringSearchTypes

        Public Property Status As String

        ''' <summary>
        ''' Unset, this is 0.
        ''' </summary>
        Public Property InstrumentId As Integer

        Public Property PermitNumber As String
        Public Property PermitNumberSearchType As SearchEnums.StringSearchTypes

        Public Property SearchTitle As String

        ''' <summary>
        ''' These fields hold the write-only upper bounds set above, and each starts as Nothing.
        ''' </summary>
        Dim _issueDateTo As Nullable(Of Date) = Nothing

        Dim _birthDateTo As Nullable(Of Date) = Nothing

        Dim _expireDateTo As Nullable(Of Date) = Nothing
        
        Dim _gunBoardDateTo As Nullable(Of Date) = Nothing

    End Class
End Namespace
