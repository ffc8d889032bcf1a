' Data classes for document automation. Collateral holds a year, make, VIN and notes.
' AssessorNumber holds an assessor number and a receipt flag.
Namespace BrateNo.Automation.Documents
    Public Class Collateral

        Public Property Year As Integer
        Public Property Make As String
        Public Property VIN As String
        Public Property Notes As String

        Public Sub New()

        End Sub

        Public Sub New(year As Integer, make As String, vin As String, notes As String)
            Me.Year = year
            Me.Make = make
            Me.VIN = vin
            Me.Notes = notes
        End Sub
    End Class

    Public Class AssessorNumber
        Public Property AssessorNumber As String
        Public Property FromReceipt As Boolean

        Public Sub New()

        End Sub

        ''' <summary>
        ''' This constructor leaves FromReceipt False.
        ''' </summary>
        Public Sub New(ByVal value As String)
            Me.AssessorNumber = value
        End Sub
    End Class
End Namespace
