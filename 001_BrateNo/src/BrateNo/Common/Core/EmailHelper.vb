' Sends one SMTP mail message built from this object's public properties, and reports send
' failures as readable strings instead of throwing them. Callers set the server, credentials,
' addresses, body and attachment paths, then call one of the four SendEmail overloads. Each
' overload runs the same steps: fetch three decryption keys through AWSHelper.GetParameter,
' decrypt EmailPassword if flagged, configure the SmtpClient, assemble the MailMessage, send, and
' dispose the attachments. Two overloads take the service user and password from the caller; the
' other two read them from appsettings JSON through the lazily built JsonConfiguration, which is
' the only state kept between calls.
Imports System.Configuration
Imports System.Diagnostics.CodeAnalysis
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports BrateNoSecUtil
Imports Microsoft.Extensions.Configuration

Namespace BrateNo.Common.Core
''' <summary>
''' A send reads the properties but never writes them, so one configured instance can be sent again
''' with the same settings.
''' </summary>
Public Class EmailHelper

    <ExcludeFromCodeCoverage()>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A path is checked only at send time, and a path that does not exist then is skipped without
    ''' adding an error entry.
    ''' </summary>
    Public Property AttachmentPaths As New List(Of String)
    Public Property BCCAddresses As New List(Of String)
    Public Property Body As String
    Public Property CCAddresses As New List(Of String)
    ''' <summary>
    ''' Holds plain text or ciphertext depending on IsPasswordEncrypted, and is read only when
    ''' RequiresAuthorization is True.
    ''' </summary>
    Public Property EmailPassword As String
    Public Property EmailUserId As String
    Public Property FromAddress As String
    Public Property FromName As String
    ''' <summary>
    ''' Copied as is to SmtpClient.Port; nothing here supplies a default, so an unset value arrives
    ''' as 0.
    ''' </summary>
    Public Property Port As Integer
    Public Property RequiresAuthorization As Boolean
    Public Property ServerName As String
    Public Property Subject As String
    Public Property ToAddresses As New List(Of String)
    Public Property UseSSL As Boolean
    ''' <summary>
    ''' Only True is copied to the message; False leaves the MailMessage default of a plain-text
    ''' body.
    ''' </summary>
    Public Property IsBodyHtml As Boolean
    Public Property IsPasswordEncrypted As Boolean
    ''' <summary>
    ''' Unlike the other list properties this one has no initializer and starts as Nothing, which is
    ''' why each send tests it before looping.
    ''' </summary>
    Public Property AlternateViews As List(Of AlternateView)

    ''' <summary>
    ''' Backing field for JsonConfiguration; it stays Nothing until a Build succeeds, so a failed
    ''' build is retried on the next read.
    ''' </summary>
    Private _jasonConfiguration As IConfigurationRoot
    ''' <summary>
    ''' Loaded once on first access and cached. If building fails, the error is thrown to the caller
    ''' and the next access tries again.
    ''' </summary>
    Private ReadOnly Property JsonConfiguration As IConfigurationRoot
        Get
            ' The lookup below checks the base directory first and then the directory three levels
            ' above it. For example, with a base directory of \app\bin\Debug\net48\ the parents
            ' are Debug, bin and app, so the fallback file is \app\appsettings.json.
            If _jasonConfiguration Is Nothing Then
                Dim configurationDir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)

                Dim builder As New Microsoft.Extensions.Configuration.ConfigurationBuilder()
                ' The existence checks mean only files that are present get added, so Build does
                ' not fail because a file is absent. If neither location has the file, the builder
                ' stays empty and every key read later returns Nothing.
                If File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json")) Then
                    builder.AddJsonFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.json"))
                ElseIf configurationDir.Parent IsNot Nothing AndAlso
                        configurationDir.Parent.Parent IsNot Nothing AndAlso
                        configurationDir.Parent.Parent.Parent IsNot Nothing AndAlso
                        File.Exists(Path.Combine(configurationDir.Parent.Parent.Parent.FullName, "appsettings.json")) Then
                    builder.AddJsonFile(Path.Combine(configurationDir.Parent.Parent.Parent.FullName, "appsettings.json"))
                End If

                ' The development file is added after the base file, so for a key that both files
                ' define, the development value is the one returned. A development file can be
                ' used even when no base file was found.
                If File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.development.json")) Then
                    builder.AddJsonFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appsettings.development.json"))
                ElseIf configurationDir.Parent IsNot Nothing AndAlso
                        configurationDir.Parent.Parent IsNot Nothing AndAlso
                        configurationDir.Parent.Parent.Parent IsNot Nothing AndAlso
                        File.Exists(Path.Combine(configurationDir.Parent.Parent.Parent.FullName, "appsettings.development.json")) Then
                    builder.AddJsonFile(Path.Combine(configurationDir.Parent.Parent.Parent.FullName, "appsettings.development.json"))
                End If

                ' Build the configuration
                Try
                    ' A malformed JSON file ends up here; the cached value stays Nothing and the error is passed on.
                    _jasonConfiguration = builder.Build()
                Catch ex As Exception
                    ' Handle exceptions related to loading configuration file
                    Throw
                End Try

            End If

            ' Once a build succeeds, every later read returns the same instance and the disk is
            ' not checked again for changes.
            Return _jasonConfiguration
        End Get
    End Property

    ''' <summary>
    ''' True in any one of three cases: the local-domain check passes; the TestMode app setting
    ''' equals "true" in any letter case; or a current web request has "beta" anywhere in its
    ''' lower-cased URL. For example, a setting of "TRUE" gives True, while a setting of "yes" falls
    ''' through to the URL test.
    ''' </summary>
    Private ReadOnly Property TestMode() As Boolean
        Get
            If _IsRunningLocal() Then
                Return True
            End If
            ' The Nothing checks come first so that a missing appSettings section or a missing key
            ' falls through to the URL test instead of throwing on Equals.
            If ConfigurationManager.AppSettings Is Nothing OrElse
               ConfigurationManager.AppSettings("TestMode") Is Nothing OrElse
               Not ConfigurationManager.AppSettings("TestMode").Equals("true", StringComparison.OrdinalIgnoreCase) Then
                ' Outside a web request HttpContext.Current is Nothing, and the AndAlso
                ' short-circuit then returns False without touching Request.
                Return HttpContext.Current IsNot Nothing _
            AndAlso HttpContext.Current.Request.Url.ToString.ToLower.Contains("beta")
            End If
            Return True
        End Get
    End Property

    Private Function _IsRunningLocal() As Boolean
        Try
            ' Compares the current user's domain name with a fixed literal, ignoring case.
            Return Environment.UserDomainName.Equals("DEVDOMAIN", StringComparison.OrdinalIgnoreCase)
        Catch ex As PlatformNotSupportedException
            ' If the domain name cannot be read, the code counts this as not local rather than
            ' letting the exception reach TestMode.
            Return False
        Catch ex As InvalidOperationException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The caller supplies the service user and password used for the key lookups. Returns an empty
    ''' list when Send completes, or one message for the SMTP failure that was caught. Decryption,
    ''' address-parsing and configuration errors are thrown rather than listed.
    ''' </summary>
    <ExcludeFromCodeCoverage()>
    Public Function SendEmail(globalDPServiceUser As String, globalDPServicePwd As String) As List(Of String)

        ' All three keys are fetched before any SMTP object exists, even when the password is
        ' plain or no authorization is needed. Any exception from these lookups reaches the caller
        ' first.
        Dim encryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_DEFAULT", globalDPServiceUser, globalDPServicePwd, False)
        Dim secondEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_2", globalDPServiceUser, globalDPServicePwd, False)
        Dim thirdEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_3", globalDPServiceUser, globalDPServicePwd, False)

        ' Only one Catch branch can run per call, so the list never holds more than one entry.
        Dim ErrorList As New List(Of String)
        ' Both Using blocks dispose the client and the message on every exit path, including the
        ' rethrow from decryption.
        Using m = New SmtpClient
            Using mmsg = New MailMessage
                Dim s = New Security
                m.Host = ServerName
                m.Port = Port
                ' When this is False, no credentials are assigned and the client keeps its default
                ' credential settings.
                If RequiresAuthorization() Then
                    ' Set smtp properties unique to the current client
                    m.UseDefaultCredentials = False
                    Dim passwordToken As String
                    ' Each key is tried in turn, and a failure moves on to the next key only when
                    ' it is a CryptographicException. For example, if the first key fails that way
                    ' and the second succeeds, the third is never used. Any other exception type
                    ' from the first or second attempt escapes directly.
                    If IsPasswordEncrypted Then
                        Try
                            passwordToken = s.Decrypt(EmailPassword, encryptionKey)
                        Catch ex As CryptographicException
                            Try
                                passwordToken = s.Decrypt(EmailPassword, secondEncryptionKey)
                            Catch ex2 As CryptographicException
                                Try
                                    passwordToken = s.Decrypt(EmailPassword, thirdEncryptionKey)
                                Catch ex3 As Exception
                                    ' A bare Throw rethrows the third failure with its original
                                    ' stack, so the caller sees why the last key did not work.
                                    Throw ' Throw exception because we couldn't decode the password
                                End Try
                            End Try
                        End Try
                    Else
                        passwordToken = EmailPassword
                    End If
                    ' The user id is paired with whichever password value resulted, whether
                    ' decrypted or plain.
                    m.Credentials = New System.Net.NetworkCredential(EmailUserId, passwordToken)
                End If

                m.EnableSsl = UseSSL

                'Add recipiants
                mmsg.Subject = Subject
                ' Addresses are parsed here, outside the Try around Send. A malformed or empty
                ' entry therefore throws to the caller instead of becoming an ErrorList entry.
                For Each addr As String In ToAddresses
                    mmsg.To.Add(addr)
                Next
                For Each addr As String In CCAddresses
                    mmsg.CC.Add(addr)
                Next
                For Each addr As String In BCCAddresses
                    mmsg.Bcc.Add(addr)
                Next
                'Add file attachments
                For Each att As String In AttachmentPaths
                    ' A path that does not exist when checked is left out without notice; every
                    ' path that does exist becomes one attachment.
                    If File.Exists(att) Then
                        Dim attachmentFile As New FileInfo(att)
                        ' Every file is sent as generic binary content, and the file name without
                        ' its directory is what the recipient sees.
                        Dim ct As New System.Net.Mime.ContentType With {
                        .MediaType = "application/octet-stream",
                        .Name = attachmentFile.Name
                    }
                        mmsg.Attachments.Add(New Attachment(att, ct))
                    End If

                Next

                ' The supplied view objects are added one by one to the message's own collection.
                If AlternateViews IsNot Nothing Then
                    For Each av In AlternateViews
                        mmsg.AlternateViews.Add(av)
                    Next
                End If

                ' Set the HTML flag 
                If IsBodyHtml Then
                    mmsg.IsBodyHtml = True
                End If

                ' Built outside the Try, so a missing or malformed FromAddress throws here instead
                ' of producing the listed no-From message.
                mmsg.From = New MailAddress(FromAddress, FromName)
                mmsg.Body = Body
                Try
                    ' Send is synchronous; the exception types caught below are turned into fixed
                    ' text, and the exception details themselves are not kept.
                    m.Send(mmsg)
                Catch argEx As ArgumentNullException
                    ErrorList.Add("Error sending notification email: The message is null.")
                Catch disposedEx As ObjectDisposedException
                    ErrorList.Add("Error sending notification email: The smtpClient has been disposed.")
                Catch invalidOpEx As InvalidOperationException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An InvalidOperationException occured. Possible Reasons")
                    sb.AppendLine("This SmtpClient has a SendAsync call in progress.")
                    sb.AppendLine("There is no From address.")
                    sb.AppendLine("There are no recipients specified.")
                    ErrorList.Add(sb.ToString)
                Catch recipientEx As SmtpFailedRecipientException
                    ErrorList.Add("Error sending notification email: Unable to send to one or more recipiants.")
                Catch smtpEx As SmtpException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An SmtpException occured. Possible Reasons:")
                    sb.AppendLine("The connection to the SMTP server failed")
                    sb.AppendLine("The operation timed out")
                    sb.AppendLine("EnableSsl is set to true, but the SMTP mail server did not advertise STARTTLS in the response to the EHLO command.")
                    ErrorList.Add(sb.ToString)
                Finally
                    ' Runs whether Send succeeded or failed, so the attachment file handles are
                    ' released before the method returns or an uncaught exception leaves.
                    For Each a As Attachment In mmsg.Attachments
                        a.Dispose()
                    Next
                    mmsg.Attachments.Clear()
                    mmsg.Attachments.Dispose()
                End Try
            End Using
        End Using
        ' An empty list means Send returned without any of the caught exceptions.
        Return ErrorList
    End Function

    ''' <summary>
    ''' Same sequence as the two-argument overload, with the service user and password supplied by
    ''' the caller. The Boolean argument does not change any step in this body.
    ''' </summary>
    <ExcludeFromCodeCoverage()>
    Public Function SendEmail(isTestMode As Boolean, globalDPServiceUser As String, globalDPServicePwd As String) As List(Of String)

        ' The keys are looked up again on every call, because nothing in the class caches them.
        Dim encryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_DEFAULT", globalDPServiceUser, globalDPServicePwd, False)
        Dim secondEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_2", globalDPServiceUser, globalDPServicePwd, False)
        Dim thirdEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_3", globalDPServiceUser, globalDPServicePwd, False)

        Dim ErrorList As New List(Of String)
        Using m = New SmtpClient
            Using mmsg = New MailMessage
                Dim s = New Security
                m.Host = ServerName
                m.Port = Port
                If RequiresAuthorization() Then
                    ' Set smtp properties unique to the current client
                    m.UseDefaultCredentials = False
                    Dim passwordToken As String
                    ' Decryption follows the same three-key order; a CryptographicException from
                    ' the first two keys only advances to the next key.
                    If IsPasswordEncrypted Then
                        Try
                            passwordToken = s.Decrypt(EmailPassword, encryptionKey)
                        Catch ex As CryptographicException
                            Try
                                passwordToken = s.Decrypt(EmailPassword, secondEncryptionKey)
                            Catch ex2 As CryptographicException
                                Try
                                    passwordToken = s.Decrypt(EmailPassword, thirdEncryptionKey)
                                Catch ex3 As Exception
                                    Throw ' Throw exception because we couldn't decode the password
                                End Try
                            End Try
                        End Try
                    Else
                        passwordToken = EmailPassword
                    End If
                    m.Credentials = New System.Net.NetworkCredential(EmailUserId, passwordToken)
                End If

                m.EnableSsl = UseSSL

                'Add recipiants
                mmsg.Subject = Subject
                ' To, CC and Bcc are filled in that order, and each Add can throw to the caller on
                ' a bad address before any send is attempted.
                For Each addr As String In ToAddresses
                    mmsg.To.Add(addr)
                Next
                For Each addr As String In CCAddresses
                    mmsg.CC.Add(addr)
                Next
                For Each addr As String In BCCAddresses
                    mmsg.Bcc.Add(addr)
                Next
                'Add file attachments
                For Each att As String In AttachmentPaths
                    ' The existence test and the Attachment constructor are separate steps, so a
                    ' file removed in between fails in the constructor and is not skipped.
                    If File.Exists(att) Then
                        Dim attachmentFile As New FileInfo(att)
                        Dim ct As New System.Net.Mime.ContentType With {
                        .MediaType = "application/octet-stream",
                        .Name = attachmentFile.Name
                    }
                        mmsg.Attachments.Add(New Attachment(att, ct))
                    End If

                Next

                If AlternateViews IsNot Nothing Then
                    For Each av In AlternateViews
                        mmsg.AlternateViews.Add(av)
                    Next
                End If

                ' Set the HTML flag 
                If IsBodyHtml Then
                    mmsg.IsBodyHtml = True
                End If

                ' The display name can be Nothing, and then only the address is used.
                mmsg.From = New MailAddress(FromAddress, FromName)
                mmsg.Body = Body
                Try
                    m.Send(mmsg)
                Catch argEx As ArgumentNullException
                    ErrorList.Add("Error sending notification email: The message is null.")
                Catch disposedEx As ObjectDisposedException
                    ErrorList.Add("Error sending notification email: The smtpClient has been disposed.")
                Catch invalidOpEx As InvalidOperationException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An InvalidOperationException occured. Possible Reasons")
                    sb.AppendLine("This SmtpClient has a SendAsync call in progress.")
                    sb.AppendLine("There is no From address.")
                    sb.AppendLine("There are no recipients specified.")
                    ErrorList.Add(sb.ToString)
                Catch recipientEx As SmtpFailedRecipientException
                    ErrorList.Add("Error sending notification email: Unable to send to one or more recipiants.")
                Catch smtpEx As SmtpException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An SmtpException occured. Possible Reasons:")
                    sb.AppendLine("The connection to the SMTP server failed")
                    sb.AppendLine("The operation timed out")
                    sb.AppendLine("EnableSsl is set to true, but the SMTP mail server did not advertise STARTTLS in the response to the EHLO command.")
                    ErrorList.Add(sb.ToString)
                Finally
                    ' Attachments are disposed and the collection cleared before the message
                    ' itself is disposed by the enclosing Using.
                    For Each a As Attachment In mmsg.Attachments
                        a.Dispose()
                    Next
                    mmsg.Attachments.Clear()
                    mmsg.Attachments.Dispose()
                End Try
            End Using
        End Using
        ' The caller decides what to do with the strings; no logging is done here.
        Return ErrorList
    End Function

    ''' <summary>
    ''' Reads the service credentials from the JSON configuration and then sends exactly as the
    ''' two-argument overload does.
    ''' </summary>
    <ExcludeFromCodeCoverage()>
    Public Function SendEmail() As List(Of String)
        ' If the configuration fails to load, JsonConfiguration throws the load error here. A
        ' missing key yields Nothing for the credential.
        Dim globalDPServiceUser As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Username").Value
        Dim globalDPServicePwd As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Password").Value
        ' The credentials passed here can be Nothing when the configuration keys are absent; how
        ' GetParameter handles that decides whether the send continues.
        Dim encryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_DEFAULT", globalDPServiceUser, globalDPServicePwd, False)
        Dim secondEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_2", globalDPServiceUser, globalDPServicePwd, False)
        Dim thirdEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_3", globalDPServiceUser, globalDPServicePwd, False)

        Dim ErrorList As New List(Of String)
        Using m = New SmtpClient
            Using mmsg = New MailMessage
                Dim s = New Security
                m.Host = ServerName
                m.Port = Port
                ' RequiresAuthorization is a property, so the parentheses only read its value.
                If RequiresAuthorization() Then
                    ' Set smtp properties unique to the current client
                    m.UseDefaultCredentials = False
                    Dim passwordToken As String
                    ' With an encrypted password, the same key order applies: default key, then
                    ' the second, then the third.
                    If IsPasswordEncrypted Then
                        Try
                            passwordToken = s.Decrypt(EmailPassword, encryptionKey)
                        Catch ex As CryptographicException
                            Try
                                passwordToken = s.Decrypt(EmailPassword, secondEncryptionKey)
                            Catch ex2 As CryptographicException
                                Try
                                    passwordToken = s.Decrypt(EmailPassword, thirdEncryptionKey)
                                Catch ex3 As Exception
                                    Throw ' Throw exception because we couldn't decode the password
                                End Try
                            End Try
                        End Try

                    Else
                        ' A plain password is used exactly as stored, with no trimming or check
                        ' for Nothing.
                        passwordToken = EmailPassword
                    End If
                    m.Credentials = New System.Net.NetworkCredential(EmailUserId, passwordToken)
                End If

                ' The SSL flag is set after the credentials, but both are in place before Send,
                ' which is the only call that uses them.
                m.EnableSsl = UseSSL

                'Add recipiants
                mmsg.Subject = Subject
                For Each addr As String In ToAddresses
                    mmsg.To.Add(addr)
                Next
                For Each addr As String In CCAddresses
                    mmsg.CC.Add(addr)
                Next
                For Each addr As String In BCCAddresses
                    mmsg.Bcc.Add(addr)
                Next
                'Add file attachments
                For Each att As String In AttachmentPaths
                    ' A relative path is resolved against the current working directory, which can
                    ' differ from the base directory the configuration search uses.
                    If File.Exists(att) Then
                        Dim attachmentFile As New FileInfo(att)
                        Dim ct As New System.Net.Mime.ContentType With {
                        .MediaType = "application/octet-stream",
                        .Name = attachmentFile.Name
                    }
                        mmsg.Attachments.Add(New Attachment(att, ct))
                    End If

                Next

                ' When no views are set, the message carries only Body; when views are set, they
                ' are added alongside it.
                If AlternateViews IsNot Nothing Then
                    For Each av In AlternateViews
                        mmsg.AlternateViews.Add(av)
                    Next
                End If

                ' Set the HTML flag 
                If IsBodyHtml Then
                    mmsg.IsBodyHtml = True
                End If

                mmsg.From = New MailAddress(FromAddress, FromName)
                mmsg.Body = Body
                Try
                    ' Any exception type not caught below still passes through the Finally before
                    ' leaving the method.
                    m.Send(mmsg)
                Catch argEx As ArgumentNullException
                    ErrorList.Add("Error sending notification email: The message is null.")
                Catch disposedEx As ObjectDisposedException
                    ErrorList.Add("Error sending notification email: The smtpClient has been disposed.")
                Catch invalidOpEx As InvalidOperationException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An InvalidOperationException occured. Possible Reasons")
                    sb.AppendLine("This SmtpClient has a SendAsync call in progress.")
                    sb.AppendLine("There is no From address.")
                    sb.AppendLine("There are no recipients specified.")
                    ErrorList.Add(sb.ToString)
                Catch recipientEx As SmtpFailedRecipientException
                    ErrorList.Add("Error sending notification email: Unable to send to one or more recipiants.")
                Catch smtpEx As SmtpException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An SmtpException occured. Possible Reasons:")
                    sb.AppendLine("The connection to the SMTP server failed")
                    sb.AppendLine("The operation timed out")
                    sb.AppendLine("EnableSsl is set to true, but the SMTP mail server did not advertise STARTTLS in the response to the EHLO command.")
                    ErrorList.Add(sb.ToString)
                Finally
                    ' The loop only disposes the attachments; the collection is cleared and
                    ' disposed after it, so the loop never changes the collection it is reading.
                    For Each a As Attachment In mmsg.Attachments
                        a.Dispose()
                    Next
                    mmsg.Attachments.Clear()
                    mmsg.Attachments.Dispose()
                End Try
            End Using
        End Using
        ' At most one entry is returned, matching the overloads that take credentials.
        Return ErrorList
    End Function

    ''' <summary>
    ''' Reads the service credentials from configuration like the parameterless overload. The
    ''' Boolean argument does not change any step in this body.
    ''' </summary>
    <ExcludeFromCodeCoverage()>
    Public Function SendEmail(isTestMode As Boolean) As List(Of String)
        ' The configuration object is cached, but these two keys are read again from it on each
        ' call.
        Dim globalDPServiceUser As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Username").Value
        Dim globalDPServicePwd As String = JsonConfiguration.GetSection("ServiceCredentials:DPGlobalService:Password").Value
        ' Key lookups happen before the SMTP client is created, so a lookup failure leaves nothing
        ' to dispose.
        Dim encryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_DEFAULT", globalDPServiceUser, globalDPServicePwd, False)
        Dim secondEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_2", globalDPServiceUser, globalDPServicePwd, False)
        Dim thirdEncryptionKey As String = AWSHelper.GetParameter("MELRIBEX_ENCRYPTION_KEY_3", globalDPServiceUser, globalDPServicePwd, False)

        Dim ErrorList As New List(Of String)
        Using m = New SmtpClient
            Using mmsg = New MailMessage
                Dim s = New Security
                m.Host = ServerName
                m.Port = Port
                If RequiresAuthorization() Then
                    ' Set smtp properties unique to the current client
                    m.UseDefaultCredentials = False
                    Dim passwordToken As String
                    ' The decryption result is used only for the NetworkCredential below and is
                    ' not stored on the instance.
                    If IsPasswordEncrypted Then
                        Try
                            passwordToken = s.Decrypt(EmailPassword, encryptionKey)
                        Catch ex As CryptographicException
                            Try
                                passwordToken = s.Decrypt(EmailPassword, secondEncryptionKey)
                            Catch ex2 As CryptographicException
                                Try
                                    passwordToken = s.Decrypt(EmailPassword, thirdEncryptionKey)
                                Catch ex3 As Exception
                                    Throw ' Throw exception because we couldn't decode the password
                                End Try

                            End Try
                        End Try

                    Else
                        passwordToken = EmailPassword
                    End If
                    m.Credentials = New System.Net.NetworkCredential(EmailUserId, passwordToken)
                End If

                m.EnableSsl = UseSSL

                'Add recipiants
                mmsg.Subject = Subject
                ' Recipient lists can all be empty; the address checks pass, and Send then fails
                ' with the InvalidOperationException handled below.
                For Each addr As String In ToAddresses
                    mmsg.To.Add(addr)
                Next
                For Each addr As String In CCAddresses
                    mmsg.CC.Add(addr)
                Next
                For Each addr As String In BCCAddresses
                    mmsg.Bcc.Add(addr)
                Next
                'Add file attachments
                For Each att As String In AttachmentPaths
                    ' Only files that exist become attachments, each typed as generic binary
                    ' content under its own file name.
                    If File.Exists(att) Then
                        Dim attachmentFile As New FileInfo(att)
                        Dim ct As New System.Net.Mime.ContentType With {
                        .MediaType = "application/octet-stream",
                        .Name = attachmentFile.Name
                    }
                        mmsg.Attachments.Add(New Attachment(att, ct))
                    End If

                Next

                If AlternateViews IsNot Nothing Then
                    For Each av In AlternateViews
                        mmsg.AlternateViews.Add(av)
                    Next
                End If

                ' Set the HTML flag 
                If IsBodyHtml Then
                    mmsg.IsBodyHtml = True
                End If

                ' The From address is parsed here, so a bad value throws before the Try and is
                ' never listed.
                mmsg.From = New MailAddress(FromAddress, FromName)
                mmsg.Body = Body
                Try
                    ' One synchronous send; its outcome is either no entry or a single fixed
                    ' message.
                    m.Send(mmsg)
                Catch argEx As ArgumentNullException
                    ErrorList.Add("Error sending notification email: The message is null.")
                Catch disposedEx As ObjectDisposedException
                    ErrorList.Add("Error sending notification email: The smtpClient has been disposed.")
                Catch invalidOpEx As InvalidOperationException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An InvalidOperationException occured. Possible Reasons")
                    sb.AppendLine("This SmtpClient has a SendAsync call in progress.")
                    sb.AppendLine("There is no From address.")
                    sb.AppendLine("There are no recipients specified.")
                    ErrorList.Add(sb.ToString)
                Catch recipientEx As SmtpFailedRecipientException
                    ErrorList.Add("Error sending notification email: Unable to send to one or more recipiants.")
                Catch smtpEx As SmtpException
                    ' Build multi-line error string
                    Dim sb As New StringBuilder
                    sb.AppendLine("Error sending notification email: An SmtpException occured. Possible Reasons:")
                    sb.AppendLine("The connection to the SMTP server failed")
                    sb.AppendLine("The operation timed out")
                    sb.AppendLine("EnableSsl is set to true, but the SMTP mail server did not advertise STARTTLS in the response to the EHLO command.")
                    ErrorList.Add(sb.ToString)
                Finally
                    ' Releasing the attachments here keeps the attachment files from staying open
                    ' after the method returns.
                    For Each a As Attachment In mmsg.Attachments
                        a.Dispose()
                    Next
                    mmsg.Attachments.Clear()
                    mmsg.Attachments.Dispose()
                End Try
            End Using
        End Using
        ' An empty list means the send completed without a caught exception.
        Return ErrorList
    End Function

End Class
End Namespace
