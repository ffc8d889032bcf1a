' Fills the detail section of a schedule report for one document, whose ID is read from txtDocID.
' Each time the detail band formats, it opens one OleDb connection and loads up to three legal
' descriptions by sort order. Each one is rendered through the bxLegalFormat template and
' word-wrapped into a 305-character box of five 61-character rows, with a "see attached" note
' added when anything does not fit. It then shows the document's first assessor number and a short
' comma list of the others, with a notice when that list is cut off. Both query phases share one
' reader, command and connection, which the Finally block releases.
Namespace BrateNo
Partial Public Class rptScheduleBx
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Receives the packed legal text built in Detail1_Format: fixed-width 61-character rows,
    ''' possibly ending in the additional-legal note.
    ''' </summary>
    Private WithEvents txtLegalsAll As GrapeCity.ActiveReports.SectionReportModel.TextBox


    ''' <summary>
    ''' Runs for each detail band. All text boxes it sets are rewritten on every pass, so nothing
    ''' from a previous pass leaks into the next.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim dtRecord As Date
        Dim bMoreLegals, bMoreAssessors, bExtraSort4 As Boolean
        Dim aLegals(,) As String
        Dim aLegalsRef(,) As String
        Dim wLegal As String
        Dim iLegalCount As Integer
        Dim iCount, iCount2, iTempLen As Integer
        Dim iField As Integer
        Dim iMasterDeedMortgage As Integer
        Dim strSQL As String
        Dim wLot, wBlock, wSubName, wLegal2, wTwp, wRge, wSec As String
        Dim sLegal1 As String = String.Empty
        Dim wJuris As String = ""
        Dim sLegals As String = ""
        Dim DeedClass, MortgageClass As Integer
        Dim iPages As Integer
        Dim wAdditionalLegal As String
        Dim sAssessor As String
        Dim sAssessor2 As String
        Dim sAssessor3 As String
        Dim sAssessor4 As String
        Dim lLegal As String
        Dim lSort3 As String
        Dim sCustomLegal1 As String
        Dim sCustomLegal2 As String
        Dim sCustomLegal3 As String
        Dim sCustomFooter1 As String
        Dim sCustomFooter2 As String
        Dim sCustomFooter3 As String

        Dim sLegalFormat As String
        Dim sLegal1_1 As String
        Dim sLegal1_2 As String
        Dim sLegal1_3 As String
        Dim sLegal1_4 As String
        Dim sLegal1_5 As String
        Dim sLegal1_6 As String
        Dim sLegal1_7 As String
        Dim sLegal1_11 As String
        Dim sLegal1_12 As String
        Dim AssessorList As String = ""
        Dim sAssessorCols As String = ""
        Dim bTooManyLegals As Boolean
        Dim iMaxBytes, iMaxLines, iCurLines, iCurBytes, iAssessorMaxBytes As Integer
        Dim sTextToAdd As String = String.Empty

        bMoreAssessors = False
        bExtraSort4 = False

        ' Val yields 0 for non-numeric text, so every query below would then look up DocID 0.
        iMasterDeedMortgage = Val(txtDocID.Text)

        DeedClass = AppOptions.GetOption("deed_class_bx")
       
        cn.ConnectionString = DBConStr
        Try
        cn.Open()
        cmd.Connection = cn

        ' Grantor and grantee labels and boxes are shown or hidden together, driven by
        ' bShowParties.
        If bShowParties Then
            Label158.Visible = True
            txtGrantor.Visible = True
            Label159.Visible = True
            txtGrantee.Visible = True
        Else
            Label158.Visible = False
            txtGrantor.Visible = False
            Label159.Visible = False
            txtGrantee.Visible = False
        End If

        txtCounty.Text = AppOptions.GetOption("county_name") & " " & AppOptions.GetOption("office_name")


        'lets get the legals up first
        strSQL = "SELECT Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, " & _
                 "Legals.Notes, Legals.Sort, Legals.Custom1, Legals.Custom2, Legals.Custom3, SubdivisionName, CityName, " & _
                 "JurisdictionCode FROM Legals LEFT JOIN Subdivisions ON Legals.SubdivisionID = " & _
                 "Subdivisions.SubdivisionID LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Jurisdictions ON " & _
                 "Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID WHERE Legals.DocID = " & iMasterDeedMortgage & " AND Legals.Sort <= 4 ORDER BY Sort"
        cmd.CommandText = SQLCompat(strSQL)
        dr = cmd.ExecuteReader

        Do While dr.Read


            ' The template is re-read for every row, because the Replace calls below consume its
            ' placeholders. All spaces are stripped, so the only separators come from the trailing
            ' space appended to each non-empty piece.
            sLegalFormat = AppOptions.GetOption("bxLegalFormat")

            If Not String.IsNullOrEmpty(sLegalFormat) Then
                sLegalFormat = sLegalFormat.Replace(" ", String.Empty)
            End If

            ' Appending "" turns a DBNull column into an empty string. An empty field replaces its
            ' placeholder with nothing, so no label or gap is left behind.
            If dr("Lot") & "" <> "" Then
                sLegal1_1 = AppOptions.GetOption("bx_lbl_lot") & dr("Lot")
            Else
                sLegal1_1 = ""
            End If
            ' Example: with template "[lot] [block] [sub]", Lot 5 and no block, the text goes
            ' "[lot][block][sub]" to "Lot 5 [block][sub]" to "Lot 5 [sub]". Here "Lot 5" assumes
            ' bx_lbl_lot is "Lot ". Trim then drops the space left after whichever placeholder
            ' ends up last.
            sLegalFormat = Trim(sLegalFormat.Replace("[lot]", sLegal1_1 & IIf(String.IsNullOrEmpty(sLegal1_1), String.Empty, " ")))

            If dr("Block") & "" <> "" Then
                sLegal1_2 = AppOptions.GetOption("bx_lbl_block") & dr("Block")
            Else
                sLegal1_2 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[block]", sLegal1_2 & IIf(String.IsNullOrEmpty(sLegal1_2), String.Empty, " ")))

            If dr("SubdivisionName") & "" <> "" Then
                sLegal1_3 = AppOptions.GetOption("bx_lbl_sub") & dr("SubdivisionName")
            Else
                sLegal1_3 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[sub]", sLegal1_3 & IIf(String.IsNullOrEmpty(sLegal1_3), String.Empty, " ")))

            If dr("CityName") & "" <> "" Then
                sLegal1_4 = AppOptions.GetOption("bx_lbl_city") & dr("CityName")
            Else
                sLegal1_4 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[city]", sLegal1_4 & IIf(String.IsNullOrEmpty(sLegal1_4), String.Empty, " ")))

            If dr("Twp") & "" <> "" Then
                sLegal1_12 = AppOptions.GetOption("bx_lbl_twp") & dr("Twp")
            Else
                sLegal1_12 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[twp]", sLegal1_12 & IIf(String.IsNullOrEmpty(sLegal1_12), String.Empty, " ")))

            If dr("rge") & "" <> "" Then
                sLegal1_5 = AppOptions.GetOption("bx_lbl_rge") & dr("Rge")
            Else
                sLegal1_5 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[rge]", sLegal1_5 & IIf(String.IsNullOrEmpty(sLegal1_5), String.Empty, " ")))

            If dr("Sec") & "" <> "" Then
                sLegal1_6 = AppOptions.GetOption("bx_lbl_sec") & dr("Sec")
            Else
                sLegal1_6 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[sec]", sLegal1_6 & IIf(String.IsNullOrEmpty(sLegal1_6), String.Empty, " ")))

            If dr("Legal") & "" <> "" Then
                sLegal1_7 = AppOptions.GetOption("bx_lbl_legal") & dr("Legal")
            Else
                sLegal1_7 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[legal]", sLegal1_7 & IIf(String.IsNullOrEmpty(sLegal1_7), String.Empty, " ")))

            ' sLegal1_11 is reused for all three custom fields. Each value is substituted before
            ' the next overwrites it, so the reuse is harmless.
            If dr("Custom1") & "" <> "" Then
                sLegal1_11 = AppOptions.GetOption("legal_custom1_label") & dr("Custom1")
            Else
                sLegal1_11 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom1]", sLegal1_11 & IIf(String.IsNullOrEmpty(sLegal1_11), String.Empty, " ")))

            If dr("Custom2") & "" <> "" Then
                sLegal1_11 = AppOptions.GetOption("legal_custom2_label") & dr("Custom2")
            Else
                sLegal1_11 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom2]", sLegal1_11 & IIf(String.IsNullOrEmpty(sLegal1_11), String.Empty, " ")))

            If dr("Custom3") & "" <> "" Then
                sLegal1_11 = AppOptions.GetOption("legal_custom3_label") & dr("Custom3")
            Else
                sLegal1_11 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom3]", sLegal1_11 & IIf(String.IsNullOrEmpty(sLegal1_11), String.Empty, " ")))

            ' sLegal1_5 is reused here after [rge] has already been substituted.
            If dr("notes") & "" <> "" Then
                sLegal1_5 = AppOptions.GetOption("bx_lbl_notes") & dr("Notes")
            Else
                sLegal1_5 = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[notes]", sLegal1_5 & IIf(String.IsNullOrEmpty(sLegal1_5), String.Empty, " ")))

            ' Only sorts 1 to 3 keep their text. A sort-4 row just marks the legals as
            ' overflowing, and rows with sort 0 or below are formatted but dropped. If two rows
            ' share a sort, the later one overwrites the earlier.
            If dr("Sort") = 1 Then
                sLegal1 = sLegalFormat & ""
                wJuris = dr("JurisdictionCode") & ""
            ElseIf dr("Sort") = 2 Then
                lLegal = sLegalFormat & ""
            ElseIf dr("Sort") = 3 Then
                lSort3 = sLegalFormat & ""
            ElseIf dr("Sort") = 4 Then
                bTooManyLegals = True
            End If

        Loop
        dr.Close()

        txtJurisCode.Text = wJuris


        'first, we need to link the legals
        'can we fit the first legal?
        iCurLines = 0
        sTextToAdd = String.Empty

        iCurBytes = 0
        sAssessorCols = String.Empty

        ' The budget is 305 characters, which is exactly five rows of 61.
        iMaxLines = 305


        ' Packing loop: take a 61-character window and let CutToWord choose the row. Put the rest
        ' of the window back in front of the remaining text, and pad the row to 61 so each row
        ' fills one line of the box.
        If Not String.IsNullOrEmpty(sLegal1) Then

            iCurBytes = sLegal1.Length
            If iCurBytes <= iMaxLines Then
                sAssessorCols = sLegal1
                ' Jumps to the test first, so the body works as a loop that checks its condition
                ' before each row.
                GoTo doneAdding
CheckForWords:
                If sAssessorCols.Length >= 61 Then
                    wLegal = sAssessorCols.Substring(0, 61)
                    wLegal2 = sAssessorCols.Substring(wLegal.Length, sAssessorCols.Length - wLegal.Length)
                    sLegal1_1 = CutToWord(wLegal)
                    ' Whatever CutToWord left out of the 61-character window is trimmed and
                    ' carried to the start of the next row. Example: if it keeps 58 characters,
                    ' the other 3 begin the next row.
                    wLegal = Trim(wLegal.Substring(sLegal1_1.Length, wLegal.Length - sLegal1_1.Length)) + wLegal2
                    sAssessorCols = wLegal
                    sLegal1_1 = sLegal1_1.PadRight(61, " ")
                    sTextToAdd = sTextToAdd + sLegal1_1
                    iCurBytes = sAssessorCols.Length

                Else
                    sTextToAdd = sTextToAdd + sAssessorCols.PadRight(61, " ")
                    iCurBytes = 0
                End If
doneAdding:
                ' Stops once the remainder is used up (iCurBytes = 0) or the box holds 305
                ' characters. Padding and carried words can make even a legal under 305 characters
                ' need a sixth row; iCurBytes is then still positive and is handled further down.
                If Not (iCurBytes = 0 Or sTextToAdd.Length >= 305) Then GoTo CheckForWords

            Else
                ' A legal longer than the space left is cut to the first (space minus 6)
                ' characters, passed to CutToWord, and given "...". This is not padded, and it
                ' marks the legals as overflowing. Example: a 400-character first legal keeps at
                ' most 299 characters before the cut.
                sLegal1_1 = sLegal1.Substring(0, (iMaxLines - 6))
                sLegal1_1 = CutToWord(sLegal1_1) & "..."
                sTextToAdd = sTextToAdd + sLegal1_1
                bTooManyLegals = True
                iCurBytes = 0
            End If

        End If

        iCurLines = sTextToAdd.Length
        ' iMaxLines now holds the characters still free. Example: three full rows (183) leave 122,
        ' room for two more rows.
        iMaxLines = 305 - iCurLines

        ' With less than one 61-character row left, nothing more is printed. A second or third legal
        ' then only raises the attached note.
        If iMaxLines >= 61 Then
            If Not String.IsNullOrEmpty(lLegal) Then

                iCurBytes = lLegal.Length
                ' The second legal is measured against the space left, not the full 305.
                If iCurBytes <= (iMaxLines) Then
                    sAssessorCols = lLegal
                    GoTo doneAdding1
CheckForWords1:
                    If sAssessorCols.Length >= 61 Then
                        wLegal = sAssessorCols.Substring(0, 61)
                        wLegal2 = sAssessorCols.Substring(wLegal.Length, sAssessorCols.Length - wLegal.Length)
                        sLegal1_1 = CutToWord(wLegal)
                        wLegal = Trim(wLegal.Substring(sLegal1_1.Length, wLegal.Length - sLegal1_1.Length)) + wLegal2
                        sAssessorCols = wLegal
                        sLegal1_1 = sLegal1_1.PadRight(61, " ")
                        sTextToAdd = sTextToAdd + sLegal1_1
                        iCurBytes = sAssessorCols.Length


                    Else
                        sTextToAdd = sTextToAdd + sAssessorCols.PadRight(61, " ")
                        iCurBytes = 0
                    End If
doneAdding1:
                    If Not (iCurBytes = 0 Or sTextToAdd.Length >= 305) Then GoTo CheckForWords1

                Else
                    sLegal1_1 = lLegal.Substring(0, (iMaxLines - 6))
                    sLegal1_1 = CutToWord(sLegal1_1) & "..."
                    sTextToAdd = sTextToAdd + sLegal1_1
                    bTooManyLegals = True
                    iCurBytes = 0
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(lLegal) Or Not String.IsNullOrEmpty(lSort3) Then
                bTooManyLegals = True
            End If
        End If

        iCurLines = sTextToAdd.Length
        iMaxLines = 305 - iCurLines

        ' Cleared so leftover text from the second legal cannot feed the third legal's loop.
        sAssessorCols = String.Empty
        If iMaxLines >= 61 Then
            If Not String.IsNullOrEmpty(lSort3) Then

                iCurBytes = lSort3.Length
                If iCurBytes <= (iMaxLines) Then
                    sAssessorCols = lSort3
                    GoTo doneAdding2
CheckForWords2:
                    If sAssessorCols.Length >= 61 Then
                        wLegal = sAssessorCols.Substring(0, 61)
                        wLegal2 = sAssessorCols.Substring(wLegal.Length, sAssessorCols.Length - wLegal.Length)
                        sLegal1_1 = CutToWord(wLegal)
                        wLegal = Trim(wLegal.Substring(sLegal1_1.Length, wLegal.Length - sLegal1_1.Length)) + wLegal2
                        sAssessorCols = wLegal
                        sLegal1_1 = sLegal1_1.PadRight(61, " ")
                        sTextToAdd = sTextToAdd + sLegal1_1
                        iCurBytes = sAssessorCols.Length


                    Else
                        sTextToAdd = sTextToAdd + sAssessorCols.PadRight(61, " ")
                        iCurBytes = 0
                    End If
doneAdding2:
                    If Not (iCurBytes = 0 Or sTextToAdd.Length >= 305) Then GoTo CheckForWords2

                Else
                    sLegal1_1 = lSort3.Substring(0, (iMaxLines - 6))
                    sLegal1_1 = CutToWord(sLegal1_1) & "..."
                    sTextToAdd = sTextToAdd + sLegal1_1
                    bTooManyLegals = True
                    iCurBytes = 0
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(lSort3) Then
                bTooManyLegals = True
            End If
        End If


        ' iCurBytes comes from whichever packing step ran last. A positive value means that loop
        ' filled the box with text still pending, so the end is shortened by 6 characters, cut by
        ' CutToWord, and marked "...".
        If iCurBytes > 0 Then
            sLegal1_1 = sTextToAdd.Substring(0, sTextToAdd.Length - 6)
            sLegal1_1 = CutToWord(sLegal1_1) & "..."
            sTextToAdd = sLegal1_1
            bTooManyLegals = True
        End If

        If bTooManyLegals = True Then
            ' The overflow note comes from the bxAdditionalLegal option, or a built-in text when
            ' that option is empty.
            If Not (AppOptions.GetOption("bxAdditionalLegal") & "" = "") Then
                wAdditionalLegal = AppOptions.GetOption("bxAdditionalLegal")
            Else
                wAdditionalLegal = "*** SEE ATTACHED ***"
            End If
        Else
            wAdditionalLegal = String.Empty
        End If

        If Not String.IsNullOrEmpty(wAdditionalLegal) Then
            iTempLen = wAdditionalLegal.Length
        Else
            iTempLen = 0
        End If


        If bTooManyLegals = True Then

            ' 244 is four full rows, so the note can go on a new line as a fifth row. Otherwise it
            ' overwrites the end of the text and the length stays the same. Example: 305
            ' characters and a 20-character note keep 281, then add "... " and the note for 305
            ' again.
            If sTextToAdd.Length <= 244 Then
                sTextToAdd = sTextToAdd + Environment.NewLine & wAdditionalLegal
            Else
                sTextToAdd = sTextToAdd.Substring(0, sTextToAdd.Length - (iTempLen + 4)) & "... " + wAdditionalLegal
            End If

        End If

        txtLegalsAll.Text = sTextToAdd


        'do we have assessor numbers
        strSQL = "SELECT RecordDateTime from Documents WHERE DocID = " & iMasterDeedMortgage
        cmd.CommandText = strSQL
        dtRecord = cmd.ExecuteScalar

        strSQL = "SELECT TOP 1 AssessorNumber FROM AssessorNumbers WHERE DocID = " & iMasterDeedMortgage
        cmd.CommandText = strSQL
        ' ExecuteScalar gives Nothing when the document has no assessor numbers, and appending ""
        ' turns that into an empty string.
        sAssessor = cmd.ExecuteScalar & ""

        txtAssessorNumber.Text = sAssessor

        ' Fetches every other assessor number of the document, leaving out the one already shown.
        strSQL = "SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = " & iMasterDeedMortgage & " AND AssessorNumber NOT IN(?)"

        cmd.CommandText = strSQL
        ' OleDb binds "?" placeholders by position, so the parameter name does not have to match
        ' anything in the SQL.
        cmd.Parameters.AddWithValue("@AssessorNumber", sAssessor)
        dr = cmd.ExecuteReader
        Dim AssessorNumberArr As New Collection

        AssessorNumberArr.Clear()


        Do While dr.Read
            sAssessor = dr("AssessorNumber") & ""
            AssessorNumberArr.Add(sAssessor)
        Loop
        dr.Close()


        'ONLY FOUND THE ONE THEN NO NEED FOR ADDITIONAL NOTICE ON ADDITIONAL PARCELS
        If AssessorNumberArr.Count > 0 Then
            ' Numbers are joined with ", " while the list is under 20 characters. The first number
            ' that cannot be added sets bMoreAssessors and ends the loop. Example with 8-character
            ' numbers: 8, then 18, then 28 characters; the fourth number is refused. bExtraSort4
            ' stays True once any number was listed, so the heading still shows.
            For Each a As String In AssessorNumberArr
                If AssessorList = "" Then
                    AssessorList = a
                    bMoreAssessors = False
                    bExtraSort4 = True
                Else
                    If AssessorList.Length < 20 Then
                        AssessorList = AssessorList & ", " & a
                        bMoreAssessors = False
                        bExtraSort4 = True
                    Else
                        bMoreAssessors = True
                        Exit For
                    End If
                End If
            Next
        End If

        If bExtraSort4 = True Then
            txtAddAssessor.Text = "Additional Parcel Numbers"
        Else
            txtAddAssessor.Text = ""
        End If

        txtAssessorList.Text = AssessorList

        If bMoreAssessors = True Then
            txtMoreAssessor.Text = "*** SEE DOCUMENT FOR MORE PARCEL NUMBERS ***"
        Else
            txtMoreAssessor.Text = ""
        End If


        Finally
            ' Runs on success and on error alike. Having no Catch, any database exception still
            ' propagates to the caller after the reader and connection are released.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
  
    End Sub
     
    Private Sub rptScheduleBx_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        Dim dtPeekTime As Date

    End Sub


End Class

End Namespace
