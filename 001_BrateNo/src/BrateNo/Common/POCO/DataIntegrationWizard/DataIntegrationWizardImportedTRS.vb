Namespace BrateNo.Common.POCO.DataIntegrationWizard
''' <summary>
''' One township/range/section record read from a TRS import file. CityMRC holds the line's key
''' (TRS ID, or township/range/section depending on the mapping).
''' </summary>
Public Class DataIntegrationWizardImportedTRS
    Public Property CityMRC As String
    Public Property TRSId As String
    Public Property Township As String
    Public Property TownshipDirection As String
    Public Property Range As String
    Public Property RangeDirection As String
    Public Property Section As String
    Public Property WasFoundInSystemOrSource As Boolean
    Public Property WasOrWillBeAdded As Boolean
    Public Property DataTypeValidationError As Boolean

    Public Sub New(identifier As String, foundInMelriBex As Boolean)
        Me.CityMRC = identifier
        Me.WasFoundInSystemOrSource = foundInMelriBex
        Me.TRSId = String.Empty
    End Sub
End Class
End Namespace
