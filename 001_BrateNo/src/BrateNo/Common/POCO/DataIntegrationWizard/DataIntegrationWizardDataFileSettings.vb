' Plain settings bag for a data file: its field list, a delimiter choice, custom delimiter text
' and a header-row flag.
Imports BrateNo.Common.Enums
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardDataFileSettings
    Public Sub New()
        ' Starts Fields as an empty list, so callers can add fields without a null check.
        Fields = New List(Of DataFileField)
    End Sub
    Public Property Fields As List(Of DataFileField)
    Public Property Delimiter As DataFileDelimiter
    Public Property HasHeaderRow As Boolean
    Public Property CustomDelimiter As String
End Class
End Namespace
