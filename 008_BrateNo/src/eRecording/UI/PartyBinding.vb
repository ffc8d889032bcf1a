' Holds a party's name and whether it is read-only, as bindable auto-implemented properties.
Namespace BrateNo.eRecording.UI
Public Class PartyBinding
    Implements System.ComponentModel.INotifyPropertyChanged

    Property Name As String
    Property IsReadOnly As Boolean
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
End Namespace
