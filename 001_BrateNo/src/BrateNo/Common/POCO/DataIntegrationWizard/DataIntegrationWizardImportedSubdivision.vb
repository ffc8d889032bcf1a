' Mutable record describing one subdivision, keyed by a string identifier, with flags that callers
' set as the record is checked. The only constructor takes the identifier and the found flag, so
' there is no parameterless way to create an instance.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardImportedSubdivision
    Public Property SubdivisionIdentifier As String
    Public Property CityId As String
    Public Property SubdivisionId As String
    Public Property SubdivisionName As String
    Public Property SubdivisionCode As String
    Public Property WasFoundInSystemOrSource As Boolean
    Public Property WasOrWillBeAdded As Boolean
    Public Property Condo As Boolean
    Public Property Description As String
    Public Property MappedCity As String
    Public Property DataTypeValidationError As Boolean
    Public Property HasValidCity As Boolean
    Public Property CityDoesNotExist As Boolean


    Public Sub New(subIdentifier As String, foundInMelriBex As Boolean)
        Me.SubdivisionIdentifier = subIdentifier
        Me.WasFoundInSystemOrSource = foundInMelriBex
        ' Name, code and description start as empty strings rather than Nothing, while CityId,
        ' SubdivisionId and MappedCity stay Nothing until assigned.
        Me.SubdivisionName = String.Empty
        Me.SubdivisionCode = String.Empty
        Me.Description = String.Empty
        ' HasValidCity starts True while CityDoesNotExist and DataTypeValidationError start False,
        ' so a new record counts as valid until a caller clears the flag.
        Me.HasValidCity = True
    End Sub
End Class
End Namespace
