Imports System.ComponentModel

Namespace BrateNo.Common.Core.UI

    ''' <summary>
    ''' Base of the program's view models: a view model tells its bound view when a property changes.
    ''' </summary>
    Public MustInherit Class ViewModelBase
        Implements INotifyPropertyChanged

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    End Class

End Namespace
