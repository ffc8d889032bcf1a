' Identifies an option by key, optionally scoped to a user or workstation, and carries a value,
' typed defaults and an encryption key. The overloaded constructors fill only the properties they
' take, and every other property stays at its default.
Namespace AlbeTec.Criteria

    Public Class OptionCriteria
        Public Sub New()

        End Sub

        Public Sub New(ByVal optionKey As String)
            ' Me is required here because Visual Basic names are not case-sensitive, so the
            ' parameter optionKey hides the OptionKey property.
            Me.OptionKey = optionKey
        End Sub

        Public Sub New(ByVal optionKey As String, optionValue As String)
            Me.OptionKey = optionKey
            Me.OptionValue = optionValue
        End Sub

        ''' <summary>
        ''' A call with an Integer user id binds to this overload and not to the Long one below.
        ''' </summary>
        Public Sub New(optionKey As String, userId As Integer)
            Me.OptionKey = optionKey
            Me.UserId = userId
        End Sub

        Public Sub New(optionKey As String, userId As Long)
            Me.OptionKey = optionKey
            ' CInt throws an OverflowException when the value is outside the Integer range, for
            ' example 3000000000.
            Me.UserId = CInt(userId)
        End Sub

        Public Sub New(optionKey As String, userId As Integer, workstation As String)
            Me.OptionKey = optionKey
            Me.UserId = userId
            Me.WorkstationName = workstation
        End Sub

        Public Property OptionKey As String
        Public Property OptionValue As String
        ''' <summary>
        ''' Nullable, so it stays Nothing when a constructor without a user id is used.
        ''' </summary>
        Public Property UserId As Integer?
        Public Property DefaultBooleanValue As Boolean?
        Public Property WorkstationName As String
        Public Property DefaultStringValue As String
        Public Property DefaultIntegerValue As Integer?

        Public Property EncryptionKey As String
    End Class
End Namespace
