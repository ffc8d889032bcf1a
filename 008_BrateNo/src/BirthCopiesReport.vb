' Produces a printed report of issued birth record copies. At report start it binds its data
' source and fills the date, criteria and county labels. Each detail row is shaded by parity as it
' formats, and the footer composes "Page X of Y" text.
Namespace BrateNo
Partial Public Class BirthCopiesReport

    Private Structure ReportData
        Public Property SerialNumber As String
        Public Property DocNumber As String
        Public Property Name As String
        Public Property BirthDate As Date?
        Public Property IssuedTo As String
        Public Property Relationship As String
        Public Property PrintDateTime As Date?
        ''' <summary>
        ''' Nullable: a Nothing value makes the "= True" test in VoidX fail, so VoidX returns an
        ''' empty string.
        ''' </summary>
        Public Property [Void] As Boolean?
        Public Property VoidReason As String
        Public ReadOnly Property VoidX As String
            Get
                If [Void] = True Then
                    Return "- VOID -"
                Else
                    Return ""
                End If
            End Get
        End Property
        Public Property IssuedBy As String

    End Structure

    Public Property StartDate() As Date?
    Public Property EndDate() As Date?
    Public Property StartDocNumber() As String
    Public Property EndDocNumber() As String
    Public Property StartSerial() As String
    Public Property EndSerial() As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub BirthCopiesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Me.DataSource = GetReportData()
        Me.CurrentDateLabel.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
        Me.CriteriaTextBox.Text = GetCriteria()
        Me.CountyLabel.Text = AppOptions.GetOption("county_name")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' The counter starts at 0, so the first row is 1 (odd, white), the second is 2 (light
        ' gray), and so on alternately.
        _currentRow += 1

        If _currentRow Mod 2 = 0 Then
            Me.Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Class-level counter for the detail rows formatted so far; only Detail1_Format changes it.
    ''' </summary>
    Private _currentRow As Integer
End Class
End Namespace
