Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL

''' <summary>
''' <para>This class is the local processor for the field level option management. </para>
''' </summary>
''' <remarks></remarks>
Public Class FieldOptionProcessor

    Private _fieldOptionDal As Lazy(Of FieldOptionDal)

    Private ReadOnly _connectionString As String

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New()
        'This sub is used when ther processor needs to be instantiated from the UI
        'We initialize the DALs.
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New(ByVal connectionString As String)
        'This init function will be called on Web Services.
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub _InitializeDals()
        ' The DAL is created lazily, on the first call to GetFieldOptions or SaveFieldOptions, not
        ' in the constructor.
        _fieldOptionDal = New Lazy(Of FieldOptionDal)(Function() _LoadFieldOptionDal)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadFieldOptionDal() As FieldOptionDal
        ' The UI constructor leaves the connection string empty, so the parameterless DAL and its
        ' default connection are used here.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New FieldOptionDal
        Else
            Return New FieldOptionDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Function GetFieldOptions(formID As Integer) As List(Of FieldOption)
        Return _fieldOptionDal.Value.GetFieldOptions(formID)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ProcessorScaffolding)>
    Public Sub SaveFieldOptions(options As List(Of FieldOption))
        ' The list is handed to the DAL as is, with no validation or filtering in this layer.
        _fieldOptionDal.Value.SaveFieldOptions(options)
    End Sub

End Class
