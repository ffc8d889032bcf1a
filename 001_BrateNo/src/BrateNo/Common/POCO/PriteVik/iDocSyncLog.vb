Namespace BrateNo.Common.POCO.PriteVik
    Public Class iDocSyncLog
        Public Property CustomerIds As List(Of Integer)
        Public Property LogEntries As List(Of iDocSyncLogEntry)

        ' Set to true if viewing in modal. Maintain this in javascript and set when modal variable is passed to the view
        Public Property InModal As Boolean

        Public Sub New()
            ' Only CustomerIds starts as an empty list; LogEntries stays Nothing and InModal False
            ' until a caller sets them.
            Me.CustomerIds = New List(Of Integer)()
        End Sub
    End Class

    Public Class iDocSyncImageInfo
        Public Sub New()
        End Sub

        Public Sub New(documentImage As Entities.iDocCounty.ImageEntity)
            ' A missing MelriBexImageId becomes 0, so a ParentId of 0 means the image record had
            ' none.
            Me.ParentId = documentImage.MelriBexImageId.GetValueOrDefault()
            Me.ImageId = documentImage.ImageId
            Me.RelativePath = documentImage.RelativePath
            Me.Filename = documentImage.Filename
            Me.PageNumber = documentImage.PageNumber
        End Sub

        Public Property ParentId As Integer
        Public Property ImageId As Integer
        Public Property RelativePath As String
        Public Property Filename As String
        Public Property PageNumber As Integer?
    End Class
End Namespace
