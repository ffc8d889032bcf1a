Imports System.Net.Mail

Namespace BrateNo.Common.Validators
    Public Module EmailValidator

        ''' <summary>
        ''' True for a single address that parses as written (a display name or a second address
        ''' makes it False). Blank input returns False.
        ''' </summary>
        Public Function IsEmailValid(ByVal emailAddress As String) As Boolean
            If String.IsNullOrWhiteSpace(emailAddress) Then Return False

            Try
                Dim parsed As New MailAddress(emailAddress.Trim())
                Return parsed.Address = emailAddress.Trim() AndAlso parsed.Host.Contains(".")
            Catch ex As FormatException
                Return False
            End Try
        End Function

    End Module
End Namespace
