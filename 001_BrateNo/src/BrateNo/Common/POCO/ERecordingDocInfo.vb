' Holds one document's data and works out whether its workflow is finished from its list of steps
' and its list of rejections.
Namespace BrateNo.Common.POCO

Public Class ERecordingDocInfo

    Public Property DocInstrument As String

    Public Property IsActive As Boolean

    Public Property ActionItems As List(Of ERecordingWorkflowDocStep)

    Public Property Sort As Int32

    Public ReadOnly Property AreAllStepsComplete As Boolean
        Get
            ' When there are no steps, or the list is Nothing, the getter falls through and
            ' returns False.
            If ActionItems IsNot Nothing AndAlso ActionItems.Any Then
                ' Any rejection counts as finished, so one incomplete step plus one rejection
                ' still gives True.
                Return ((Not ActionItems.Any(Function(s) Not s.IsComplete)) OrElse Rejections.Any)
            End If
        End Get
    End Property

    Public Property AccordionGroup As Object

    Public Property EPackageId As Integer

    Public Property DocumentSequence As Integer

    Public Property Rejections As New List(Of ERejectionReason)

    Public Property Approved As Boolean

End Class

End Namespace
