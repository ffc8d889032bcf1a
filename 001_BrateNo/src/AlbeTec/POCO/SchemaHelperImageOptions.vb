' Empty class that declares no members and holds no data.
Namespace BrateNo.Common.POCO
Public Class SchemaHelperImageOptions
End Class
End Namespace
