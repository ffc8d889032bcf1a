' Holds the values for a warning shown when a book type's page count would hit or pass its limit.
' Message picks one of four sentences from two checks: AutoRoll, and whether Pages equals
' MaxPages.
Namespace BrateNo
Public Class BookTypeMaxPageWarningBinding

    Public Property InstrumentName As String
    Public Property BookTypeName As String
    Public Property Pages As Int32
    Public Property MaxPages As Int32
    Public Property AutoRoll As Boolean

    Public ReadOnly Property Title As String
        Get
            Return "Max Pages Warning"
        End Get
    End Property

    Public ReadOnly Property Message As String
        Get
            Dim result As String
            If Not AutoRoll Then
                ' Only exact equality gets the "reach" wording, and any other value gets "exceed",
                ' even one below the limit. For example, MaxPages 500 and Pages 503 gives "exceed
                ' the max of 500 with 503 pages."
                If MaxPages = Pages Then
                    result = String.Format("The Book Type {0} would reach the max of {1}.", BookTypeName, MaxPages)
                Else
                    result = String.Format("The Book Type {0} would exceed the max of {1} with {2} pages.", BookTypeName, MaxPages, Pages)
                End If
            Else
                If MaxPages = Pages Then
                    result = String.Format("The Book Type {0} would reach the max of {1}. The book number will be rolled forward.", BookTypeName, MaxPages)
                Else
                    result = String.Format("The Book Type {0} would exceed the max of {1} with {2} pages. The book number will be rolled forward.", BookTypeName, MaxPages, Pages)
                End If
            End If
            Return result
        End Get
    End Property

End Class
End Namespace
