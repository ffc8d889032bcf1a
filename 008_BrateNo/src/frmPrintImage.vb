Imports BrateNo.Common.POCO

Namespace BrateNo
''' <summary>
''' Prints page images: all of them or the page being shown, with or without their annotations,
''' one image a page on the printer chosen. A page whose file is missing prints its placeholder.
''' </summary>
Public Class frmPrintImage
    Inherits BratenoFormTemplate

    ''' <summary>The pages, their Index numbered from 1.</summary>
    Public _Images As New List(Of PrintImageInfo)
    ''' <summary>The Index of the page being shown.</summary>
    Public Property SelectedPage As Integer
    ''' <summary>
    ''' Only sets the checkbox's starting state on load; printing reads the checkbox, not this
    ''' property.
    ''' </summary>
    Public Property ShowAnnotations As Boolean

    ''' <summary>
    ''' All pages is checked by default, so it is the choice left when the current page is disabled.
    ''' </summary>
    Friend ReadOnly AllPagesRadioButton As New RadioButton With {.Name = "AllPagesRadioButton", .Location = New Point(12, 12), .AutoSize = True, .Checked = True}
    Friend ReadOnly CurrentPageRadioButton As New RadioButton With {.Name = "CurrentPageRadioButton", .Location = New Point(12, 36), .AutoSize = True}
    Friend ReadOnly ShowAnnotationsCheckBox As New CheckBox With {.Name = "ShowAnnotationsCheckBox", .Location = New Point(12, 66), .AutoSize = True, .Text = "Print annotations"}
    ''' <summary>
    ''' WithEvents lets PrintButton_Click use Handles; the button has no DialogResult, so the form
    ''' stays open until printing goes ahead.
    ''' </summary>
    Friend WithEvents PrintButton As New Button With {.Name = "PrintButton", .Location = New Point(96, 100), .Text = "Print"}
    Friend ReadOnly CloseButton As New Button With {.Name = "CloseButton", .Location = New Point(177, 100), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Print Images"
        ClientSize = New Size(264, 135)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ' Escape acts as Cancel, closing the dialog with DialogResult.Cancel.
        CancelButton = CloseButton
        Controls.AddRange(New Control() {AllPagesRadioButton, CurrentPageRadioButton, ShowAnnotationsCheckBox, PrintButton, CloseButton})
    End Sub

    Private Sub frmPrintImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AllPagesRadioButton.Text = "All pages (" & _Images.Count & ")"
        CurrentPageRadioButton.Text = "Current page (" & SelectedPage & ")"
        ' Current page is offered only when some image has Index equal to SelectedPage, e.g.
        ' SelectedPage 3 with pages 1 and 2 disables it.
        CurrentPageRadioButton.Enabled = _Images.Any(Function(i) i.Index = SelectedPage)
        ShowAnnotationsCheckBox.Checked = ShowAnnotations
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        ' Current page takes every image whose Index matches SelectedPage; otherwise all images,
        ' in list order.
        Dim pages = If(CurrentPageRadioButton.Checked, _Images.Where(Function(i) i.Index = SelectedPage), _Images.AsEnumerable())
        Dim images As New Atalasoft.Imaging.ImageCollection
        For Each page In pages
            If IO.File.Exists(page.ImagePath) Then
                Using viewer As New Atalasoft.Annotate.UI.AnnotateViewer
                    ' The checkbox decides whether the page is opened with its annotations, and
                    ' Burn merges them into the image that is printed.
                    viewer.Open(page.ImagePath, 0, ShowAnnotationsCheckBox.Checked)
                    viewer.Burn()
                    images.Add(viewer.Image)
                End Using
            Else
                ' A missing file still takes a page, so the printout keeps one page per image in
                ' order.
                images.Add(Atalasoft.Imaging.AtalaImage.FromBitmap(GetImageNotFound(page.ImagePath)))
            End If
        Next
        Using document As New Atalasoft.Imaging.WinControls.ImagePrintDocument With {.Center = True}, dialog As New PrintDialog With {.Document = document, .UseEXDialog = True}
            document.SetImagesFromImageCollection(images)
            ' Cancelling the print dialog returns before DialogResult is set, leaving this form
            ' open with nothing printed.
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            document.Print()
        End Using
        ' Setting DialogResult closes the modal form and reports OK to its caller.
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
