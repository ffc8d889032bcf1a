' Shows or hides the label and value pairs of a legal-description detail band, one band at a time,
' based on the current row of the "Legals" table in the report's DataSet. Each Format event reads
' the row at mRow, then advances mRow, so bands are matched to table rows purely by the order of
' the events.
Imports GrapeCity.ActiveReports


Namespace BrateNo
Public Class rptSubLegalsMetes
    ''' <summary>
    ''' Index of the next "Legals" row to read; it starts at 0 and nothing here resets it.
    ''' </summary>
    Dim mRow As Integer
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' When Format fires more times than there are rows, the band keeps its previous visibility
        ' and mRow stops advancing.
        If CType(DataSource, DataSet).Tables("Legals").Rows.Count > mRow Then
            Dim mRec As DataRow = CType(DataSource, DataSet).Tables("Legals").Rows(mRow)
            ' Appending "" turns DBNull into an empty string, so the test is true only when all
            ' four fields are null or empty; Custom1 = "A" alone yields "A" and takes the Else
            ' branch.
            If mRec("Custom1") & mRec("Custom2") & mRec("Custom3") & mRec("Notes") & "" = "" Then
                lblCustom1.Visible = False
                txtCustom1.Visible = False
                lblCustom2.Visible = False
                txtCustom2.Visible = False
                lblCustom3.Visible = False
                txtCustom3.Visible = False
                lblNotes.Visible = False
                txtNotes.Visible = False
                lblLegal.Visible = (mRec("Legal") & "" <> "")
                txtLegal.Visible = lblLegal.Visible
            Else

                ' A custom pair shows only if its option is exactly "yes" and its value is
                ' non-empty, and its label text then comes from that option.
                If AppOptions.GetOption("show_custom1") = "yes" And mRec("Custom1") & "" <> "" Then
                    lblCustom1.Visible = True
                    txtCustom1.Visible = True
                    lblCustom1.Text = AppOptions.GetOption("legal_custom1_label")
                Else
                    lblCustom1.Visible = False
                    txtCustom1.Visible = False

                End If

                If AppOptions.GetOption("show_custom2") = "yes" And mRec("Custom2") & "" <> "" Then
                    lblCustom2.Visible = True
                    txtCustom2.Visible = True
                    lblCustom2.Text = AppOptions.GetOption("legal_custom2_label")
                Else
                    lblCustom2.Visible = False
                    txtCustom2.Visible = False

                End If

                If AppOptions.GetOption("show_custom3") = "yes" And mRec("Custom3") & "" <> "" Then
                    lblCustom3.Visible = True
                    txtCustom3.Visible = True
                    lblCustom3.Text = AppOptions.GetOption("legal_custom3_label")
                Else
                    lblCustom3.Visible = False
                    txtCustom3.Visible = False

                End If


                If mRec("Notes") & "" <> "" Then
                    lblNotes.Visible = True
                    txtNotes.Visible = True

                Else
                    lblNotes.Visible = False
                    txtNotes.Visible = False
                End If

                If mRec("Legal") & "" <> "" Then
                    lblLegal.Visible = True
                    txtLegal.Visible = True
                Else
                    txtLegal.Visible = False
                    lblLegal.Visible = False
                End If


            End If

            ' Runs in both branches, so the next band reads the following row.
            mRow = mRow + 1

        End If
    End Sub

End Class
End Namespace
