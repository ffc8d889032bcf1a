' Records a subdivision name with two independent Boolean flags, both False by default, along with
' the city and document number it was seen with.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWorkerInvalidSubdivision
    Public Property SubdivisionName As String
    Public Property DoesNotExistInMelriBex As Boolean
    Public Property HasInvalidCitySubdivisionCombo As Boolean
    Public Property City As String
    Public Property DocumentNumber As String
End Class
End Namespace
