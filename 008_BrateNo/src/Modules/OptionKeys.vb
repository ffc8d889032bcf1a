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

    ''' <summary>A user's alerts: how often the eRecording reminder comes (seconds; none at 0).</summary>
    Public Class AlertKeys
        Inherits AKeys(Of AlertKeys)

        Public ReadOnly Property ElapseTimeForReminder As String = "alert_reminder_elapse_time"
    End Class

End Namespace

' The option keys of the eRecording options, the name formats and the resource folders.
Namespace Utilities.Keys

    Public Module Resources
        Public Const BrateNoResourcePath As String = BrateNo.Common.Keys.ERecordingOptionKeys.BrateNoResourcePath
        ''' <summary>The labels folder under the resource folder.</summary>
        Public Const LabelsSubPath As String = "\Labels"
    End Module

    Public Module Formatting
        Public Const eRecordingNameFormat As String = BrateNo.Common.Keys.ERecordingOptionKeys.eRecordingPartyNameCasing
    End Module

    ''' <summary>A user's alerts: whether the eRecording reminder shows a toast and plays its sound ("yes").</summary>
    Public Module Alerts
        Public Const ToastForReminder As String = "alert_toast_for_reminder"
        Public Const SoundForReminder As String = "alert_sound_for_reminder"
    End Module

    ''' <summary>eRecording options, each kept under "eRecording_" and its name.</summary>
    Public Module eRecording
        Public Const BlankPageInFrontOrBack As String = BrateNo.Common.Keys.ERecordingOptionKeys.eRecordingBlankPageInFrontOrBack
        Public Const UseDefaultPackageTime As String = "eRecording_UseDefaultPackageTime"
        Public Const DeedTaxFormula As String = "eRecording_DeedTaxFormula"
        Public Const DeedTaxPRIADescription As String = "eRecording_DeedTaxPRIADescription"
        Public Const MortgageTaxFormula As String = "eRecording_MortgageTaxFormula"
        Public Const MortgageTaxPRIADescription As String = "eRecording_MortgageTaxPRIADescription"
        Public Const PublicTrustTaxFormula As String = "eRecording_PublicTrustTaxFormula"
        Public Const PublicTrustTaxPRIADescription As String = "eRecording_PublicTrustTaxPRIADescription"
    End Module

End Namespace

' The options as the utilities read them: the office's, or a user's.
Namespace Utilities.Repository

    Public NotInheritable Class Options
        Public Shared Function GetValueFromOptions(ByVal key As String) As String
            Return modMain.AppOptions.GetOption(key)
        End Function

        Public Shared Function GetValueFromOptions(ByVal userId As Integer, ByVal key As String) As String
            Return modMain.AppOptions.GetOptionByUser(key, userId)
        End Function

        ''' <summary>The user's option as T; the type's default when it is not set.</summary>
        Public Shared Function GetValueFromOptions(Of T)(ByVal userId As Integer, ByVal key As String) As T
            Dim value = GetValueFromOptions(userId, key)
            If String.IsNullOrEmpty(value) Then Return Nothing
            Return CType(Convert.ChangeType(value, GetType(T)), T)
        End Function
    End Class

End Namespace
