Namespace BrateNo.Common.POCO

  ''' <summary>
  ''' One row of the document form's related-from list.
  ''' </summary>
  Public Class RelatedFromDocumentUI

    Public Property DocumentId As Integer

    Public Property DocumentNumber As String

    Public Property InstrumentName As String

    Public Property Book As String

    Public Property Page As String

    Public Property VolCert As String

  End Class

End Namespace
