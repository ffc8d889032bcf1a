' Splits a free-text "city state zip" value into city, state and zip for documents, receipts and
' party addresses. Each parser splits the value on spaces and reads it from the end: the last
' token is the zip, the one before it is the state, and the rest joined together is the city, with
' compass words after the first token moved onto the state. Values longer than their target
' lengths (city 50, state 2, zip 10) are recorded in the results' TruncatedFields and clipped. A
' state longer than two characters is first looked up by name through _utilitiesDal to get its
' abbreviation. Receipt return and customer addresses share _ParseReceiptCityStateZip through
' ByRef outputs, while the document and party parsers repeat the same steps inline, and city and
' state are uppercased when the shared AllCaps setting is on.
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.DAL
Imports ExpEval
Imports Microsoft.VisualBasic.FileIO
Imports MoreLinq

Partial Public Class DataIntegrationProcessor

#Region "Fields"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills the document's return city, state and zip. Example: "Springfield,IL 62704" becomes
    ''' "Springfield, IL 62704", giving tokens "Springfield,", "IL" and "62704", so the zip is
    ''' 62704, the state is IL and the city is "Springfield".
    ''' </summary>
    Private Sub _ParseDocumentReturnToAddress(mappedField As DataIntegrationWizardMappedField, fieldValue As String, document As DocumentEntity, results As DataIntegrationWorkerReadFileResults)
        ' A space is added after every comma and one level of double spaces is collapsed, so a
        ' comma with no space after it still splits. Blank tokens from repeated spaces are dropped.
        Dim addressParts As String() = fieldValue.Replace(",", ", ").Replace("  ", " ").Split(" ").ToList.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).ToArray()

        ' With fewer than three tokens the method exits before any document field is set, and no
        ' truncation is recorded.
        If addressParts.Length < 3 Then
            Exit Sub
        End If

        Dim zipCode As String = addressParts(addressParts.Count - 1).Trim()

        ' Hyphens are removed before the numeric test so a ZIP+4 such as "62704-1234" counts as a
        ' zip.
        If Not IsNumeric(zipCode.Replace("-", String.Empty)) Then
            ' A token that starts with five digits, such as "62704A", is kept as the zip and cut
            ' down further below.
            If zipCode.Length >= 5 AndAlso IsNumeric(zipCode.Substring(0, 5)) Then
                zipCode = zipCode
            Else
                ' Otherwise the last token is not a zip. An empty entry is appended so the real
                ' last token moves into the state slot (Count - 2) and the loop still stops before
                ' it. Example: "San Antonio, Texas" gives state "Texas", city "San Antonio" and an
                ' empty zip.
                Dim partsList As List(Of String) = addressParts.ToList
                partsList.Add(String.Empty)
                addressParts = partsList.ToArray()
                zipCode = String.Empty
            End If
        End If

        Dim state As String = addressParts(addressParts.Count - 2).TrimEnd(","c).Trim
        Dim i As Integer = 0
        Dim city As String = String.Empty
        ' Walks every token before the state. A compass word at any index but 0 is put in front of
        ' the state instead of the city, so "Fargo North Dakota 58102" gives state "North Dakota"
        ' and city "Fargo", while a leading "West" stays in the city.
        While i < addressParts.Count - 2
            If i <> 0 AndAlso (addressParts(i).Trim().Equals("north", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("south", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("east", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("west", StringComparison.OrdinalIgnoreCase)) Then
                state = String.Format("{0} {1}", addressParts(i).Trim(), state)
            Else
                ' Each token is added with a leading space, which is removed below. Only the comma
                ' at the very end of the joined city is stripped; commas inside it stay.
                city = String.Format("{0} {1}", city, addressParts(i).Trim())
            End If

            i += 1
        End While

        city = city.TrimEnd(","c).Trim()

        ' The full city is recorded before it is clipped to 50 characters.
        If city.Length > 50 Then
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = city, .Indentifier = "Return to Address (City)", .MaxLength = 50, .DocumentNumber = document.DocumentNumber})
            city = city.Substring(0, 50)
        End If

        state = state.Trim()

        ' Values of two characters or fewer are used as given. A longer value is treated as a
        ' state name and replaced by the abbreviation found for it. If no state is found, the
        ' value is recorded and cut to its first two characters, e.g. "Ontario" becomes "On".
        If state.Length > 2 Then
            Dim stateEntity As StateEntity = Me._utilitiesDal.Value.GetStateEntity(New StateCriteria With {.StateName = state})

            If stateEntity IsNot Nothing Then
                state = stateEntity.Abbreviation
            Else
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = state, .Indentifier = "Return to Address (State)", .MaxLength = 2, .DocumentNumber = document.DocumentNumber})
                state = state.Substring(0, 2)
            End If
        End If

        zipCode = zipCode.Trim()

        ' Over ten characters, the whole original fieldValue is recorded, not just the zip, and
        ' the zip is clipped to 10.
        If zipCode.Length > 10 Then
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = fieldValue, .Indentifier = "Return to Address (Zip Code)", .MaxLength = 10, .DocumentNumber = document.DocumentNumber})
            zipCode = zipCode.Substring(0, 10)
        ElseIf zipCode.Length >= 5 AndAlso (zipCode.Length <> 10 AndAlso Not IsNumeric(zipCode)) Then
            If IsNumeric(zipCode.Substring(0, 5)) Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = zipCode, .Indentifier = "Return to Address (Zip Code)", .MaxLength = 10, .DocumentNumber = document.DocumentNumber})
                zipCode = zipCode.Substring(0, 5)
            End If
        End If

        ' AllCaps applies to city and state only; the zip is only trimmed.
        document.ReturnCity = If(Me._wizardData.SharedSettingsPage1.AllCaps, city.Trim().ToUpper(), city.Trim())
        document.ReturnState = If(Me._wizardData.SharedSettingsPage1.AllCaps, state.Trim().ToUpper(), state.Trim())
        document.ReturnZip = zipCode.Trim()
    End Sub

    ''' <summary>
    ''' Delegates parsing to _ParseReceiptCityStateZip. Because the locals start empty, a value with
    ''' fewer than three tokens sets the receipt's return city, state and zip to empty strings
    ''' rather than leaving them as they were.
    ''' </summary>
    Private Sub _ParseReceiptReturnToAddress(mappedField As DataIntegrationWizardMappedField, fieldValue As String, receipt As ReceiptEntity, results As DataIntegrationWorkerCreateReceiptResults, documentNumber As String)
        Dim zipCode As String = String.Empty
        Dim state As String = String.Empty
        Dim city As String = String.Empty

        Me._ParseReceiptCityStateZip(fieldValue, zipCode, state, city, results, mappedField, documentNumber)

        receipt.ReturnCity = If(Me._wizardData.SharedSettingsPage1.AllCaps, city.Trim().ToUpper(), city.Trim())
        receipt.ReturnState = If(Me._wizardData.SharedSettingsPage1.AllCaps, state.Trim().ToUpper(), state.Trim())
        receipt.ReturnZip = zipCode.Trim()
    End Sub

    ''' <summary>
    ''' Same flow as the return address but writes the customer fields. Truncation entries still
    ''' carry the helper's fixed "Return to Address" labels.
    ''' </summary>
    Private Sub _ParseReceiptCustomerAddress(mappedField As DataIntegrationWizardMappedField, fieldValue As String, receipt As ReceiptEntity, results As DataIntegrationWorkerCreateReceiptResults, documentNumber As String)
        Dim zipCode As String = String.Empty
        Dim state As String = String.Empty
        Dim city As String = String.Empty

        Me._ParseReceiptCityStateZip(fieldValue, zipCode, state, city, results, mappedField, documentNumber)

        receipt.CustomerCity = If(Me._wizardData.SharedSettingsPage1.AllCaps, city.Trim().ToUpper(), city.Trim())
        receipt.CustomerState = If(Me._wizardData.SharedSettingsPage1.AllCaps, state.Trim().ToUpper(), state.Trim())
        receipt.CustomerZip = zipCode.Trim()
    End Sub

    ''' <summary>
    ''' Same parsing as the document method, but the results go out through ByRef zipCode, state and
    ''' city, and the document number comes in as a separate argument. On an early exit the outputs
    ''' keep whatever values the caller passed in.
    ''' </summary>
    Private Sub _ParseReceiptCityStateZip(fieldValue As String, ByRef zipCode As String, ByRef state As String, ByRef city As String, results As DataIntegrationWorkerCreateReceiptResults, mappedField As DataIntegrationWizardMappedField, documentNumber As String)
        Dim addressParts As String() = fieldValue.Replace(",", ", ").Replace("  ", " ").Split(" ").ToList.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).ToArray()

        If addressParts.Length < 3 Then
            Exit Sub
        End If

        zipCode = addressParts(addressParts.Count - 1).Trim()

        ' Same zip test as the document parser. A token with no five-digit start is treated as the
        ' state, and an empty slot is appended to take the zip's place.
        If Not IsNumeric(zipCode.Replace("-", String.Empty)) Then
            If zipCode.Length >= 5 AndAlso IsNumeric(zipCode.Substring(0, 5)) Then
                zipCode = zipCode
            Else
                Dim partsList As List(Of String) = addressParts.ToList
                partsList.Add(String.Empty)
                addressParts = partsList.ToArray()
                zipCode = String.Empty
            End If
        End If

        state = addressParts(addressParts.Count - 2).TrimEnd(","c).Trim
        Dim i As Integer = 0
        city = String.Empty
        ' The same compass-word rule as the document parser decides which tokens join the state
        ' and which join the city.
        While i < addressParts.Count - 2
            If i <> 0 AndAlso (addressParts(i).Trim().Equals("north", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("south", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("east", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("west", StringComparison.OrdinalIgnoreCase)) Then
                state = String.Format("{0} {1}", addressParts(i).Trim(), state)
            Else
                city = String.Format("{0} {1}", city, addressParts(i).Trim())
            End If

            i += 1
        End While

        city = city.TrimEnd(","c).Trim()

        If city.Length > 50 Then
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = city, .Indentifier = "Return to Address (City)", .MaxLength = 50, .DocumentNumber = documentNumber})
            city = city.Substring(0, 50)
        End If

        state = state.Trim()

        ' A state name is resolved to its abbreviation through GetStateEntity. If no match is
        ' found, the name is recorded and clipped to two characters.
        If state.Length > 2 Then
            Dim stateEntity As StateEntity = Me._utilitiesDal.Value.GetStateEntity(New StateCriteria With {.StateName = state})

            If stateEntity IsNot Nothing Then
                state = stateEntity.Abbreviation
            Else
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = state, .Indentifier = "Return to Address (State)", .MaxLength = 2, .DocumentNumber = documentNumber})
                state = state.Substring(0, 2)
            End If
        End If

        zipCode = zipCode.Trim()

        ' The same zip length limits and five-digit cut as the document parser apply here, and the
        ' truncation entries carry the receipt's document number.
        If zipCode.Length > 10 Then
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = fieldValue, .Indentifier = "Return to Address (Zip Code)", .MaxLength = 10, .DocumentNumber = documentNumber})
            zipCode = zipCode.Substring(0, 10)
        ElseIf zipCode.Length >= 5 AndAlso (zipCode.Length <> 10 AndAlso Not IsNumeric(zipCode)) Then
            If IsNumeric(zipCode.Substring(0, 5)) Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = zipCode, .Indentifier = "Return to Address (Zip Code)", .MaxLength = 10, .DocumentNumber = documentNumber})
                zipCode = zipCode.Substring(0, 5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses a party's city, state and zip. A ByRef address object is created if the caller passes
    ''' Nothing, and shouldAddParty tells the caller that the value held enough tokens to use.
    ''' Truncation labels name both partyDescription and party.PartyName.
    ''' </summary>
    Private Sub _ParsePartyAddress(mappedField As DataIntegrationWizardMappedField,
                                   fieldValue As String,
                                   document As DataIntegrationWizardDocument,
                                   results As DataIntegrationWorkerReadFileResults,
                                   ByRef partyAddress As PartyAddressEntity,
                                   party As PartyEntity,
                                   ByRef shouldAddParty As Boolean,
                                   partyDescription As String)
        Dim addressParts As String() = fieldValue.Replace(",", ", ").Replace("  ", " ").Split(" ").ToList.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).ToArray()

        If addressParts.Length < 3 Then
            Exit Sub
        End If

        ' Set as soon as there are three tokens, before any further checks. A shorter value leaves
        ' both shouldAddParty and partyAddress as the caller passed them.
        shouldAddParty = True
        Dim zipCode As String = addressParts(addressParts.Count - 1).Trim()

        If Not IsNumeric(zipCode.Replace("-", String.Empty)) Then
            If zipCode.Length >= 5 AndAlso IsNumeric(zipCode.Substring(0, 5)) Then
                zipCode = zipCode
            Else
                Dim partsList As List(Of String) = addressParts.ToList
                partsList.Add(String.Empty)
                addressParts = partsList.ToArray()
                zipCode = String.Empty
            End If
        End If

        Dim state As String = addressParts(addressParts.Count - 2).TrimEnd(","c).Trim
        Dim i As Integer = 0
        Dim city As String = String.Empty
        While i < addressParts.Count - 2
            If i <> 0 AndAlso (addressParts(i).Trim().Equals("north", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("south", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("east", StringComparison.OrdinalIgnoreCase) OrElse addressParts(i).Trim().Equals("west", StringComparison.OrdinalIgnoreCase)) Then
                state = String.Format("{0} {1}", addressParts(i).Trim(), state)
            Else
                city = String.Format("{0} {1}", city, addressParts(i).Trim())
            End If

            i += 1
        End While

        ' Created only after the token count check, so a short value never produces an address
        ' object.
        If partyAddress Is Nothing Then
            partyAddress = New PartyAddressEntity
        End If

        city = city.TrimEnd(","c).Trim()

        If city.Length > 50 Then
            ' The label takes the form "{partyDescription} Address (City): {party name}" so each
            ' entry can be traced to its party.
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = city, .Indentifier = String.Format("{0} Address (City): {1}", partyDescription, party.PartyName), .MaxLength = 50, .DocumentNumber = document.DocumentNumber})
            city = city.Substring(0, 50)
        End If

        state = state.Trim()

        ' A state name is resolved to its abbreviation as in the other parsers. An unmatched name
        ' is recorded under the party label and clipped to two characters.
        If state.Length > 2 Then
            Dim stateEntity As StateEntity = Me._utilitiesDal.Value.GetStateEntity(New StateCriteria With {.StateName = state})

            If stateEntity IsNot Nothing Then
                state = stateEntity.Abbreviation
            Else
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = state, .Indentifier = String.Format("{0} Address (State): {1}", partyDescription, party.PartyName), .MaxLength = 2, .DocumentNumber = document.DocumentNumber})
                state = state.Substring(0, 2)
            End If
        End If

        zipCode = zipCode.Trim()

        ' The same zip length limits apply as in the other parsers, but with the party-specific
        ' labels.
        If zipCode.Length > 10 Then
            results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = fieldValue, .Indentifier = String.Format("{0} Address (Zip Code): {1}", partyDescription, party.PartyName), .MaxLength = 10, .DocumentNumber = document.DocumentNumber})
            zipCode = zipCode.Substring(0, 10)
        ElseIf zipCode.Length >= 5 AndAlso (zipCode.Length <> 10 AndAlso Not IsNumeric(zipCode)) Then
            If IsNumeric(zipCode.Substring(0, 5)) Then
                results.TruncatedFields.Add(New DataIntegrationWizardTruncatedField With {.MelriBexField = mappedField.MappedMelriBexField.Field, .FieldValue = zipCode, .Indentifier = String.Format("{0} Address (Zip Code): {1}", partyDescription, party.PartyName), .MaxLength = 10, .DocumentNumber = document.DocumentNumber})
                zipCode = zipCode.Substring(0, 5)
            End If
        End If

        ' The values are written to the address object, which reaches the caller through the ByRef
        ' parameter.
        partyAddress.City = If(Me._wizardData.SharedSettingsPage1.AllCaps, city.Trim().ToUpper(), city.Trim())
        partyAddress.State = If(Me._wizardData.SharedSettingsPage1.AllCaps, state.Trim().ToUpper(), state.Trim())
        partyAddress.ZipCode = zipCode.Trim()
    End Sub

#End Region

End Class
