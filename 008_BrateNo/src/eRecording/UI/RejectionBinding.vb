' Holds one rejection reason with its ID, plus flags for whether it is predefined, checked, or
' carried over from before, as bindable auto-implemented properties.
Namespace BrateNo.eRecording.UI
Public Class RejectionBinding
    Implements System.ComponentModel.INotifyPropertyChanged

    Property Reason As String
    Property Predefined As Boolean
    Property IsChecked As Boolean

    Property IsFromPrevious As Boolean
    Property ReasonID As Integer

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
End Namespace
