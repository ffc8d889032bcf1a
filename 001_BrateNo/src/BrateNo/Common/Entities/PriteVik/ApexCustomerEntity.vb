' Holds one customer's record as plain settable properties with no behavior. Each Nullable(Of
' Date) and the population start as Nothing until set.
Namespace BrateNo.Common.Entities.PriteVik
Public Class ApexCustomerEntity
    Public Property CustomerId() As Integer
    Public Property CustomerName() As String
    Public Property CustomerState() As String
    Public Property CustomerKey() As String
    Public Property HardwareKey() As String
    Public Property UpdatePath() As String
    Public Property FtpInstallFolder() As String
    Public Property LastKeyRequest() As Nullable(Of Date)
    Public Property LastNewsRequest() As Nullable(Of Date)
    Public Property IDocUrl() As String
    Public Property CustomerTypeId() As Integer
    ''' <summary>
    ''' CustomerTypeId and this object are independent properties: setting one does not update the
    ''' other.
    ''' </summary>
    Public Property CustomerType() As ApexCustomerTypeEntity
    Public Property LastGetStatsQueriesRequest() As Nullable(Of Date)
    Public Property LastSetStatsRequest() As Nullable(Of Date)
    Public Property InstallDate() As Nullable(Of Date)
    Public Property Population() As Nullable(Of Long)
    Public Property LastUpdateCheck() As Nullable(Of Date)
    Public Property BratenoVersion() As String
    Public Property UpdateDate() As Nullable(Of Date)
End Class
End Namespace
