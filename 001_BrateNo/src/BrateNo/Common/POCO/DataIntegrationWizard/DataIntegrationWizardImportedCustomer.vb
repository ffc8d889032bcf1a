Namespace BrateNo.Common.POCO.DataIntegrationWizard
''' <summary>
''' One customer read from a customer import file, keyed by its id or name (CustomerIdOrName).
''' </summary>
Public Class DataIntegrationWizardImportedCustomer
    Public Property CustomerIdOrName As String
    Public Property CustomerId As String
    Public Property CustomerName As String
    Public Property WasFoundInSystemOrSource As Boolean
    Public Property WasOrWillBeAdded As Boolean
    Public Property MissingCustomerName As Boolean
    Public Property DataTypeValidationError As Boolean

    Public Sub New(customerIdentifier As String, foundInMelriBex As Boolean)
        Me.CustomerIdOrName = customerIdentifier
        Me.WasFoundInSystemOrSource = foundInMelriBex
        Me.CustomerId = String.Empty
        Me.CustomerName = String.Empty
    End Sub
End Class
End Namespace
