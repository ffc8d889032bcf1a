Imports BrateNo.Data.Criteria

Namespace BrateNo.Controls.GridSearchControls
    Partial Class ConcealedLicenseSearchControl

        ''' <summary>
        ''' The licences matching every criterion the bar gives (blank text, empty dates, the blank
        ''' instrument and the blank status "0" are none), ordered by last and first name. A document
        ''' number alone is that number; with a To number it is the range.
        ''' </summary>
        Private Function SearchLicenses(criteria As ConcealedLicenseSearchCriteria) As List(Of ConcealedPistolLicense)
            ' As with the other search bars, the filters are composed as an IQueryable and run as
            ' one query at the ToList inside this Using.
            Using db As New ServerDataDC
                Dim documents As IQueryable(Of Document) = db.Documents
                ' The number is padded with leading zeros to 20 characters to match
                ' DocNumberPadded. A From number alone is an exact match, and with a To number it
                ' becomes the lower bound.
                If Not String.IsNullOrWhiteSpace(criteria.DocNumberFrom) Then
                    If String.IsNullOrWhiteSpace(criteria.DocNumberTo) Then
                        documents = documents.Where(Function(d) d.DocNumberPadded = criteria.DocNumberFrom.Trim.PadLeft(20, "0"c))
                    Else
                        documents = documents.Where(Function(d) d.DocNumberPadded >= criteria.DocNumberFrom.Trim.PadLeft(20, "0"c))
                    End If
                End If
                ' A To number alone is an upper bound with no lower one.
                If Not String.IsNullOrWhiteSpace(criteria.DocNumberTo) Then
                    documents = documents.Where(Function(d) d.DocNumberPadded <= criteria.DocNumberTo.Trim.PadLeft(20, "0"c))
                End If
                If criteria.RecordDateFrom.HasValue Then
                    documents = documents.Where(Function(d) d.RecordDateTime >= criteria.RecordDateFrom.Value)
                End If
                If criteria.RecordDateTo.HasValue Then
                    documents = documents.Where(Function(d) d.RecordDateTime <= criteria.RecordDateTo.Value)
                End If

                ' The licences are restricted to the filtered documents through DocID, cast to
                ' Integer? to match license.DocID.
                Dim licenses As IQueryable(Of ConcealedPistolLicense) = From license In db.ConcealedPistolLicenses
                                                                        Where (From d In documents Select CType(d.DocID, Integer?)).Contains(license.DocID)

                ' An InstrumentId of 0 or less means no instrument filter.
                If criteria.InstrumentId > 0 Then
                    licenses = From license In licenses
                               Where (From di In db.DocInstruments Where di.InstrumentID = criteria.InstrumentId Select CType(di.DocID, Integer?)).Contains(license.DocID)
                End If

                Dim status As Integer
                ' Status arrives as text. Non-numeric text, "0" or a negative number leaves the
                ' status unfiltered. For example, "3" keeps only licences with Status 3.
                If Integer.TryParse(criteria.Status, status) AndAlso status > 0 Then
                    licenses = licenses.Where(Function(l) l.Status = status)
                End If

                ' Each name and the permit number use their own search type, and a blank box adds
                ' no filter.
                licenses = licenses.WhereText(Function(l) l.FirstName, criteria.FirstName, criteria.FirstNameSearchType)
                licenses = licenses.WhereText(Function(l) l.MiddleName, criteria.MiddleName, criteria.MiddleNameSearchType)
                licenses = licenses.WhereText(Function(l) l.LastName, criteria.LastName, criteria.LastNameSearchType)
                licenses = licenses.WhereText(Function(l) l.PermitNumber, criteria.PermitNumber, criteria.PermitNumberSearchType)

                ' Each of these dates is only an inclusive lower bound; no To date is applied.
                If criteria.IssueDateFrom.HasValue Then
                    licenses = licenses.Where(Function(l) l.IssueDate >= criteria.IssueDateFrom.Value)
                End If
                If criteria.BirthDateFrom.HasValue Then
                    licenses = licenses.Where(Function(l) l.BirthDate >= criteria.BirthDateFrom.Value)
                End If
                If criteria.ExpireDateFrom.HasValue Then
                    licenses = licenses.Where(Function(l) l.ExpirationDate >= criteria.ExpireDateFrom.Value)
                End If
                If criteria.GunBoardDateFrom.HasValue Then
                    licenses = licenses.Where(Function(l) l.GunBoardDate >= criteria.GunBoardDateFrom.Value)
                End If

                ' Sorting by last name and then first name keeps people with the same surname
                ' together.
                Return licenses.OrderBy(Function(l) l.LastName).ThenBy(Function(l) l.FirstName).ToList()
            End Using
        End Function

    End Class
End Namespace
