Namespace BrateNo
''' <summary>
''' Builds the inclusive run of consecutive integers between two bounds when constructed, and keeps
''' the bounds and that run as properties.
''' </summary>
Public Class NumericRange
    Implements IRangeType(Of Integer)

#Region "Functionalty"

    Public Function FindRange(start As Integer, [end] As Integer) As List(Of Integer) Implements IRangeType(Of Integer).FindRange

        ' Holds end - start + 1 values, e.g. 12 to 14 gives [12, 13, 14]. The end must not be
        ' below the start.
        Dim steps As Integer() = New Integer(([end] - start)) {}
        steps(0) = start

        For x As Integer = 1 To steps.Length - 1
            ' Each slot is the one before it plus one, so the run climbs from start and its last
            ' slot lands on end.
            steps(x) = steps(x - 1) + 1
        Next

        Return steps.ToList()
    End Function

#End Region

    Public Property Range As List(Of Integer) Implements IRangeType(Of Integer).Range

    Public Property Start As Integer

    Public Property [End] As Integer

    Public Sub New(start As Integer, [end] As Integer)
        Me.Start = start
        Me.[End] = [end]
        ' Range is filled only here, so later changes to Start or End leave it unchanged.
        Range = FindRange(start, [end])
    End Sub
End Class
End Namespace
