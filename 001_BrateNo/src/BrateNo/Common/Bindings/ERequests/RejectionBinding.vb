' Holds one rejection reason's text with flags for whether it is predefined and checked, and can
' produce a member-by-member copy.
Imports System.ComponentModel

Namespace BrateNo.Common.Bindings.ERequests

    Public Class RejectionBinding
        Implements ICloneable, INotifyPropertyChanged
        Public Property Reason As String
        Public Property Predefined As Boolean
        Public Property IsChecked As Boolean
        ''' <summary>
        ''' The members are a string and two booleans, so the shallow copy shares nothing mutable
        ''' with the source.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    End Class

End Namespace
