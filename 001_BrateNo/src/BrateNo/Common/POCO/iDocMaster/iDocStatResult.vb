Imports BrateNo.Common.Enums

Namespace BrateNo.Common.POCO.iDocMaster
''' <summary>
''' One county's iDoc usage as the iDoc master reports it: the county, where the figures come
''' from, and which products it has.
''' </summary>
Public Class iDocStatResult
    Public Property IDMCountyKey As String
    Public Property IDMCounty As String
    Public Property IDMState As String
    Public Property IDMIsActive As Boolean
    Public Property Source As IDocProductUtilizationSources
    Public Property StandardAPI As Boolean
    Public Property GISAPI As Boolean
    Public Property DocumentAlerts As Boolean
    Public Property ElectronicCertifiedCopies As Boolean
    Public Property BasicSearch As Boolean
End Class
End Namespace
