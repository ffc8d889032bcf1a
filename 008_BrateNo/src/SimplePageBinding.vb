' Keeps a single-selection list of bindable pages: document pages first, then helper pages, each
' group numbered from 1, so a page is identified by its number together with its helper flag. When
' a page's IsChecked is set true, it calls its parent's UpdateChecked. UpdateChecked clears every
' other page through SetChecked, stores the selected number and raises PageSelected. UpdateChecked
' can also be called from outside to select a page, and PageAdded inserts a new document page
' ahead of the helpers.
Imports System.ComponentModel

Namespace BrateNo
Public Class SimplePageBinding
    Implements INotifyPropertyChanged

    Public Delegate Sub PageSelectedEventHandler(ByVal pageNumber As Integer, ByVal isHelper As Boolean)
    Public Event PageSelected As PageSelectedEventHandler
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' With (2, 1) this builds Page 1, Page 2, Helper 1 with Page 1 checked; with (0, 2) the
    ''' document loop is skipped and Helper 1 starts checked.
    ''' </summary>
    Public Sub New(totalDocPages As Integer, totalHelperPages As Integer)
        Pages = New ObjectModel.ObservableCollection(Of SinglePage)

        For i As Integer = 1 To totalDocPages
            Dim tempSinglePage As New SinglePage

            If i = 1 Then
                tempSinglePage.SetChecked = True
            End If

            tempSinglePage.PageNumber = i
            tempSinglePage.Parent = Me
            Pages.Add(tempSinglePage)
        Next

        For i As Integer = 1 To totalHelperPages
            Dim tempSinglePage As New SinglePage
            If i = 1 AndAlso totalDocPages < 1 Then
                tempSinglePage.SetChecked = True
            End If
            tempSinglePage.PageNumber = i
            tempSinglePage.Parent = Me
            tempSinglePage.IsHelper = True
            Pages.Add(tempSinglePage)
        Next
    End Sub

#Region "MVVM Properties"

    ''' <summary>
    ''' Holds only the number, not the helper flag, so selecting Page 2 or Helper 2 stores the same
    ''' value.
    ''' </summary>
    Friend Property SelectedPage As Integer

#Region "Pages Property"
    Public Property Pages As ObjectModel.ObservableCollection(Of SinglePage)
#End Region

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' fromChild is True when the call comes from a page's IsChecked setter; if no page matches the
    ''' pair, nothing changes.
    ''' </summary>
    Public Sub UpdateChecked(ByVal pageNumber As Integer, ByVal isHelper As Boolean, ByVal fromChild As Boolean)


        Dim tempItem As SinglePage = (From el In Pages
                                      Where el.PageNumber = pageNumber And el.IsHelper = isHelper).FirstOrDefault

        If tempItem Is Nothing Then Exit Sub
        ' A child has already stored its own checked state, so only an outside call needs to check
        ' the target here.
        If Not fromChild Then
            tempItem.SetChecked = True
        End If

        ' SetChecked only stores and notifies, so clearing the other pages cannot call back into
        ' this method.
        For Each page As SinglePage In (From el In Pages
                                        Where Not (el.PageNumber = pageNumber And el.IsHelper = isHelper))
            page.SetChecked = False
        Next

        ' PageSelected fires only for selections made through a page, not for calls from outside.
        If fromChild Then
            RaiseEvent PageSelected(tempItem.PageNumber, tempItem.IsHelper)
        End If
        SelectedPage = pageNumber
        NotifyPropertyChanged("Pages")
    End Sub

    Public Sub PageAdded()
        Dim tempPage As New SinglePage
        ' With Page 1, Page 2, Helper 1, the new number is 3 and the loop stops at index 2, the
        ' first helper, so the page is inserted there; with no helpers, i reaches Count and the
        ' page is appended.
        tempPage.PageNumber = (From el In Pages Where Not el.IsHelper).Count + 1
        tempPage.Parent = Me

        Dim i As Integer = 0

        While i < Pages.Count
            If Pages(i).IsHelper = True Then
                Exit While
            End If

            i += 1
        End While

        If i = Pages.Count Then
            Pages.Add(tempPage)

        Else
            Pages.Insert(i, tempPage)
        End If

        NotifyPropertyChanged("Pages")
    End Sub

#End Region

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

    Public Class SinglePage
        Implements INotifyPropertyChanged

        Property PageNumber As Integer
        Property Parent As SimplePageBinding
        Property IsHelper As Boolean

        Private _isChecked As Boolean = False
        ''' <summary>
        ''' Setting true needs Parent assigned because it calls UpdateChecked to clear the others;
        ''' setting false only notifies.
        ''' </summary>
        Public Property IsChecked As Boolean
            Get
                Return _isChecked
            End Get
            Set(value As Boolean)
                _isChecked = value

                If _isChecked Then
                    Parent.UpdateChecked(PageNumber, IsHelper, True)
                End If

                NotifyPropertyChanged("IsChecked")
            End Set
        End Property

        Public WriteOnly Property SetChecked As Boolean
            Set(value As Boolean)
                _isChecked = value
                NotifyPropertyChanged("IsChecked")
            End Set
        End Property

        Public ReadOnly Property PageNumberString As String
            Get
                If IsHelper Then
                    Return "Helper " & PageNumber
                End If

                Return "Page " & PageNumber
            End Get
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Private Sub NotifyPropertyChanged(ByVal info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub
    End Class
End Class
End Namespace
