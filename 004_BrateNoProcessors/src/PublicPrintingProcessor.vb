' Decides whether a user may work with the public-printing department, whose ID comes from the
' "public_printing_department" option. The options, user and department lookups each go through
' their own DAL. Each DAL is created lazily on first use, with the constructor's connection string
' or, when that is blank, with its parameterless constructor.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL

Public Class PublicPrintingProcessor

    Private _optionsDal As Lazy(Of OptionsDal)
    Private _userDal As Lazy(Of UserDal)
    Private _departmentDal As Lazy(Of DepartmentDal)
    Private ReadOnly _connectionString As String


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

#Region "Methods for Lazy Loading in the Processor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeDals()
        _departmentDal = New Lazy(Of DepartmentDal)(Function() Me._LoadDepartmentDal)
        _optionsDal = New Lazy(Of OptionsDal)(Function() Me._LoadOptionsDal)
        _userDal = New Lazy(Of UserDal)(Function() Me._LoadUserDal)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadDepartmentDal() As DepartmentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DepartmentDal
        Else
            Return New DepartmentDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadOptionsDal() As OptionsDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New OptionsDal
        Else
            Return New OptionsDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadUserDal() As UserDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UserDal
        Else
            Return New UserDal(_connectionString)
        End If
    End Function

#End Region

    ''' <summary>
    ''' Reads the department ID option on every call and fills the response only when the value is
    ''' numeric. For a blank or non-numeric value, the response comes back with its default values
    ''' and neither the user nor the department is looked up. With a value of "12", the response
    ''' carries ID 12, the access result for the user and department 12, and that department's name.
    ''' The option text is passed to the properties and DAL calls as is and converted implicitly.
    ''' </summary>
    Public Function DoesUserHaveAccessToPublicPrintingDepartment(userID As Long) As CanAccessPublicPrintingDepartmentResponse
        Dim response As New CanAccessPublicPrintingDepartmentResponse
        Dim optionValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "public_printing_department"})
        If IsNumeric(optionValue) Then
            response.PublicPrintingDepartmentId = optionValue
            response.CanAccessPublicPrintingDepartment = _userDal.Value.CanUserAccessDepartment(userID, optionValue)
            response.PublicPrintingDepartmentName = _departmentDal.Value.GetDepartmentName(optionValue)
        End If

        Return response
    End Function
End Class
