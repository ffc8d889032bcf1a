' Builds an ActiveReports section report whose nested data class composes its certification
' sentence from the month, year and first and last transfer numbers.
Imports GrapeCity.ActiveReports.Document.Section

Namespace BrateNo
Partial Public Class PT55Certification

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Class CertificationData
#Region " Properties "
        Public Property FirstPt55ForMonth As String
        Public Property LastPt55ForMonth As String
        Public Property ReportMonth As String
        Public Property ReportYear As String
        Public Property Clerk As String
        Public Property County As String
        Public Property CertificationDate As String
#End Region
        Public ReadOnly Property DateLine
            Get
                ' Supplies the end of the SequenceLine sentence, which stops at "for the month"
                ' and relies on this "of … ." fragment to finish it.
                Return "of " + ReportMonth + " " + ReportYear + "."
            End Get
        End Property
        Public ReadOnly Property SequenceLine
            Get
                ' For example, first "101" and last "140" give "101 to 140 are the transfers…".
                Return (FirstPt55ForMonth + " to " + LastPt55ForMonth) + " are the transfers filed in the Register of Deeds Office for the month"
            End Get
        End Property
    End Class

End Class
End Namespace
