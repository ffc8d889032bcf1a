' Gives callers one entry point for checking email addresses and for gathering the settings that
' the email search results form needs. Validation goes to an EmailProcessor, and option lookups go
' to a UtilitiesProcessor. Neither processor is built until a method first uses it. Both
' processors are built with the connection string passed to the constructor, or with their
' parameterless constructors when no usable string was given.
#Region "Imports"

Imports BrateNo.Common.Email.InitializationInfo
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Email
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

#End Region

Public Class EmailService
#Region "Properties"

    ''' <summary>
    ''' Each Lazy runs its factory only on the first access to Value, so a service that only
    ''' validates addresses never creates the utilities processor.
    ''' </summary>
    Private _emailProcessor As Lazy(Of EmailProcessor)
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Stays empty unless the string-taking constructor sets it, and the processor loaders then use
    ''' their parameterless constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region "Class Initialization/Termination"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        ' The field is assigned first, but the factories read it only when a processor is first
        ' requested, so the check happens then.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Private Sub _InitializeProcessors()
        _emailProcessor =
            New Lazy(Of EmailProcessor)(Function() _LoadEmailProcessor())
        _utilitiesProcessor =
            New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub

    ' All "Service" classes need to start off with a _LoadXProcessor().  
    ' Follow this pattern.
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Private Function _LoadEmailProcessor() As EmailProcessor
        ' Null, empty and whitespace-only connection strings all take the parameterless path.
        If (String.IsNullOrWhiteSpace(_connectionString)) Then Return New EmailProcessor()
        Return New EmailProcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        If (String.IsNullOrWhiteSpace(_connectionString)) Then Return New UtilitiesProcessor()
        Return New UtilitiesProcessor(_connectionString)
    End Function

#End Region

#Region "Functions"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCode)>
    Public Function AreAnyEmailAddressesInvalid(emailAddresses As List(Of String)) As Boolean
        ' The argument check comes before Value, so a rejected call never creates the email
        ' processor.
        Argument.IsNotNull(emailAddresses, NameOf(emailAddresses))
        Return _emailProcessor.Value.AreAnyEmailAddressesInvalid(emailAddresses)
    End Function

    ''' <summary>True when the address is well formed (the email forms keep only such recipients).</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCode)>
    Public Function IsEmailAddressValid(emailAddress As String) As Boolean
        ' The single address is wrapped in a one-element list and the result is negated. True
        ' means the processor found nothing invalid in that list.
        Return Not _emailProcessor.Value.AreAnyEmailAddressesInvalid(New List(Of String) From {emailAddress})
    End Function

    ''' <summary>
    ''' Retrieves all the initialization info the email search results form needs to display itself.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LazyLoadingInitialization)>
    Public Function GetEmailSearchResultsFormInitializationInfo(userId As Integer) As Object

        Dim tmpInfo As New EmailSearchResultImagesInitializationInfo()

        ' The port is kept as raw text here and converted to a number further down, once the other
        ' settings are filled.
        Dim emailPort As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.UserId = userId, .OptionKey = "email_port"})

        ' The body, subject, disclaimer and use_email_disclaimer lookups pass no UserId, unlike
        ' the per-user server and credential settings.
        tmpInfo.DefaultEmailBody = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                     With {.OptionKey = "email_default_body"})

        tmpInfo.DefaultEmailSubject = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                        With {.OptionKey = "email_default_subject"})

        tmpInfo.EmailDisclaimer = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                    With {.OptionKey = "email_disclaimer"})

        tmpInfo.EmailFromAddress = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                     With {.UserId = userId, .OptionKey = "email_address"})

        tmpInfo.EmailFromName = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                     With {.UserId = userId, .OptionKey = "email_name"})

        tmpInfo.EmailPassword = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                      With {.UserId = userId, .OptionKey = "email_pass"})

        ' Val reads the leading numeric part of the text, so "587" and "587 tls" both give 587.
        ' Text like "abc" gives 0, and so do zero and negatives such as "-25". CType then rounds a
        ' fractional Double such as 25.6 to 26.
        tmpInfo.EmailPort = CType(If(Val(emailPort) > 0, Val(emailPort), 0), Integer)

        ' Flags use GetBooleanOption rather than parsing the string result here.
        tmpInfo.EmailRequiresAuthorization = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() _
                                                                   With {.UserId = userId, .OptionKey = "email_auth"})

        tmpInfo.EmailServer = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                With {.UserId = userId, .OptionKey = "email_server"})

        tmpInfo.EmailsIncludeDisclaimer = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() _
                                                                With {.OptionKey = "use_email_disclaimer"})

        tmpInfo.EmailUsingSSL = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() _
                                                         With {.UserId = userId, .OptionKey = "email_ssl"})

        tmpInfo.EmailUsername = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                                  With {.UserId = userId, .OptionKey = "email_user"})

        ' The stored form layout is per user, so each user reopens the form as they left it.
        tmpInfo.FormState = _utilitiesProcessor.Value.GetOption(New OptionCriteria() _
                                              With {.UserId = userId, .OptionKey = "email_document_search_results_form_state"})

        tmpInfo.SendEmailConfirmations = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria() _
                                                            With {.UserId = userId, .OptionKey = "email_confirm"})


        ' The concrete type is EmailSearchResultImagesInitializationInfo, but it is returned as
        ' Object, so callers must cast it to read the fields.
        Return tmpInfo

    End Function


#End Region
End Class
