Namespace BrateNo.eRecording.UI
''' <summary>
''' A package for the review screen: its documents, in package order.
''' </summary>
Public Class PackageBinding
    Implements System.ComponentModel.INotifyPropertyChanged

    Property Documents As New List(Of DocumentBinding)

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
End Namespace
