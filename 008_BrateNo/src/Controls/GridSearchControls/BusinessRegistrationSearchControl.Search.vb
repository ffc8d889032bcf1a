Namespace BrateNo.Controls.GridSearchControls
    Partial Class BusinessRegistrationSearchControl

        ''' <summary>
        ''' The registrations matching every criterion the bar gives (blank text, empty dates and the
        ''' blank instrument are none), ordered by business name. A document number alone is that
        ''' number; with a To number it is the range. The owner names match any owner of the
        ''' registration. They come as the BusinessRegistrationBindings the bar hands on to its grid.
        ''' </summary>
        Private Function _SearchLicenses(criteria As Data.Criteria.BusinessRegistrationSearchCriteria) As List(Of BusinessRegistration)
            ' Every Where below only adds to the query; nothing runs until ToList, so all the
            ' filters become one database query. That call must stay inside this Using, because
            ' the context is disposed when the block ends.
            Using db As New ServerDataDC
                Dim documents As IQueryable(Of Document) = db.Documents
                ' The entered numbers are padded to 20 characters with leading zeros before being
                ' compared with DocNumberPadded. For the range From "9" To "12", the comparison
                ' runs from "000…09" to "000…12". As unpadded strings "9" sorts after "12", so
                ' that range would find nothing.
                If Not String.IsNullOrWhiteSpace(criteria.DocNumberFrom) Then
                    If String.IsNullOrWhiteSpace(criteria.DocNumberTo) Then
                        documents = documents.Where(Function(d) d.DocNumberPadded = criteria.DocNumberFrom.Trim.PadLeft(20, "0"c))
                    Else
                        documents = documents.Where(Function(d) d.DocNumberPadded >= criteria.DocNumberFrom.Trim.PadLeft(20, "0"c))
                    End If
                End If
                ' The To bound applies on its own as well, so a To number with no From finds every
                ' document up to it.
                If Not String.IsNullOrWhiteSpace(criteria.DocNumberTo) Then
                    documents = documents.Where(Function(d) d.DocNumberPadded <= criteria.DocNumberTo.Trim.PadLeft(20, "0"c))
                End If
                ' Both record-date bounds are inclusive and compare the whole RecordDateTime value
                ' as given.
                If criteria.RecordDateFrom.HasValue Then
                    documents = documents.Where(Function(d) d.RecordDateTime >= criteria.RecordDateFrom.Value)
                End If
                If criteria.RecordDateTo.HasValue Then
                    documents = documents.Where(Function(d) d.RecordDateTime <= criteria.RecordDateTo.Value)
                End If

                ' The document filters reach the registrations only through this subquery on
                ' DocID. DocID is cast to Integer? so the subquery's element type matches
                ' registration.DocID.
                Dim registrations As IQueryable(Of BusinessRegistration) = From registration In db.BusinessRegistrations
                                                                           Where (From d In documents Select CType(d.DocID, Integer?)).Contains(registration.DocID)

                ' An InstrumentID of 0 or less means no instrument was chosen. Otherwise a
                ' registration matches when its document has any DocInstruments row for that
                ' instrument.
                If criteria.InstrumentID > 0 Then
                    registrations = From registration In registrations
                                    Where (From di In db.DocInstruments Where di.InstrumentID = criteria.InstrumentID Select CType(di.DocID, Integer?)).Contains(registration.DocID)
                End If

                ' Both names filter the same owner row, so when both are given one owner must
                ' match both. WhereText skips a blank name, so one name alone filters on that name
                ' only.
                If Not String.IsNullOrWhiteSpace(criteria.OwnerFirstName) OrElse Not String.IsNullOrWhiteSpace(criteria.OwnerLastName) Then
                    Dim owners As IQueryable(Of BusinessRegistrationOwner) = db.BusinessRegistrationOwners
                    owners = owners.WhereText(Function(o) o.OwnerFirstName, criteria.OwnerFirstName, criteria.OwnerFirstNameTypeSearch)
                    owners = owners.WhereText(Function(o) o.OwnerLastName, criteria.OwnerLastName, criteria.OwnerLastNameTypeSearch)
                    registrations = From registration In registrations
                                    Where (From o In owners Select o.BusinessRegistrationID).Contains(registration.BusinessRegistrationID)
                End If

                registrations = registrations.WhereText(Function(r) r.BusinessName, criteria.BusinessName, criteria.BusinessNameTypeSearch)
                registrations = registrations.WhereText(Function(r) r.BusinessAddress, criteria.BusinessAddress, criteria.BusinessAddressTypSearch)
                ' The phone number has no search type on the bar and always matches as Contains.
                registrations = registrations.WhereText(Function(r) r.Phone, criteria.BusinessPhone, SearchEnums.StringSearchTypes.Contains)

                ' Only the From dates are applied, as inclusive lower bounds on the expiration and
                ' dissolution dates.
                If criteria.ExpireDateFrom.HasValue Then
                    registrations = registrations.Where(Function(r) r.ExpirationDate >= criteria.ExpireDateFrom.Value)
                End If
                If criteria.DissolutionDateFrom.HasValue Then
                    registrations = registrations.Where(Function(r) r.DissolutionDate >= criteria.DissolutionDateFrom.Value)
                End If

                Return New BusinessRegistrationBindings(registrations.OrderBy(Function(r) r.BusinessName).ToList())
            End Using
        End Function

    End Class
End Namespace
