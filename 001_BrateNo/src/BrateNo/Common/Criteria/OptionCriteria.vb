' Carries an option key plus an optional value, scope and default fields. The nullable types let
' an unset user, department or default be told apart from zero or False. Each constructor fills
' only the key and the arguments it is given, and leaves every other property unset.
Namespace BrateNo.Common.Criteria
    Public Class OptionCriteria
        Public Property OptionKey As String
        Public Property OptionValue As String
        Public Property UserId As Integer?
        Public Property DefaultBooleanValue As Boolean?
        Public Property WorkstationName As String
        Public Property DefaultStringValue As String
        Public Property DefaultIntegerValue As Integer?
        Public Property EncryptionKey As String

        Public Property BypassBase64DecodingOfEncryptedOption As Boolean

        Public Property DepartmentId As Long?

        Public Sub New()

        End Sub

        Public Sub New(ByVal optionKey As String)
            Me.OptionKey = optionKey
        End Sub
        Public Sub New(ByVal optionKey As String, ByVal optionValue As String)
            Me.OptionKey = optionKey
            Me.OptionValue = optionValue
        End Sub

        ''' <summary>
        ''' A user ID passed here always gives UserId a value, so 0 is stored as a real ID rather
        ''' than as unset.
        ''' </summary>
        Public Sub New(ByVal optionKey As String, ByVal userId As Integer)
            Me.OptionKey = optionKey
            Me.UserId = userId
        End Sub

        Public Sub New(ByVal optionKey As String, ByVal userId As Integer, ByVal workstation As String)
            Me.OptionKey = optionKey
            Me.UserId = userId
            Me.WorkstationName = workstation
        End Sub

    End Class
End Namespace
