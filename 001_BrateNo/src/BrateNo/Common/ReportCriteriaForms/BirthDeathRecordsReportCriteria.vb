' Holds the options chosen for a birth and death records report and turns them into display text.
' GetCriteriaListing builds a semicolon-separated summary of the chosen filters and ordering, and
' GetTitle picks a heading from RecordType alone. Both methods only read the properties, so
' callers set the properties first and may call either method any number of times. Which date
' ranges and the SSN note appear depends on RecordType, so the listing shows only the filters that
' apply to the selected record kind.
Namespace BrateNo.Common.ReportCriteriaForms

    Public Class BirthDeathRecordsReportCriteria

        ''' <summary>
        ''' Selects which kind of record the report covers; Both leaves out the leading record-kind
        ''' label in the listing and turns on both the birth and the death date filters.
        ''' </summary>
        Public Enum RecordTypes
            BirthOnly
            DeathOnly
            Both
        End Enum

        ''' <summary>
        ''' Each value maps to one "Order by" phrase at the end of the listing.
        ''' </summary>
        Public Enum SortTypes
            DocumentNumber
            BirthDate
            DeathDate
            LastNameAlphabetical
        End Enum

        Public Property RecordType As RecordTypes
        Public Property Shading As Boolean
        ''' <summary>
        ''' Each From/To pair is optional: with one end set the listing says "after" or "before",
        ''' and with neither set the pair is left out.
        ''' </summary>
        Public Property BirthDateFrom As Nullable(Of Date)
        Public Property BirthDateTo As Nullable(Of Date)
        Public Property DeathDateFrom As Nullable(Of Date)
        Public Property DeathDateTo As Nullable(Of Date)
        Public Property RecordDateFrom As Nullable(Of Date)
        Public Property RecordDateTo As Nullable(Of Date)
        ''' <summary>
        ''' Blank or whitespace-only values count as unset, the same as Nothing.
        ''' </summary>
        Public Property DocumentNumberFrom As String
        Public Property DocumentNumberTo As String
        Public Property SortType As SortTypes
        Public Property Detail As Boolean
        ''' <summary>
        ''' Only mentioned in the listing when death records are included (DeathOnly or Both); for
        ''' BirthOnly it is not reported.
        ''' </summary>
        Public Property IncludeSSN As Boolean

        ''' <summary>
        ''' Appends phrases in a fixed order: record kind, detail or summary, birth dates, death
        ''' dates and SSN, record dates, document numbers, sort. For example, Both with Detail
        ''' False, only BirthDateFrom set and SortType LastNameAlphabetical gives "Summary Report;
        ''' Birth date after " plus the short date, then "; Suppressing SSN; Order by last name".
        ''' </summary>
        Public Function GetCriteriaListing() As String
            Dim listing As String = String.Empty
            ' Starts empty so the first phrase has no leading separator; each branch that appends
            ' text sets it to "; " for the phrases after it.
            Dim delimiter As String = ""

            ' Both has no label here, so for Both the listing starts with the report style.
            If Me.RecordType = RecordTypes.BirthOnly Then
                listing = "Birth Records"
                delimiter = "; "
            ElseIf Me.RecordType = RecordTypes.DeathOnly Then
                listing = "Death Records"
                delimiter = "; "
            End If

            ' One of these two phrases is always appended, so the result is never empty and every
            ' later phrase follows a separator.
            If Me.Detail Then
                listing &= delimiter & "Detail Report"
                delimiter = "; "
            Else
                listing &= delimiter & "Summary Report"
                delimiter = "; "
            End If

            If Me.RecordType = RecordTypes.BirthOnly Or Me.RecordType = RecordTypes.Both Then
                If Me.BirthDateFrom IsNot Nothing AndAlso Me.BirthDateTo IsNot Nothing Then
                    ' CDate unwraps the Nullable after the IsNot Nothing check; ToShortDateString
                    ' uses the current culture's short date format.
                    listing &= delimiter & "Birth date between " & CDate(Me.BirthDateFrom).ToShortDateString & " and " & CDate(Me.BirthDateTo).ToShortDateString
                    delimiter = "; "
                ElseIf Me.BirthDateFrom IsNot Nothing Then
                    listing &= delimiter & "Birth date after " & CDate(Me.BirthDateFrom).ToShortDateString
                    delimiter = "; "
                ElseIf Me.BirthDateTo IsNot Nothing Then
                    listing &= delimiter & "Birth date before " & CDate(Me.BirthDateTo).ToShortDateString
                    delimiter = "; "
                End If
            End If

            If Me.RecordType = RecordTypes.DeathOnly Or Me.RecordType = RecordTypes.Both Then
                If Me.DeathDateFrom IsNot Nothing AndAlso Me.DeathDateTo IsNot Nothing Then
                    listing &= delimiter & "Death date between " & CDate(Me.DeathDateFrom).ToShortDateString & " and " & CDate(Me.DeathDateTo).ToShortDateString
                    delimiter = "; "
                ElseIf Me.DeathDateFrom IsNot Nothing Then
                    listing &= delimiter & "Death date after " & CDate(Me.DeathDateFrom).ToShortDateString
                    delimiter = "; "
                ElseIf Me.DeathDateTo IsNot Nothing Then
                    listing &= delimiter & "Death date before " & CDate(Me.DeathDateTo).ToShortDateString
                    delimiter = "; "
                End If

                If Me.IncludeSSN Then
                    listing &= delimiter & "Showing SSN"
                    delimiter = "; "
                Else
                    listing &= delimiter & "Suppressing SSN"
                    delimiter = "; "
                End If
            End If

            If Me.RecordDateFrom IsNot Nothing AndAlso Me.RecordDateTo IsNot Nothing Then
                listing &= delimiter & "Record date between " & CDate(Me.RecordDateFrom).ToShortDateString & " and " & CDate(Me.RecordDateTo).ToShortDateString
                delimiter = "; "
            ElseIf Me.RecordDateFrom IsNot Nothing Then
                listing &= delimiter & "Record date after " & CDate(Me.RecordDateFrom).ToShortDateString
                delimiter = "; "
            ElseIf Me.RecordDateTo IsNot Nothing Then
                listing &= delimiter & "Record date before " & CDate(Me.RecordDateTo).ToShortDateString
                delimiter = "; "
            End If

            ' Document numbers are shown exactly as entered, with no trimming or numeric
            ' comparison.
            If Not String.IsNullOrWhiteSpace(Me.DocumentNumberFrom) AndAlso Not String.IsNullOrWhiteSpace(Me.DocumentNumberTo) Then
                listing &= delimiter & "Document number between " & Me.DocumentNumberFrom & " and " & Me.DocumentNumberTo
                delimiter = "; "
            ElseIf Not String.IsNullOrWhiteSpace(Me.DocumentNumberFrom) Then
                listing &= delimiter & "Document number after " & Me.DocumentNumberFrom
                delimiter = "; "
            ElseIf Not String.IsNullOrWhiteSpace(Me.DocumentNumberTo) Then
                listing &= delimiter & "Document number before " & Me.DocumentNumberTo
                delimiter = "; "
            End If

            ' SortType is not checked against RecordType, so death-date ordering is still listed
            ' for BirthOnly.
            If Me.SortType = SortTypes.DocumentNumber Then
                listing &= delimiter & "Order by document number"
                delimiter = "; "
            ElseIf Me.SortType = SortTypes.BirthDate Then
                listing &= delimiter & "Order by birth date"
                delimiter = "; "
            ElseIf Me.SortType = SortTypes.DeathDate Then
                listing &= delimiter & "Order by death date"
                delimiter = "; "
            ElseIf Me.SortType = SortTypes.LastNameAlphabetical Then
                listing &= delimiter & "Order by last name"
                delimiter = "; "
            End If

            Return listing
        End Function

        ''' <summary>
        ''' Only BirthOnly and DeathOnly get their own titles; Both, or any other value, falls
        ''' through to the combined title.
        ''' </summary>
        Public Function GetTitle() As String
            If Me.RecordType = RecordTypes.BirthOnly Then
                Return "Birth Records Report"
            ElseIf Me.RecordType = RecordTypes.DeathOnly Then
                Return "Death Records Report"
            Else
                Return "Birth and Death Records Report"
            End If
        End Function

    End Class

End Namespace
