' Holds four decimal page margins and can fill them from an options entry written as a
' comma-separated left,top,right,bottom string. GetMargins picks the entry by margin type and
' returns all zeros for other types or unusable strings.
Namespace BrateNo
    Public Class PageMargins
        Public Property Left As Decimal
        Public Property Top As Decimal
        Public Property Right As Decimal
        Public Property Bottom As Decimal

        Public ReadOnly Property IsEmpty As Boolean
            Get
                ' True only when all four margins are zero, which is also the state of a new
                ' instance.
                Return Left = 0 And Top = 0 And Right = 0 And Bottom = 0
            End Get
        End Property

        Public Sub New()
            Left = 0
            Top = 0
            Right = 0
            Bottom = 0
        End Sub

        Public Shared Function GetMargins(type As MarginTypes) As PageMargins
            Dim retMargins As New PageMargins
            Dim source As String
            Select Case type
                Case MarginTypes.eRecordingFirstPage
                    source = Utilities.Repository.Options.GetValueFromOptions("erecording_first_page_margins")
                    retMargins.loadFromString(source)
                Case MarginTypes.eRecordingAdditionalPages
                    source = Utilities.Repository.Options.GetValueFromOptions("erecording_other_page_margins")
                    retMargins.loadFromString(source)
            End Select
            Return retMargins
        End Function

        Private Sub loadFromString(value As String)
            If Not String.IsNullOrEmpty(value) Then
                Dim temp() As String = value.Split(","c)
                ' Anything but exactly four parts, e.g. "1,2,3", leaves every margin at zero;
                ' "0.5,1,0.5,1" gives Left 0.5, Top 1, Right 0.5, Bottom 1.
                If temp.Count = 4 Then
                    ' CDec throws InvalidCastException on a non-numeric part, and margins assigned
                    ' before that part keep their new values.
                    Me.Left = CDec(temp(0))
                    Me.Top = CDec(temp(1))
                    Me.Right = CDec(temp(2))
                    Me.Bottom = CDec(temp(3))
                End If
            End If
        End Sub
    End Class
End Namespace
