' Plain data holders that carry start-up values into forms and edit dialogs: saved window position
' and size, pane widths, listing contents, and the instrument being edited. They hold no logic; a
' caller fills one in and the receiving form reads it.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.InitializationInfo
Public Class TitleEditListFormSettingsInitializationInfo
    ''' <summary>
    ''' These are nullable so a missing saved value stays Nothing instead of reading as zero, and
    ''' readers must check HasValue before using it.
    ''' </summary>
    Public Property FormLocationXCoordinate As Integer?
    Public Property FormLocationYCoordinate As Integer?
    Public Property FormSizeHeight As Integer?
    Public Property FormSizeWidth As Integer?
End Class

Public Class ZipCodeListFormSettingInitializationInfo
    Public Property FormLocationXCoordinate As Integer?
    Public Property FormLocationYCoordinate As Integer?
    Public Property ZipCodes As List(Of ZipCodeEntity)
End Class

Public Class CityListingInitializationInfo
    Public Property Cities As List(Of CityEditItem)
End Class
Public Class DocumentFormInitializationInfo
    Public Property IndexPaneWidth As Integer?
    Public Property ImagePaneWidth As Integer?
    Public Property ThumbnailViewOpened As Boolean?

End Class

Public Class EditInstrumentTypeInitializationInfo
    Public Property IsNew As Boolean
    Public Property Instrument As BrateNo.Common.Entities.InstrumentEntity
    Public Property EditFormInitializationInfo As BrateNo.Common.OptionsForms.InitializationInfo.InstrumentOptionsInitializationInfo
End Class
End Namespace
