' Checks a list of email address strings and reports whether any one of them fails the shared
' email validator.
Imports System.Net.Mail
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.DTOs
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Validators
Imports Prism.Events

Public Class EmailProcessor

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
    End Sub

    Public Function AreAnyEmailAddressesInvalid(emailAddresses As List(Of String)) As Boolean
        ' Any stops at the first address the validator rejects; an empty list yields False, and a
        ' Nothing list throws.
        Return emailAddresses.Any(Function(emailAddress) EmailValidator.IsEmailValid(emailAddress) = False)
    End Function

End Class
