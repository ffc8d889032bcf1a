' Fills the detail section of a document schedule report each time Detail1 is formatted, using an
' OleDb connection opened and closed inside that one handler. It reads the legal rows with Sort 1
' to 4 for the current document and turns each one into text through a configurable template whose
' bracketed placeholders get labelled field values. It then word-wraps the first three legals into
' one block of 61-character lines, capped at 305 characters. When text does not fit, or a fourth
' legal exists, it adds a "see attached" notice. Last, it shows the first assessor number and a
' short list of the others.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.Document
Namespace BrateNo
Partial Public Class rptScheduleBmh

    Inherits GrapeCity.ActiveReports.SectionReport

#Region " ActiveReports Designer generated code "

    ''' <summary>
    ''' Receives the combined, word-wrapped legal block built in Detail1_Format, as opposed to the
    ''' separate txtLegal1 to txtLegal3 boxes.
    ''' </summary>
    Private WithEvents txtLegalAll As GrapeCity.ActiveReports.SectionReportModel.TextBox
#End Region

    ''' <summary>
    ''' Runs once per detail record. All queries share one connection and one command object, so
    ''' CommandText and Parameters are reset between uses, and the Finally block releases the
    ''' reader, command and connection even if a query throws.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim cnSQL As New System.Data.OleDb.OleDbConnection
        Dim cmdSQL As New System.Data.OleDb.OleDbCommand
        Dim rsSQL As OleDbDataReader = Nothing

        Dim dt As String

        Dim strLegal1 As String
        Dim strLegal2 As String
        Dim strLegal3 As String

        Dim bxNumber As Integer
        Dim dtRecDate As DateTime
        Dim intDocID As Integer
        Dim strAPN As String
        Dim strPrintLegal As String
        Dim CurrentStr As String
        Dim Printstring As String = String.Empty
        Dim strTmpLegal As String = ""
        Dim coll As New Collection
        Dim strAssessor As String = ""
        Dim assensorlist As String = ""
        Dim moreAssensor As Boolean = False
        Dim adddition As Boolean = False
        Dim blnSeeAttached As Boolean
        Dim strLeg1 As String
        Dim strLeg3 As String

        Dim intLenLeg1 As Integer
        Dim lenOfLine As Integer

        Dim lotText As String
        Dim blockText As String
        Dim subText As String
        Dim cityText As String
        Dim twpText As String
        Dim rgeText As String
        Dim secText As String
        Dim legalText As String
        Dim custom1Text As String
        Dim custom2Text As String
        Dim custom3Text As String
        Dim notesText As String
        Dim tempVal1 As String
        Dim tempVal2 As String
        Dim tempVal3 As String
        Dim lenLastLine As Integer
        Dim lenAddLegalLines As Integer
        Dim addLegalText As String

        ' Val reads only a leading number, so a blank or non-numeric txtDocID gives 0, and every
        ' query then runs for DocID 0.
        intDocID = Val(txtDocID.Text)
        bxNumber = AppOptions.GetOption("deed_class_bx")

        ' Open a connection to our datasource

        cnSQL.ConnectionString = DBConStr
        Try
        cnSQL.Open()

        cmdSQL.Connection = cnSQL

        ' bShowParties decides whether the grantor and grantee captions and values are shown or
        ' hidden together.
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

        'Legals 

        dt = "SELECT Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Sort, Legals.Custom1, Legals.Custom2, Legals.Custom3, SubdivisionName, CityName, JurisdictionCode " _
            & "FROM Legals LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " _
            & "WHERE Legals.DocID = " & intDocID & " AND Legals.Sort <= 4 " _
            & "ORDER BY Sort"

        cmdSQL.CommandText = modMain.SQLCompat(dt)

        rsSQL = cmdSQL.ExecuteReader
        Do While rsSQL.Read()
            ' The template is reloaded for each row because the Replace calls below consume its
            ' placeholders. Spaces are stripped from the template, so spacing comes only from the
            ' trailing space added after each non-empty value. For example, "[lot] [block]"
            ' becomes "[lot][block]". A lot value gives "<label>5 [block]", and an empty block
            ' leaves "<label>5 ", which Trim cuts to "<label>5".
            strPrintLegal = AppOptions.GetOption("bxLegalFormat")
            If Not String.IsNullOrEmpty(strPrintLegal) Then strPrintLegal = strPrintLegal.Replace(" ", String.Empty)
            With rsSQL
                'lot
                If (.Item("Lot") & "") <> "" Then
                    lotText = AppOptions.GetOption("bx_lbl_lot") & .Item("Lot")
                Else
                    lotText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[lot]", lotText & IIf(String.IsNullOrEmpty(lotText), String.Empty, " ")))
                'block
                If (.Item("Block") & "") <> "" Then
                    blockText = AppOptions.GetOption("bx_lbl_block") & .Item("Block")
                Else
                    blockText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[block]", blockText & IIf(String.IsNullOrEmpty(blockText), String.Empty, " ")))
                'sub
                If (.Item("SubdivisionName") & "") <> "" Then
                    subText = AppOptions.GetOption("bx_lbl_sub") & .Item("SubdivisionName")
                Else
                    subText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[sub]", subText & IIf(String.IsNullOrEmpty(subText), String.Empty, " ")))
                'city
                If (.Item("CityName") & "") <> "" Then
                    cityText = AppOptions.GetOption("bx_lbl_city") & .Item("CityName")
                Else
                    cityText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[city]", cityText & IIf(String.IsNullOrEmpty(cityText), String.Empty, " ")))
                'twp
                If (.Item("Twp") & "") <> "" Then
                    twpText = AppOptions.GetOption("bx_lbl_twp") & .Item("Twp")
                Else
                    twpText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[twp]", twpText & IIf(String.IsNullOrEmpty(twpText), String.Empty, " ")))
                'rge
                If (.Item("rge") & "") <> "" Then
                    rgeText = AppOptions.GetOption("bx_lbl_rge") & .Item("Rge")
                Else
                    rgeText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[rge]", rgeText & IIf(String.IsNullOrEmpty(rgeText), String.Empty, " ")))

                'sec
                If (.Item("Sec") & "") <> "" Then
                    secText = AppOptions.GetOption("bx_lbl_sec") & .Item("Sec")
                Else
                    secText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[sec]", secText & IIf(String.IsNullOrEmpty(secText), String.Empty, " ")))
                'legal
                If (.Item("Legal") & "") <> "" Then
                    legalText = AppOptions.GetOption("bx_lbl_legal") & .Item("Legal")
                Else
                    legalText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[legal]", legalText & IIf(String.IsNullOrEmpty(legalText), String.Empty, " ")))
                'custom1
                If (.Item("Custom1") & "") <> "" Then
                    custom1Text = AppOptions.GetOption("legal_custom1_label") & .Item("Custom1")
                Else
                    custom1Text = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[custom1]", custom1Text & IIf(String.IsNullOrEmpty(custom1Text), String.Empty, " ")))
                'custom2
                If (.Item("Custom2") & "") <> "" Then
                    custom2Text = AppOptions.GetOption("legal_custom2_label") & .Item("Custom2")
                Else
                    custom2Text = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[custom2]", custom2Text & IIf(String.IsNullOrEmpty(custom2Text), String.Empty, " ")))
                'custom3
                If (.Item("Custom3") & "") <> "" Then
                    custom3Text = AppOptions.GetOption("legal_custom3_label") & .Item("Custom3")
                Else
                    custom3Text = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[custom3]", custom3Text & IIf(String.IsNullOrEmpty(custom3Text), String.Empty, " ")))
                'notes
                If (.Item("notes") & "") <> "" Then
                    notesText = AppOptions.GetOption("bx_lbl_notes") & .Item("Notes")
                Else
                    notesText = ""
                End If

                strPrintLegal = Trim(strPrintLegal.Replace("[notes]", notesText & IIf(String.IsNullOrEmpty(notesText), String.Empty, " ")))

                ' Rows arrive ordered by Sort. If two rows share a Sort value, the later one
                ' overwrites the earlier. Only Sort 1 supplies the jurisdiction code. A Sort 4 row
                ' is never printed and only forces the see-attached notice.
                If (.Item("Sort") = 1) Then 'Legal 1
                    strLegal1 = strPrintLegal & ""
                    strTmpLegal = .Item("JurisdictionCode") & ""
                ElseIf .Item("Sort") = 2 Then
                    strLegal2 = strPrintLegal & ""
                ElseIf .Item("Sort") = 3 Then
                    strLegal3 = strPrintLegal & ""
                ElseIf (.Item("Sort") = 4) Then
                    blnSeeAttached = True
                End If
            End With
        Loop
        rsSQL.Close()

        txtJurisCode.Text = strTmpLegal
        txtLegal1.Text = strLegal1
        txtLegal2.Text = strLegal2
        txtLegal3.Text = strLegal3


        ' Packs legals 1 to 3 into Printstring as fixed-width 61-character lines. The limit of 305
        ' is five such lines. Each legal starts on a fresh line because every line is padded to
        ' 61.
        lenLastLine = 0
        strLeg1 = String.Empty
        intLenLeg1 = 0
        tempVal1 = String.Empty
        lenOfLine = 305 ' allow 61 characters per line
        If Not String.IsNullOrEmpty(strLegal1) Then
            intLenLeg1 = strLegal1.Length
            If intLenLeg1 <= lenOfLine Then
                tempVal1 = strLegal1

                ' The loop ends when the current legal is used up or the five-line budget is full.
                ' In the second case intLenLeg1 keeps the number of characters still unplaced.
                Do While Not (intLenLeg1 = 0 Or Printstring.Length >= 305)
                    ' Takes the next 61 characters and lets CutToWord pick the part kept on this
                    ' line. Whatever follows that part is trimmed and put back in front of the
                    ' remaining text. For example, with 100 characters, if CutToWord keeps 55, the
                    ' other 6 plus the last 39 form the next 45, which then fit on a second padded
                    ' line.
                    If tempVal1.Length >= 61 Then
                        CurrentStr = tempVal1.Substring(0, 61)
                        tempVal2 = tempVal1.Substring(CurrentStr.Length, tempVal1.Length - CurrentStr.Length)
                        tempVal3 = CutToWord(CurrentStr)
                        CurrentStr = Trim(CurrentStr.Substring(tempVal3.Length, CurrentStr.Length - tempVal3.Length)) + tempVal2
                        tempVal1 = CurrentStr
                        tempVal3 = tempVal3.PadRight(61, " ")
                        Printstring += tempVal3
                        intLenLeg1 = tempVal1.Length
                    Else
                        Printstring += tempVal1.PadRight(61, " ")
                        intLenLeg1 = 0
                    End If
                Loop
            Else
                ' A legal longer than the whole budget is not wrapped. It is cut to 295
                ' characters, shortened by CutToWord, ended with "...", and flagged for the
                ' see-attached notice.
                intLenLeg1 = 0
                strLeg3 = strLegal1.Substring(0, lenOfLine - 10)
                strLeg3 = CutToWord(strLeg3) + "..."
                Printstring += strLeg3
                blnSeeAttached = True
            End If
        End If
        ' Whatever space is left after legal 1 decides legal 2's handling. Legal 2 is placed only
        ' if at least one full 61-character line remains. Otherwise its mere presence sets the
        ' see-attached flag.
        lenLastLine = Printstring.Length
        lenOfLine = 305 - lenLastLine
        If (lenOfLine >= 61) Then
            If Not String.IsNullOrEmpty(strLegal2) Then
                intLenLeg1 = strLegal2.Length
                If (intLenLeg1 <= lenOfLine) Then
                    tempVal1 = strLegal2
                    Do While Not (intLenLeg1 = 0 Or Printstring.Length >= 305)
                        If (tempVal1.Length >= 61) Then
                            CurrentStr = tempVal1.Substring(0, 61)
                            tempVal2 = tempVal1.Substring(CurrentStr.Length, tempVal1.Length - CurrentStr.Length)
                            tempVal3 = CutToWord(CurrentStr)
                            CurrentStr = Trim(CurrentStr.Substring(tempVal3.Length, CurrentStr.Length - tempVal3.Length)) + tempVal2
                            tempVal1 = CurrentStr
                            tempVal3 = tempVal3.PadRight(61, " ")
                            Printstring += tempVal3
                            intLenLeg1 = tempVal1.Length
                        Else
                            Printstring += tempVal1.PadRight(61, " ")
                            intLenLeg1 = 0
                        End If
                    Loop
                Else
                    intLenLeg1 = 0
                    ' This cut keeps six characters short of the remaining space, leaving room for
                    ' the "..." that follows.
                    strLeg3 = strLegal2.Substring(0, lenOfLine - 6)
                    strLeg3 = CutToWord(strLeg3) + "..."
                    Printstring += strLeg3
                    blnSeeAttached = True
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(strLegal2) Then
                blnSeeAttached = True
            End If
        End If
        ' Same placement rules as legal 2, applied to legal 3 with whatever budget is left after
        ' the first two.
        lenLastLine = Printstring.Length
        lenOfLine = 305 - lenLastLine
        tempVal1 = String.Empty
        If (lenOfLine >= 61) Then
            If Not String.IsNullOrEmpty(strLegal3) Then
                intLenLeg1 = strLegal3.Length
                If (intLenLeg1 <= lenOfLine) Then
                    tempVal1 = strLegal3
                    Do While Not (intLenLeg1 = 0 Or Printstring.Length >= 305)
                        If (tempVal1.Length >= 61) Then
                            CurrentStr = tempVal1.Substring(0, 61)
                            tempVal2 = tempVal1.Substring(CurrentStr.Length, tempVal1.Length - CurrentStr.Length)
                            tempVal3 = CutToWord(CurrentStr)
                            CurrentStr = Trim(CurrentStr.Substring(tempVal3.Length, CurrentStr.Length - tempVal3.Length)) + tempVal2
                            tempVal1 = CurrentStr
                            tempVal3 = tempVal3.PadRight(61, " ")
                            Printstring += tempVal3
                            intLenLeg1 = tempVal1.Length
                        Else
                            Printstring += tempVal1.PadRight(61, " ")
                            intLenLeg1 = 0
                        End If
                    Loop
                Else
                    intLenLeg1 = 0
                    strLeg3 = strLegal3.Substring(0, lenOfLine - 6)
                    strLeg3 = CutToWord(strLeg3) + "..."
                    Printstring += strLeg3
                    blnSeeAttached = True
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(strLegal3) Then
                blnSeeAttached = True
            End If
        End If
        ' A nonzero intLenLeg1 here means the last legal processed still had text when the budget
        ' filled. The block is then shortened by six characters, cut by CutToWord, ended with
        ' "...", and flagged as continued.
        If intLenLeg1 > 0 Then
            strLeg3 = Printstring.Substring(0, Printstring.Length - 6)
            strLeg3 = CutToWord(strLeg3) + "..."
            Printstring = strLeg3
            blnSeeAttached = True
        End If

        If blnSeeAttached Then
            ' Concatenating with "" treats a missing option like an empty one, so either case
            ' falls back to the built-in notice text.
            If Not String.Concat(AppOptions.GetOption("bxAdditionalLegal"), "") = "" Then

                addLegalText = AppOptions.GetOption("bxAdditionalLegal")
            Else
                addLegalText = "*** SEE ATTACHED ***"
            End If
        Else
            addLegalText = String.Empty
        End If


        If Not String.IsNullOrEmpty(addLegalText) Then
            lenAddLegalLines = addLegalText.Length
        Else
            lenAddLegalLines = 0
        End If
        If blnSeeAttached Then
            ' 244 is four lines of 61. At that length or less, the notice goes on its own line
            ' below the legals. Past it, the tail is overwritten instead, keeping the total
            ' length. With 305 characters and the 20-character default notice, 281 are kept, then
            ' "... " (4) and the notice (20) bring it back to 305.
            If Printstring.Length <= 244 Then
                Printstring = Printstring & Environment.NewLine & addLegalText
            Else
                Printstring = Printstring.Substring(0, (Printstring.Length - (lenAddLegalLines + 4))) & "... " & addLegalText
            End If
        End If
        txtLegalAll.Text = Printstring

        'Get the important data for the document
        dt = "SELECT RecordDateTime from Documents WHERE DocID = " & intDocID
        cmdSQL.CommandText = dt
        dtRecDate = cmdSQL.ExecuteScalar()

        'Get the assessor numbers
        dt = "SELECT TOP 1 AssessorNumber FROM AssessorNumbers WHERE DocID = " & intDocID
        cmdSQL.CommandText = dt
        ' ExecuteScalar returns Nothing when the document has no assessor numbers. Appending ""
        ' turns that into an empty string, so the box is blanked rather than failing.
        strAPN = cmdSQL.ExecuteScalar & ""
        txtAssessorNumber.Text = strAPN

        ' The ? placeholder is positional in OleDb, so the one parameter added next fills it. This
        ' excludes the number already shown from the additional list.
        dt = "SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = " & intDocID & " AND AssessorNumber NOT IN(?)"
        cmdSQL.CommandText = dt
        cmdSQL.Parameters.AddWithValue("@AssessorNumber", strAPN)

        rsSQL = cmdSQL.ExecuteReader
        ' Gathers the remaining numbers first and closes the reader, because the shared connection
        ' is then free before the list is built.
        coll.Clear()
        Do While rsSQL.Read()
            strAssessor = CType(rsSQL.Item("AssessorNumber") & "", String)
            coll.Add(strAssessor)
        Loop
        rsSQL.Close()

        If coll.Count > 0 Then
            For Each strAssessor In coll
                If assensorlist = "" Then
                    assensorlist = strAssessor
                    moreAssensor = False
                    adddition = True
                Else
                    ' A number is appended only while the list is still under 20 characters, so
                    ' the list can end up longer than 20. With 10-character numbers, the first
                    ' gives 10 and the second 22. At the third the limit is reached, the loop
                    ' stops, and the more-parcels message is shown.
                    If assensorlist.Length < 20 Then
                        assensorlist = assensorlist & ", " & strAssessor
                        moreAssensor = False
                        adddition = True
                    Else
                        moreAssensor = True
                        Exit For
                    End If
                End If
            Next
        End If
        ' adddition is set whenever at least one extra number made it into the list, and only then
        ' is the caption shown.
        If adddition Then
            txtAddAssessor.Text = "Additional Parcel Numbers"
        Else
            txtAddAssessor.Text = ""
        End If
        txtAssessorList.Text = assensorlist
        If moreAssensor Then
            txtMoreAssessor.Text = "*** SEE DOCUMENT FOR MORE PARCEL NUMBERS ***"
        Else
            txtMoreAssessor.Text = ""
        End If

        Finally
            ' The reader may still be open if a query or read failed partway, so it is closed
            ' before the command and connection are released.
            If rsSQL IsNot Nothing AndAlso Not rsSQL.IsClosed Then rsSQL.Close()
            cmdSQL.Dispose()

            cnSQL.Close()
            cnSQL.Dispose()
        End Try

    End Sub

    Private Sub rptScheduleBmh_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim recordDate As DateTime
    End Sub

End Class
End Namespace
