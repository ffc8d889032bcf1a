' Option keys the program's forms keep their settings under, one instance a set.
Namespace Utilities.OptionKeys

    ''' <summary>The one instance of a set of option keys.</summary>
    Public MustInherit Class AKeys(Of T As {New, AKeys(Of T)})
        Private Shared ReadOnly _instance As New T

        Public Shared ReadOnly Property Instance As T
            Get
                Return _instance
            End Get
        End Property
    End Class

    ''' <summary>Where dialogs were last placed on this workstation.</summary>
    Public Class FormSetupKeys
        Inherits AKeys(Of FormSetupKeys)

        Public ReadOnly Property BusinessNameValidationMessageBoxXCoordinate As String = "businessNameValidation_msgbox_location_x"
        Public ReadOnly Property BusinessNameValidationMessageBoxYCoordinate As String = "businessNameValidation_msgbox_location_y"
    End Class

End Namespace
