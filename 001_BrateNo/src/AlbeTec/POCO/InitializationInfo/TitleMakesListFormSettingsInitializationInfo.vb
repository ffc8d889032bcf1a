' Holds four optional integers for a form's location and size, with no logic of its own; callers
' set and read the properties directly.
Namespace BrateNo.Common.POCO.InitializationInfo
Public Class TitleMakesListFormSettingsInitializationInfo

#Region "Private Variables"
#End Region

#Region "Private Methods"
#End Region

#Region "Shared Functions"
#End Region

#Region "Public Methods"
#End Region

#Region "Public Properties"

#Region "UI Control Propeties"
    ''' <summary>
    ''' Each value is Int32?, so it can stay Nothing, which keeps an unset coordinate or size
    ''' distinct from zero.
    ''' </summary>
    Public Property FormLocationXCoordinate As Int32?
    Public Property FormLocationYCoordinate As Int32?
    Public Property FormSizeHeight As Int32?
    Public Property FormSizeWidth As Int32?
#End Region

#End Region

#Region "Click Events"
#End Region

#Region "Control Events"
#End Region

#Region "Control Routines"
#End Region

End Class
End Namespace
