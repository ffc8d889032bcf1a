Imports Utilities.Contracts
Imports BrateNoNotificationModule


Namespace BrateNo
  Public Delegate Sub PackageNotificationEvent(ByVal sender As Object, ByVal e As TypeEventArgs(Of INotification))

  ''' <summary>
  ''' Unlike IDocumentObserver this is Public. PackageReceived has the PackageNotificationEvent
  ''' signature, so it can be used wherever that delegate is expected.
  ''' </summary>
  Public Interface IPackageObserver

    ''' <summary>
    ''' Called when the package has been received
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">The package that has been received</param>
    ''' <remarks></remarks>
    Sub PackageReceived(ByVal sender As Object, ByVal e As TypeEventArgs(Of INotification))

    ''' <summary>
    ''' Attach the PackageReceived event
    ''' </summary>
    ''' <param name="subject"></param>
    ''' <remarks></remarks>
    Sub AttachEvent(ByVal subject As BrateNoNotifier)
  End Interface

End Namespace
