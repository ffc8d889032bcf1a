' Holds the filter, sort and display choices for a birth and death records report, and turns them
' into a title and a one-line summary of the criteria. GetCriteriaListing appends phrases in a
' fixed order: record type, detail or summary, birth dates, death dates with SSN, record dates,
' document numbers, and sort order. GetTitle depends only on RecordType.
Namespace AlbeTec.ReportCriteriaForms
Public Class BirthDeathRecordsReportCriteria 

    Public Property RecordType As RecordTypes

    Public Property Shading As Boolean

    Public Property BirthDateFrom As DateTime?

    Public Property BirthDateTo As DateTime?

    Public Property DeathDateFrom As DateTime?

    Public Property DeathDateTo As DateTime?

    Public Property RecordDateFrom As DateTime?

    Public Property RecordDateTo As DateTime?

    Public Property DocumentNumberFrom As String

    Public Property DocumentNumberTo As String

    Public Property SortType As SortTypes

    Public Property Detail As Boolean

    Public Property IncludeSSN As Boolean

    Public Function GetCriteriaListing() As String
        Dim Listing As String = String.Empty
        ' Separator stays empty until the first phrase is written, so the listing never starts
        ' with "; ".
        Dim Separator As String = ""
        If RecordType = RecordTypes.BirthOnly Then
            Listing = "Birth Records"
            Separator = "; "
        ElseIf RecordType = RecordTypes.DeathOnly Then
            Listing = "Death Records"
            Separator = "; "
        End If
        ' This phrase is always added, so Separator is "; " from here on. With RecordType Both and
        ' Detail False, the listing starts as just "Summary Report".
        If Detail Then
            Listing = Listing & Separator & "Detail Report"
            Separator = "; "
        Else
            Listing = Listing & Separator & "Summary Report"
            Separator = "; "
        End If
        ' Birth-date phrases appear only when birth records are included. Or evaluates both
        ' comparisons, which has no effect here.
        If RecordType = RecordTypes.BirthOnly Or RecordType = RecordTypes.Both Then
            ' If both ends are set, the phrase is "between"; if only From is set, "after"; if only
            ' To is set, "before"; if neither, nothing is added. ToShortDateString formats dates
            ' by the current culture.
            If BirthDateFrom.HasValue AndAlso BirthDateTo.HasValue Then
                Listing = Listing & Separator & "Birth date between " & BirthDateFrom.Value.ToShortDateString & " and " & BirthDateTo.Value.ToShortDateString
                Separator = "; "
            ElseIf BirthDateFrom.HasValue Then
                Listing = Listing & Separator & "Birth date after " & BirthDateFrom.Value.ToShortDateString
                Separator = "; "
            ElseIf BirthDateTo.HasValue Then
                Listing = Listing & Separator & "Birth date before " & BirthDateTo.Value.ToShortDateString
                Separator = "; "
            End If
        End If
        If RecordType = RecordTypes.DeathOnly Or RecordType = RecordTypes.Both Then
            If DeathDateFrom.HasValue AndAlso DeathDateTo.HasValue Then
                Listing = Listing & Separator & "Death date between " & DeathDateFrom.Value.ToShortDateString & " and " & DeathDateTo.Value.ToShortDateString
                Separator = "; "
            ElseIf DeathDateFrom.HasValue Then
                Listing = Listing & Separator & "Death date after " & DeathDateFrom.Value.ToShortDateString
                Separator = "; "
            ElseIf DeathDateTo.HasValue Then
                Listing = Listing & Separator & "Death date before " & DeathDateTo.Value.ToShortDateString
                Separator = "; "
            End If
            ' The SSN phrase lives inside the death branch, so with BirthOnly, IncludeSSN never
            ' shows in the listing.
            If IncludeSSN Then
                Listing = Listing & Separator & "Showing SSN"
                Separator = "; "
            Else
                Listing = Listing & Separator & "Suppressing SSN"
                Separator = "; "
            End If
        End If
        ' Record-date phrases are added for every record type and use the same
        ' between/after/before rule as above.
        If RecordDateFrom.HasValue AndAlso RecordDateTo.HasValue Then
            Listing = Listing & Separator & "Record date between " & RecordDateFrom.Value.ToShortDateString & " and " & RecordDateTo.Value.ToShortDateString
            Separator = "; "
        ElseIf RecordDateFrom.HasValue Then
            Listing = Listing & Separator & "Record date after " & RecordDateFrom.Value.ToShortDateString
            Separator = "; "
        ElseIf RecordDateTo.HasValue Then
            Listing = Listing & Separator & "Record date before " & RecordDateTo.Value.ToShortDateString
            Separator = "; "
        End If
        ' A document number that is null, empty or whitespace counts as not set, and values are
        ' shown exactly as entered.
        If Not String.IsNullOrWhiteSpace(DocumentNumberFrom) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberTo) Then
            Listing = Listing & Separator & "Document number between " & DocumentNumberFrom & " and " & DocumentNumberTo
            Separator = "; "
        ElseIf Not String.IsNullOrWhiteSpace(DocumentNumberFrom) Then
            Listing = Listing & Separator & "Document number after " & DocumentNumberFrom
            Separator = "; "
        ElseIf Not String.IsNullOrWhiteSpace(DocumentNumberTo) Then
            Listing = Listing & Separator & "Document number before " & DocumentNumberTo
            Separator = "; "
        End If
        ' Each SortTypes member maps to one phrase.
        If SortType = SortTypes.DocumentNumber Then
            Listing = Listing & Separator & "Order by document number"
            Separator = "; "
        ElseIf SortType = SortTypes.BirthDate Then
            Listing = Listing & Separator & "Order by birth date"
            Separator = "; "
        ElseIf SortType = SortTypes.DeathDate Then
            Listing = Listing & Separator & "Order by death date"
            Separator = "; "
        ElseIf SortType = SortTypes.LastNameAlphabetical Then
            Listing = Listing & Separator & "Order by last name"
            Separator = "; "
        End If
        Return Listing
    End Function

    ''' <summary>
    ''' Any RecordType other than BirthOnly or DeathOnly, which means Both, gets the combined title.
    ''' </summary>
    Public Function GetTitle() As String
        If RecordType = RecordTypes.BirthOnly Then
            Return "Birth Records Report"
        ElseIf RecordType = RecordTypes.DeathOnly Then
            Return "Death Records Report"
        Else
            Return "Birth and Death Records Report"
        End If
    End Function

    ''' <summary>
    ''' Both is the one value that adds no record-type phrase to the listing.
    ''' </summary>
    Enum RecordTypes
        BirthOnly
        DeathOnly
        Both
    End Enum
    Enum SortTypes
        DocumentNumber
        BirthDate
        DeathDate
        LastNameAlphabetical
    End Enum

End Class
End Namespace
