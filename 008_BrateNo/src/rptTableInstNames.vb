Namespace BrateNo
''' <summary>
''' The instrument names alone. The caller sets bIncludeInactive and eRecordedOnly and calls
''' PrepareReport before Run.
''' </summary>
Public Class rptTableInstNames

    Public bIncludeInactive As Boolean
    Public eRecordedOnly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub PrepareReport()
        ' The two "?" marks are bound in order: the first takes bIncludeInactive (1 keeps inactive
        ' names), the second eRecordedOnly (0 lets any eRecord value through). Set both fields
        ' before calling this, because changing them later does not refill DataSource.
        DataSource = rptTableInstrument.GetInstrumentData("SELECT Name FROM Instruments WHERE (? = 1 OR Active = 1) AND (? = 0 OR eRecord = 1) ORDER BY Name",
                                                          bIncludeInactive, eRecordedOnly)
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Line1.Visible = True
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the two page fields into one caption, e.g. "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
