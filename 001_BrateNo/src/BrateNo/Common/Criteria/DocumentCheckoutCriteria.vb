' Property bag with no logic; an unset DocumentId or UserId reads zero, the strings read Nothing,
' and IgnoreSelfCheckout reads False.
Namespace BrateNo.Common.Criteria

    Public Class DocumentCheckoutCriteria

        Property DocumentId As Integer
        Property IgnoreSelfCheckout As Boolean
        Property UserId As Integer
        Property ApplicationId As String
        Property MachineName As String

    End Class

End Namespace
