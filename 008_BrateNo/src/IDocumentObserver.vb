Imports BrateNo.Common.Contracts
Imports BrateNo.Utilities.Common
Imports Utilities.Contracts


Namespace BrateNo
  Public Delegate Sub DocumentDeletedEvent(ByVal sender As Object, ByVal e As TypeEventArgs(Of Document))

  ''' <summary>
  ''' Friend, so only this assembly can see or implement it. DocDeleted has the DocumentDeletedEvent
  ''' signature, so it can be used wherever that delegate is expected.
  ''' </summary>
  Friend Interface IDocumentObserver

    ''' <summary>
    ''' Called when the document has been deleted
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">The document that has been deleted</param>
    ''' <remarks></remarks>
    Sub DocDeleted(ByVal sender As Object, ByVal e As TypeEventArgs(Of Document))

    ''' <summary>
    ''' Attach the DocDeleted event
    ''' </summary>
    ''' <param name="subject"></param>
    ''' <remarks></remarks>
    Sub AttachEvent(ByVal subject As BrateNoNotifier)
  End Interface
End Namespace
