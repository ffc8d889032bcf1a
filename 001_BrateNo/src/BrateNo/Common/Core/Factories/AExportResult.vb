' Return type of the export Send methods; it adds no members to AResult.
Namespace BrateNo.Common.Core.Factories
Public MustInherit Class AExportResult : Inherits AResult
End Class
End Namespace
