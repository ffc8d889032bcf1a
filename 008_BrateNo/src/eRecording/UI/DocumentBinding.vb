Namespace BrateNo.eRecording.UI
''' <summary>
''' One document of a package for the review screen: the document as received, whether it is
''' approved (Nothing while undecided), the rejection reasons given to it, its pages with their
''' stamps, and its fees.
''' </summary>
Public Class DocumentBinding
    Implements System.ComponentModel.INotifyPropertyChanged

    Property Document As ERecordingModule.IERecordDocument
    Property Approved As Boolean?
    Property Rejections As New List(Of RejectionBinding)

    ''' <summary>The document's place in its package (from 0).</summary>
    Property Index As Integer
    Property ParentPackageBinding As PackageBinding
    Property InstrumentID As Integer
    Property InstrumentName As String
    ''' <summary>The fees the submitter expects the document to cost; Nothing when not given.</summary>
    Property ExpectedFeeTotal As Double?
    ''' <summary>The document's fees, for its instrument and page count (RecalculateFees).</summary>
    Property ReceiptItem As BrateNo.Automation.Receipts.ReceiptItem
    ''' <summary>The pages by their number (from 1).</summary>
    ReadOnly Property PageBindings As New Dictionary(Of Integer, PageBinding)
    ''' <summary>Takes out the page of the number given, where the user added it.</summary>
    ReadOnly Property DeletePageCommand As System.Windows.Input.ICommand

    Public Sub New()
        DeletePageCommand = New Microsoft.Practices.Prism.Commands.DelegateCommand(Of Integer)(AddressOf DeletePage, AddressOf CanDeletePage)
    End Sub

    ReadOnly Property DocIsApproved As Boolean
        Get
            Return Approved.GetValueOrDefault()
        End Get
    End Property

    ReadOnly Property ExpectedFeeMessage As String
        Get
            Return String.Format("The submitter expects fees of {0:C}.", ExpectedFeeTotal.GetValueOrDefault())
        End Get
    End Property

    ''' <summary>
    ''' Puts a new page in as the number given; the pages from there on move one number up.
    ''' </summary>
    Public Sub InsertNewPage(ByVal pageNumber As Integer, ByVal isUserAdded As Boolean)
        Renumber(pageNumber, 1)
        PageBindings(pageNumber) = New PageBinding With {.Number = pageNumber, .IsUserAdded = isUserAdded}
    End Sub

    ''' <summary>
    ''' The document's fees anew: its instrument's fee structure in the eRecording department
    ''' (the erecording_department option) for its page count.
    ''' </summary>
    Public Sub RecalculateFees()
        ReceiptItem = New BrateNo.Automation.Receipts.ReceiptItem(CInt(Val(AppOptions.GetOption("erecording_department"))), InstrumentID, PageBindings.Count, -1, Index + 1, "eRecording")
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs("ReceiptItem"))
    End Sub

    ''' <summary>
    ''' Shows the page's stamps in the viewer: the earlier queues' layers, then the page's own
    ''' layer, which new stamps go to.
    ''' </summary>
    Public Sub LoadAnnotations(ByVal annotations As Atalasoft.Annotate.Wpf.WpfAnnotationController, ByVal page As Integer)
        Dim pageBinding As PageBinding = Nothing
        If Not PageBindings.TryGetValue(page, pageBinding) Then Return
        For Each layer In pageBinding.PreviousLayers
            annotations.Layers.Add(layer)
        Next
        annotations.Layers.Add(pageBinding.CurrentLayer)
        annotations.CurrentLayer = pageBinding.CurrentLayer
    End Sub

    Private Function CanDeletePage(ByVal page As Integer) As Boolean
        Return PageBindings.ContainsKey(page) AndAlso PageBindings(page).IsUserAdded
    End Function

    ''' <summary>
    ''' The pages after it move one number down; the image editors showing the document take the
    ''' page out of their images (ERecordingPageRemoved).
    ''' </summary>
    Private Sub DeletePage(ByVal page As Integer)
        If Not CanDeletePage(page) Then Return
        PageBindings(page).Dispose()
        PageBindings.Remove(page)
        Renumber(page + 1, -1)
        BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of BrateNo.Common.Events.ERecordingPageRemoved)().Publish(page)
    End Sub

    Private Sub Renumber(ByVal fromPage As Integer, ByVal shift As Integer)
        Dim moved = PageBindings.Where(Function(p) p.Key >= fromPage).Select(Function(p) p.Value).ToList()
        For Each p In moved
            PageBindings.Remove(p.Number)
        Next
        For Each p In moved
            p.Number += shift
            PageBindings(p.Number) = p
        Next
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

End Class
End Namespace
