Namespace BrateNo.eRecording.UI
''' <summary>
''' One document of a package for the review screen: the document as received, whether it is
''' approved, and the rejection reasons given to it.
''' </summary>
Public Class DocumentBinding
    Implements System.ComponentModel.INotifyPropertyChanged

    Property Document As ERecordingModule.IERecordDocument
    Property Approved As Boolean
    Property Rejections As New List(Of RejectionBinding)

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
End Namespace
