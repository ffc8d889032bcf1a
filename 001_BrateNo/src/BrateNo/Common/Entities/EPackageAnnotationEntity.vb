' Per-page annotation record for a document in a package. It holds both current and queue-start
' copies of the annotation bytes and the stamp set XML, plus load-state flags.
Namespace BrateNo.Common.Entities
    Public Class EPackageAnnotationEntity
        Public Property Id As Integer
        Public Property EPackageId As Integer
        Public Property DocumentSequence As Integer
        Public Property PageNumber As Integer
        Public Property AnnotationData As Byte()
        Public Property QueueStartAnnotationData As Byte()
        Public Property PackageAnnotationsLoaded As Boolean
        Public Property GhostStampsLoaded As Boolean
        Public Property IsHelperDocument As Boolean
        Public Property StampSetXML As String
        Public Property QueueStartStampSetXML As String
        Public Sub New()
            IsHelperDocument = False
            GhostStampsLoaded = False
            PackageAnnotationsLoaded = False
            ' Both XML strings start empty rather than Nothing, while the two byte arrays stay
            ' Nothing until assigned.
            StampSetXML = String.Empty
            QueueStartStampSetXML = String.Empty
        End Sub
    End Class
End Namespace
