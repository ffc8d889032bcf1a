' Keeps one application-wide list of eRecording request packages. Start clears the list and
' refills it from the repository using the shared filter. Once AttachEvent has hooked
' PackageReceived to a notifier, PackageReceived appends single packages as status notifications
' arrive. The collection is Shared, so every instance reads and writes the same queue, and Span
' and Title describe the load as one step for an IProgressable runner.
Imports ERecordingModule.Domain
Imports BrateNoNotificationModule
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Utilities.Contracts
Imports BrateNo.ImageModule
Imports BrateNo.Common

Namespace BrateNo.ViewModel

    Public Class ERecordingQueueModelView
        Implements IPackageObserver
        Implements IProgressable

        Sub New()

        End Sub

        Private Shared _eRecordingQueue As SafeObservableCollection(Of ERecordingModule.IRequestPackage)
        Private Shared _packageFilter As PackageFilter


        ''' <summary>
        ''' The collection is created on first read, so the getter never returns Nothing. Assigning
        ''' a new collection replaces it for all instances, and assigning Nothing makes the next
        ''' read create an empty one.
        ''' </summary>
        Public Shared Property ERecordingQueue() As SafeObservableCollection(Of ERecordingModule.IRequestPackage)
            Get
                If _eRecordingQueue Is Nothing Then
                    _eRecordingQueue = New SafeObservableCollection(Of ERecordingModule.IRequestPackage)
                End If
                Return _eRecordingQueue
            End Get
            Set(ByVal value As SafeObservableCollection(Of ERecordingModule.IRequestPackage))
                _eRecordingQueue = value
            End Set
        End Property


        Public Shared ReadOnly Property ERecordingFilter As ERecordingModule.Domain.PackageFilter
            Get
                Return ERecordingPackages.Filter
            End Get
        End Property

        Public Property SelectedRecord As ERecordingModule.IRequestPackage

        Private _brateNoNotifier As BrateNoNotifier


        Public Sub AttachEvent(ByVal subject As BrateNoNotifier) Implements IPackageObserver.AttachEvent

            Me._brateNoNotifier = subject
            ' Removing the handler before adding it keeps a single subscription when AttachEvent
            ' is called more than once with the same notifier.
            RemoveHandler Me._brateNoNotifier.PackageStatusNotification, AddressOf PackageReceived
            AddHandler Me._brateNoNotifier.PackageStatusNotification, AddressOf PackageReceived


        End Sub

        Public Sub PackageReceived(ByVal sender As Object, ByVal e As Utilities.Contracts.TypeEventArgs(Of INotification)) Implements IPackageObserver.PackageReceived
            Dim newNotification = e.Value
            ' This reads as (newNotification Is Nothing) = False, so only non-null notifications
            ' are handled.
            If newNotification Is Nothing = False Then
                Dim package As Integer = 0

                ' Data must be a positive integer package id. "42" loads package 42, while text
                ' such as "abc" leaves package at 0 and the notification is ignored. The same id
                ' arriving twice is added twice.
                Integer.TryParse(newNotification.Data, package)
                If package > 0 Then
                    Dim pack = ERecordingModule.Repository.Packages.RetrievePackageFromStorage(package)
                    ERecordingQueue.Add(pack)
                End If

            End If

        End Sub


        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ProcessComplete(sender As Object, e As RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ProcessFailed(sender As Object, e As RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ProcessProgressed(sender As Object, e As ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public Event ProcessStarting(sender As Object, e As DoWorkEventArgs) Implements IProgressable.ProcessStarting

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public ReadOnly Property Span As Integer Implements IProgressable.Span
            Get
                ' Reports the load as a single unit of work.
                Return 1
            End Get
        End Property
        ''' <summary>
        ''' starts data loads required by the current view / model
        ''' </summary>
        ''' <remarks>the theory is that we can decouple startup from the load operations</remarks>
        Public Sub Start() Implements IProgressable.Start
            ' Clearing first makes Start a full reload. A null or empty result from the repository
            ' leaves the queue empty.
            ERecordingQueue.Clear()
            Dim packages = ERecordingModule.Repository.Packages.GetPackagesForQueue(ERecordingFilter)
            If packages IsNot Nothing AndAlso packages.Count > 0 Then
                ERecordingQueue.AppendList(packages)
            End If


        End Sub

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public Event StepFailed(sender As Object, e As RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed

        ''' <summary>
        ''' rquired by iprogressable
        ''' </summary>
        ''' <remarks></remarks>
        Public ReadOnly Property Title As String Implements IProgressable.Title
            Get
                Return "eRecording Queue Loading"
            End Get
        End Property
    End Class

End Namespace
