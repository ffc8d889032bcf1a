' Plain data holder for a plugin: key, name, version, package path and an unsigned 64-bit
' PackageBytes value.
Namespace BrateNo.Common.POCO
    Public Class PluginDetails
        Public Property Key As String
        Public Property Name As String
        Public Property Version As String
        Public Property PackagePath As String
        Public Property PackageBytes As ULong
    End Class
End Namespace
