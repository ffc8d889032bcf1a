' Maps each wizard field to the name of the table it belongs to, the entity type that holds that
' table's rows, and the property on that entity that receives the value.
' _GetMelriBexTableNameForField and _GetPropertyFieldName both switch on the same field enum, and
' several cases depend on _wizardData.Step1Choice, so the same field can land in a different table
' or property depending on which screen was chosen in the wizard's first step. _GetObjectType
' works from a mapped field's stored TableName, not from the enum, and recognises only part of the
' table names the first method can return. An empty string or Nothing means there is no mapping.
Imports System.Data.SqlClient
Imports BrateNo.Common.Data
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Models
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports System.Data.Entity

Partial Public Class DataIntegrationProcessor

#Region "Utility functions"
    ''' <summary>
    ''' Returns the destination table name for a wizard field, or String.Empty when the field has no
    ''' table. Most fields map to a fixed table, but the return, loan, legal-type, township/range,
    ''' customer and subdivision-number fields consult _wizardData.Step1Choice. That value therefore
    ''' has to be set before this is called, and the result must be read together with
    ''' _GetPropertyFieldName, which makes the same screen-based choices for the property name.
    ''' </summary>
    Private Function _GetMelriBexTableNameForField(field As DataIntegrationWizardMelriBexFields) As String
        Select Case field
            ' Core document fields. DateRecorded, DocumentDateRecorded and RecordedYear all end up
            ' in the same DateRecorded property (see _GetPropertyFieldName), so they only differ
            ' in how the caller treats them.
            Case DataIntegrationWizardMelriBexFields.DocumentNumber,
                DataIntegrationWizardMelriBexFields.DateRecorded,
                    DataIntegrationWizardMelriBexFields.Book,
                    DataIntegrationWizardMelriBexFields.Notes,
                    DataIntegrationWizardMelriBexFields.Page,
                    DataIntegrationWizardMelriBexFields.Comments,
                    DataIntegrationWizardMelriBexFields.StatusCode,
                    DataIntegrationWizardMelriBexFields.ReceiptNumber,
                    DataIntegrationWizardMelriBexFields.TransDate,
                    DataIntegrationWizardMelriBexFields.DocumentId,
                    DataIntegrationWizardMelriBexFields.DocumentDateRecorded,
                    DataIntegrationWizardMelriBexFields.RecordedYear,
                    DataIntegrationWizardMelriBexFields.EffectiveDate
                Return "Documents"
            Case DataIntegrationWizardMelriBexFields.ReturnName,
                DataIntegrationWizardMelriBexFields.ReturnAddressLine1,
                    DataIntegrationWizardMelriBexFields.ReturnAddressLine2,
                    DataIntegrationWizardMelriBexFields.ReturnCity,
                    DataIntegrationWizardMelriBexFields.ReturnState,
                    DataIntegrationWizardMelriBexFields.ReturnZip,
                    DataIntegrationWizardMelriBexFields.ReturnCountry
                ' On the receipt screen the return-address fields are stored on the receipt row.
                ' From every other screen they fall back to the document, so ReturnCity imported
                ' from the document screen gives "Documents".
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "Receipts"
                Return "Documents"
            Case DataIntegrationWizardMelriBexFields.InstrumentNumber,
                DataIntegrationWizardMelriBexFields.InstrumentNotes,
                DataIntegrationWizardMelriBexFields.InstrumentRecorded
                ' Instrument number, notes and recorded fields go to DocInstruments. The
                ' instrument name, code and class fields below go to Instruments instead.
                ' _GetObjectType resolves both tables to the same DocumentInstrumentEntity type.
                Return "DocInstruments"
            Case DataIntegrationWizardMelriBexFields.LegalBlock,
                DataIntegrationWizardMelriBexFields.LegalLot,
                DataIntegrationWizardMelriBexFields.LegalNotes,
                DataIntegrationWizardMelriBexFields.LegalSection,
                DataIntegrationWizardMelriBexFields.LegalSubSection,
                DataIntegrationWizardMelriBexFields.LegalTract,
                DataIntegrationWizardMelriBexFields.LegalMap,
                DataIntegrationWizardMelriBexFields.LegalQuadrant
                Return "Legals"
            ' City maps to Cities, and its property name becomes "CityName", the same property
            ' CityName itself maps to.
            Case DataIntegrationWizardMelriBexFields.City
                Return "Cities"
            Case DataIntegrationWizardMelriBexFields.PartyName,
                DataIntegrationWizardMelriBexFields.RelatedPartyName,
                DataIntegrationWizardMelriBexFields.FullNameGrantor,
                DataIntegrationWizardMelriBexFields.FullNameGrantee
                ' All four name variants land in the Parties table and in the single PartyName
                ' property, so grantor and grantee names are not told apart here.
                Return "Parties"
            Case DataIntegrationWizardMelriBexFields.InstrumentName,
                DataIntegrationWizardMelriBexFields.InstrumentCode,
                DataIntegrationWizardMelriBexFields.InstrumentClass,
                DataIntegrationWizardMelriBexFields.PartiesInstrumentName,
                DataIntegrationWizardMelriBexFields.InstrumentNameType,
                DataIntegrationWizardMelriBexFields.InstrumentNameParty,
                DataIntegrationWizardMelriBexFields.InstrumentNameName,
                DataIntegrationWizardMelriBexFields.InstrumentNameNamePart,
                DataIntegrationWizardMelriBexFields.InstrumentNameFirst,
                DataIntegrationWizardMelriBexFields.InstrumentNameMiddle,
                DataIntegrationWizardMelriBexFields.InstrumentNameLast,
                DataIntegrationWizardMelriBexFields.InstrumentNameSuffix,
                DataIntegrationWizardMelriBexFields.InstrumentNameCompany,
                DataIntegrationWizardMelriBexFields.InstrumentFrom,
                DataIntegrationWizardMelriBexFields.InstrumentFromFirst,
                DataIntegrationWizardMelriBexFields.InstrumentFromMiddle,
                DataIntegrationWizardMelriBexFields.InstrumentFromLast,
                DataIntegrationWizardMelriBexFields.InstrumentFromSuffix,
                DataIntegrationWizardMelriBexFields.InstrumentFromCompany,
                DataIntegrationWizardMelriBexFields.InstrumentTo,
                DataIntegrationWizardMelriBexFields.InstrumentToFirst,
                DataIntegrationWizardMelriBexFields.InstrumentToMiddle,
                DataIntegrationWizardMelriBexFields.InstrumentToLast,
                DataIntegrationWizardMelriBexFields.InstrumentToSuffix,
                DataIntegrationWizardMelriBexFields.InstrumentToCompany,
                DataIntegrationWizardMelriBexFields.GrantorType,
                DataIntegrationWizardMelriBexFields.GranteeType
                ' Instrument name parts and grantor/grantee types all belong to Instruments. Most
                ' keep their enum name as the property name. InstrumentName becomes "Name" and
                ' InstrumentCode becomes "Code".
                Return "Instruments"
            Case DataIntegrationWizardMelriBexFields.SubdivisionName,
                DataIntegrationWizardMelriBexFields.SubdivisionID,
                DataIntegrationWizardMelriBexFields.State,
                DataIntegrationWizardMelriBexFields.SubdivisionDescription
                ' State is grouped with the subdivision fields and always maps to Subdivisions,
                ' whatever screen is chosen. Customer and party state fields have their own cases.
                Return "Subdivisions"
            Case DataIntegrationWizardMelriBexFields.LoanAmount
                ' Three-way choice, e.g. LoanAmount from the receipt screen goes to
                ' "ReceiptItems", from the instrument screen to "Instruments", and from the
                ' document or any other screen to "DocInstruments". The property name stays
                ' "LoanAmount" in every case.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DecInstrumentScreen Then
                    Return "Instruments"
                ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then
                    Return "ReceiptItems"
                Else
                    Return "DocInstruments"
                End If
            Case DataIntegrationWizardMelriBexFields.LegalType
                ' LegalType follows the screen: Cities or Subdivisions when importing those lists,
                ' otherwise Legals. _GetObjectType resolves all three to the same Legal POCO type.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CitiesScreen Then
                    Return "Cities"
                ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SubdivisionScreen Then
                    Return "Subdivisions"
                Else
                    Return "Legals"
                End If
            Case DataIntegrationWizardMelriBexFields.CityName
                Return "Cities"
            Case DataIntegrationWizardMelriBexFields.TownshipRangeSectionAbbreviation,
                DataIntegrationWizardMelriBexFields.Township,
                DataIntegrationWizardMelriBexFields.Range
                ' The abbreviation, township and range fields fill the TRS table only on the
                ' township/range/section screen. Elsewhere they are treated as parts of a legal
                ' description.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.TownshipRangeSectionScreen Then
                    Return "TRS"
                Else
                    Return "Legals"
                End If
            Case DataIntegrationWizardMelriBexFields.TownshipRangeSectionID,
                DataIntegrationWizardMelriBexFields.Modified,
                DataIntegrationWizardMelriBexFields.Archive
                ' These three always go to TRS regardless of screen. _GetObjectType has no branch
                ' for "trs", so a mapped field whose TableName is TRS gets Nothing from it.
                Return "TRS"
            Case DataIntegrationWizardMelriBexFields.CustomerPhone,
                DataIntegrationWizardMelriBexFields.CustomerFax,
                DataIntegrationWizardMelriBexFields.CustomerIsActive
                ' Phone, fax and active flag exist only on the customer table. Their property
                ' names are shortened to Phone, Fax and IsActive.
                Return "Customers"
            Case DataIntegrationWizardMelriBexFields.CustomerName
                ' On the receipt screen the customer name is copied onto the receipt row and its
                ' property becomes "CustomerName". Otherwise it goes to Customers as "Name".
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then
                    Return "Receipts"
                Else
                    Return "Customers"
                End If
            Case DataIntegrationWizardMelriBexFields.CustomerAddressLine1,
                DataIntegrationWizardMelriBexFields.CustomerAddressLine2,
                DataIntegrationWizardMelriBexFields.CustomerCity,
                DataIntegrationWizardMelriBexFields.CustomerState,
                DataIntegrationWizardMelriBexFields.CustomerZip,
                DataIntegrationWizardMelriBexFields.CustomerAttention
                ' Customer address fields have a table only on the receipt or customer screen. On
                ' any other screen they yield String.Empty, which is the same result as an unknown
                ' field.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then
                    Return "Receipts"
                ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CustomerScreen Then
                    Return "Customers"
                Else
                    Return String.Empty
                End If
            Case DataIntegrationWizardMelriBexFields.RealEstate
                ' RealEstate maps to "AssessorNumbers". _GetObjectType matches this name ignoring
                ' case against "assessorNumbers".
                Return "AssessorNumbers"
            Case DataIntegrationWizardMelriBexFields.RelatedDocumentNumber,
                DataIntegrationWizardMelriBexFields.RelatedInstrumentCode,
                DataIntegrationWizardMelriBexFields.RelatedBook
                ' The related document number, instrument code and book go to RelatedDocs.
                ' RelatedPartyName, despite its prefix, goes to Parties above.
                Return "RelatedDocs"
            Case DataIntegrationWizardMelriBexFields.PartyAddressLine1,
                DataIntegrationWizardMelriBexFields.PartyAddressLine2,
                DataIntegrationWizardMelriBexFields.PartyAddressLine3,
                DataIntegrationWizardMelriBexFields.GranteePartyAddressLine1,
                DataIntegrationWizardMelriBexFields.GranteePartyAddressLine2,
                DataIntegrationWizardMelriBexFields.GranteePartyAddressAttention,
                DataIntegrationWizardMelriBexFields.PartyAddressCity,
                DataIntegrationWizardMelriBexFields.PartyAddressState,
                DataIntegrationWizardMelriBexFields.PartyAddressZip,
                DataIntegrationWizardMelriBexFields.PartyCity,
                DataIntegrationWizardMelriBexFields.PartyState,
                DataIntegrationWizardMelriBexFields.PartyZip
                ' Grantee address lines share the PartyAddresses table with the plain party
                ' fields. _GetPropertyFieldName folds them into the same AddressLine1/AddressLine2
                ' properties.
                Return "PartyAddresses"
            Case DataIntegrationWizardMelriBexFields.SubdivisionNo
                ' SubdivisionNo is a subdivision column only on the subdivision screen. Elsewhere
                ' it is part of a legal description.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SubdivisionScreen Then
                    Return "Subdivisions"
                Else
                    Return "Legals"
                End If
            Case DataIntegrationWizardMelriBexFields.ReceiptItemsReceiptCode
                ' The receipt code always goes to ReceiptItems. LoanAmount reaches the same table
                ' only from the receipt screen.
                Return "ReceiptItems"
            Case DataIntegrationWizardMelriBexFields.BirthFirstName,
                DataIntegrationWizardMelriBexFields.BirthMiddleName,
                DataIntegrationWizardMelriBexFields.BirthLastName,
                DataIntegrationWizardMelriBexFields.BirthMother,
                DataIntegrationWizardMelriBexFields.BirthFather,
                DataIntegrationWizardMelriBexFields.BirthCity,
                DataIntegrationWizardMelriBexFields.BirthCounty,
                DataIntegrationWizardMelriBexFields.BirthGender,
                DataIntegrationWizardMelriBexFields.BirthDate,
                DataIntegrationWizardMelriBexFields.DeathFirstName,
                DataIntegrationWizardMelriBexFields.DeathMiddleName,
                DataIntegrationWizardMelriBexFields.DeathLastName,
                DataIntegrationWizardMelriBexFields.DeathSuffix,
                DataIntegrationWizardMelriBexFields.DeathDate,
                DataIntegrationWizardMelriBexFields.DeathGender,
                DataIntegrationWizardMelriBexFields.DeathBirthDate,
                DataIntegrationWizardMelriBexFields.SSN,
                DataIntegrationWizardMelriBexFields.MaritalStatus,
                DataIntegrationWizardMelriBexFields.SurvivingSpouseName,
                DataIntegrationWizardMelriBexFields.MotherName,
                DataIntegrationWizardMelriBexFields.FatherName,
                DataIntegrationWizardMelriBexFields.PlaceOfDeath,
                DataIntegrationWizardMelriBexFields.Informant,
                DataIntegrationWizardMelriBexFields.Cemetery,
                DataIntegrationWizardMelriBexFields.Plot
                ' All birth and death fields share one table. Several pairs, e.g. BirthFirstName
                ' and DeathFirstName, later collapse onto one property name.
                Return "BirthAndDeath"
            Case DataIntegrationWizardMelriBexFields.SeqNumber,
                DataIntegrationWizardMelriBexFields.ExemptionNo
                ' SeqNumber and ExemptionNo go to the PT55 table, which _GetObjectType maps to
                ' Pt55Entity.
                Return "PT55"
            Case Else
                ' Any field not listed, including CustomerAttention on screens other than receipt
                ' or customer, has no table and gets String.Empty.
                Return String.Empty
        End Select
    End Function
    ''' <summary>
    ''' Picks the CLR type whose properties receive values for a mapped field, from the field's
    ''' stored TableName compared ignoring case. Most entity types are found with Type.GetType on an
    ''' assembly-qualified name, which returns Nothing rather than throwing if the type or assembly
    ''' cannot be found. Names with no branch, such as "receipts", "customers", "trs",
    ''' "receiptitems" or an empty string, fall past the If chain, so the function returns Nothing
    ''' by default and callers must allow for that.
    ''' </summary>
    Private Function _GetObjectType(mappedField As DataIntegrationWizardMappedField) As Type
        ' Names are compared with OrdinalIgnoreCase, so "Documents" from
        ' _GetMelriBexTableNameForField and a lowercase "documents" both select DocumentEntity.
        If mappedField.MappedMelriBexField.TableName.Equals("documents", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.DocumentEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("docinstruments", StringComparison.OrdinalIgnoreCase) OrElse
            mappedField.MappedMelriBexField.TableName.Equals("instruments", StringComparison.OrdinalIgnoreCase) Then
            ' DocInstruments and Instruments share one entity type, so a property name such as
            ' "LoanAmount" or "Name" must exist on DocumentInstrumentEntity for either table.
            Return Type.GetType("BrateNo.Common.Entities.DocumentInstrumentEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("legals", StringComparison.OrdinalIgnoreCase) OrElse
            mappedField.MappedMelriBexField.TableName.Equals("cities", StringComparison.OrdinalIgnoreCase) OrElse
            mappedField.MappedMelriBexField.TableName.Equals("subdivisions", StringComparison.OrdinalIgnoreCase) Then
            ' Legals, Cities and Subdivisions use a POCO rather than an entity. The type comes
            ' from a throwaway instance instead of a string lookup, so it cannot resolve to
            ' Nothing.
            Dim legal As New BrateNo.Common.POCO.DataIntegrationWizard.Legal
            Return legal.GetType
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("parties", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.PartyEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("partyaddresses", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.PartyAddressEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("assessorNumbers", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.AssessorNumberEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("relatedDocs", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.RelatedDocumentEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("birthanddeath", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.BirthAndDeathEntity, BrateNo.Common")
        ElseIf mappedField.MappedMelriBexField.TableName.Equals("pt55", StringComparison.OrdinalIgnoreCase) Then
            Return Type.GetType("BrateNo.Common.Entities.Pt55Entity, BrateNo.Common")
        End If
    End Function
    ''' <summary>
    ''' Returns the property name that receives a field's value on the type chosen by
    ''' _GetObjectType, or String.Empty when nothing maps. Many fields simply use their enum name.
    ''' Others are renamed or merged so that several fields share one property, and the receipt and
    ''' customer fields change name with _wizardData.Step1Choice in step with the table chosen by
    ''' _GetMelriBexTableNameForField.
    ''' </summary>
    Private Function _GetPropertyFieldName(field As DataIntegrationWizardMelriBexFields) As String
        Select Case field
            Case DataIntegrationWizardMelriBexFields.DateRecorded,
                DataIntegrationWizardMelriBexFields.DocumentDateRecorded,
                DataIntegrationWizardMelriBexFields.RecordedYear
                ' Three fields merge into one property. A recorded year and a full recorded date
                ' both write DateRecorded, so whichever the caller applies last wins.
                Return "DateRecorded"

            Case DataIntegrationWizardMelriBexFields.DocumentNumber
                Return "DocumentNumber"

            Case DataIntegrationWizardMelriBexFields.DocumentId
                Return "DocumentId"

            Case DataIntegrationWizardMelriBexFields.InstrumentNumber,
                    DataIntegrationWizardMelriBexFields.InstrumentNotes,
                    DataIntegrationWizardMelriBexFields.InstrumentRecorded,
                    DataIntegrationWizardMelriBexFields.TownshipRangeSectionAbbreviation,
                    DataIntegrationWizardMelriBexFields.Township,
                    DataIntegrationWizardMelriBexFields.Range,
                    DataIntegrationWizardMelriBexFields.LegalBlock,
                    DataIntegrationWizardMelriBexFields.LegalLot,
                    DataIntegrationWizardMelriBexFields.LegalSection,
                    DataIntegrationWizardMelriBexFields.LegalSubSection,
                    DataIntegrationWizardMelriBexFields.LegalTract,
                    DataIntegrationWizardMelriBexFields.LegalMap,
                    DataIntegrationWizardMelriBexFields.LegalQuadrant,
                    DataIntegrationWizardMelriBexFields.Book,
                    DataIntegrationWizardMelriBexFields.Page,
                    DataIntegrationWizardMelriBexFields.Comments,
                    DataIntegrationWizardMelriBexFields.InstrumentClass,
                    DataIntegrationWizardMelriBexFields.LoanAmount,
                    DataIntegrationWizardMelriBexFields.LegalType,
                    DataIntegrationWizardMelriBexFields.CityName,
                    DataIntegrationWizardMelriBexFields.SubdivisionNo,
                    DataIntegrationWizardMelriBexFields.State,
                    DataIntegrationWizardMelriBexFields.Modified,
                    DataIntegrationWizardMelriBexFields.Archive,
                    DataIntegrationWizardMelriBexFields.StatusCode,
                    DataIntegrationWizardMelriBexFields.ReturnCity,
                    DataIntegrationWizardMelriBexFields.ReturnState,
                    DataIntegrationWizardMelriBexFields.ReturnZip,
                    DataIntegrationWizardMelriBexFields.ReceiptNumber,
                    DataIntegrationWizardMelriBexFields.TransDate,
                    DataIntegrationWizardMelriBexFields.PartiesInstrumentName,
                    DataIntegrationWizardMelriBexFields.InstrumentNameType,
                    DataIntegrationWizardMelriBexFields.InstrumentNameParty,
                    DataIntegrationWizardMelriBexFields.InstrumentNameName,
                    DataIntegrationWizardMelriBexFields.InstrumentNameNamePart,
                    DataIntegrationWizardMelriBexFields.InstrumentNameFirst,
                    DataIntegrationWizardMelriBexFields.InstrumentNameMiddle,
                    DataIntegrationWizardMelriBexFields.InstrumentNameLast,
                    DataIntegrationWizardMelriBexFields.InstrumentNameSuffix,
                    DataIntegrationWizardMelriBexFields.InstrumentNameCompany,
                    DataIntegrationWizardMelriBexFields.InstrumentFrom,
                    DataIntegrationWizardMelriBexFields.InstrumentFromFirst,
                    DataIntegrationWizardMelriBexFields.InstrumentFromMiddle,
                    DataIntegrationWizardMelriBexFields.InstrumentFromLast,
                    DataIntegrationWizardMelriBexFields.InstrumentFromSuffix,
                    DataIntegrationWizardMelriBexFields.InstrumentFromCompany,
                    DataIntegrationWizardMelriBexFields.InstrumentTo,
                    DataIntegrationWizardMelriBexFields.InstrumentToFirst,
                    DataIntegrationWizardMelriBexFields.InstrumentToMiddle,
                    DataIntegrationWizardMelriBexFields.InstrumentToLast,
                    DataIntegrationWizardMelriBexFields.InstrumentToSuffix,
                    DataIntegrationWizardMelriBexFields.InstrumentToCompany,
                    DataIntegrationWizardMelriBexFields.GrantorType,
                    DataIntegrationWizardMelriBexFields.GranteeType,
                    DataIntegrationWizardMelriBexFields.EffectiveDate,
                    DataIntegrationWizardMelriBexFields.RealEstate,
                    DataIntegrationWizardMelriBexFields.RelatedInstrumentCode,
                    DataIntegrationWizardMelriBexFields.RelatedBook,
                    DataIntegrationWizardMelriBexFields.ReceiptItemsReceiptCode,
                    DataIntegrationWizardMelriBexFields.DeathDate
                ' For this group the property is named exactly after the enum member, e.g.
                ' LoanAmount gives "LoanAmount" and InstrumentFromLast gives "InstrumentFromLast".
                ' Renaming an enum member silently changes the property looked up for these
                ' fields.
                Return field.ToString

                '-------------------- Mapped Name Start ---------------------
            Case DataIntegrationWizardMelriBexFields.ReturnName
                ' Both branches produce the same text: the receipt screen returns "ReturnName"
                ' literally, and field.ToString for this member is also "ReturnName".
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "ReturnName"
                Return field.ToString

            ' Legal notes and document notes share the property name Notes. The table chosen
            ' earlier (Legals or Documents) decides which object receives it.
            Case DataIntegrationWizardMelriBexFields.LegalNotes, DataIntegrationWizardMelriBexFields.Notes
                Return "Notes"

            Case DataIntegrationWizardMelriBexFields.City
                Return "CityName"

            Case DataIntegrationWizardMelriBexFields.PartyName, DataIntegrationWizardMelriBexFields.RelatedPartyName,
                DataIntegrationWizardMelriBexFields.FullNameGrantor, DataIntegrationWizardMelriBexFields.FullNameGrantee
                Return "PartyName"

            ' InstrumentName, SubdivisionName and non-receipt CustomerName all map to "Name". The
            ' correct target depends on the table, so this name is only meaningful together with
            ' _GetMelriBexTableNameForField's result.
            Case DataIntegrationWizardMelriBexFields.InstrumentName
                Return "Name"

            Case DataIntegrationWizardMelriBexFields.CustomerName
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerName"
                Return "Name"

            ' InstrumentCode and SubdivisionID both map to "Code", on Instruments and Subdivisions
            ' respectively.
            Case DataIntegrationWizardMelriBexFields.InstrumentCode, DataIntegrationWizardMelriBexFields.SubdivisionID
                Return "Code"

            Case DataIntegrationWizardMelriBexFields.SubdivisionName
                Return "Name"

            Case DataIntegrationWizardMelriBexFields.SubdivisionDescription
                Return "Description"

            Case DataIntegrationWizardMelriBexFields.TownshipRangeSectionID
                Return "TownshipRangeSectionID"

            Case DataIntegrationWizardMelriBexFields.PartyAddressCity,
                DataIntegrationWizardMelriBexFields.PartyCity
                ' Two spellings of the party city map to the same City property. State and zip
                ' below follow the same pattern.
                Return "City"

            Case DataIntegrationWizardMelriBexFields.PartyAddressState,
                DataIntegrationWizardMelriBexFields.PartyState
                Return "State"

            Case DataIntegrationWizardMelriBexFields.PartyAddressZip,
                DataIntegrationWizardMelriBexFields.PartyZip
                ' Party zip fields use "ZipCode", while the customer zip on the customer screen
                ' uses "Zip". The two target types therefore name this property differently.
                Return "ZipCode"

            Case DataIntegrationWizardMelriBexFields.CustomerAddressLine1,
                DataIntegrationWizardMelriBexFields.PartyAddressLine1,
                DataIntegrationWizardMelriBexFields.GranteePartyAddressLine1
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerAddressLine1"
                Return "AddressLine1"

            Case DataIntegrationWizardMelriBexFields.CustomerAddressLine2,
                DataIntegrationWizardMelriBexFields.PartyAddressLine2,
                DataIntegrationWizardMelriBexFields.GranteePartyAddressLine2
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerAddressLine2"
                Return "AddressLine2"

            Case DataIntegrationWizardMelriBexFields.ReturnAddressLine1
                ' The return address lines keep their own names on both the receipt and the
                ' document table.
                Return "ReturnAddressLine1"

            Case DataIntegrationWizardMelriBexFields.ReturnAddressLine2
                Return "ReturnAddressLine2"

            Case DataIntegrationWizardMelriBexFields.CustomerCity
                ' Customer city, state and zip are named per screen: the short name on the
                ' customer screen, the prefixed name on the receipt screen, and String.Empty
                ' elsewhere. This matches the empty table name _GetMelriBexTableNameForField
                ' returns in that last case.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CustomerScreen Then Return "City"
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerCity"
                Return String.Empty

            Case DataIntegrationWizardMelriBexFields.CustomerState
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CustomerScreen Then Return "State"
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerState"
                Return String.Empty

            Case DataIntegrationWizardMelriBexFields.CustomerZip
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CustomerScreen Then Return "Zip"
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen Then Return "CustomerZip"
                Return String.Empty

            Case DataIntegrationWizardMelriBexFields.CustomerPhone
                Return "Phone"

            Case DataIntegrationWizardMelriBexFields.CustomerFax
                Return "Fax"

            Case DataIntegrationWizardMelriBexFields.CustomerIsActive
                Return "IsActive"

                '-------------------- Mapped Name End ---------------------

            Case DataIntegrationWizardMelriBexFields.RelatedDocumentNumber
                ' Unlike RelatedInstrumentCode and RelatedBook, which reach their names through
                ' field.ToString above, this one is spelled out. The result is the same as its
                ' enum name.
                Return "RelatedDocumentNumber"

            Case DataIntegrationWizardMelriBexFields.BirthCity
                ' Birth place fields use a reversed naming scheme on the entity, e.g. BirthCity
                ' gives "CityBirth" and BirthCounty gives "CountyBirth".
                Return "CityBirth"

            Case DataIntegrationWizardMelriBexFields.BirthCounty
                Return "CountyBirth"

            ' The birth-record parent fields and the death-record parent names share Father and
            ' Mother. Gender, BirthDate and the first, middle and last names are merged the same
            ' way.
            Case DataIntegrationWizardMelriBexFields.BirthFather,
                DataIntegrationWizardMelriBexFields.FatherName
                Return "Father"

            Case DataIntegrationWizardMelriBexFields.BirthGender,
                DataIntegrationWizardMelriBexFields.DeathGender
                Return "Gender"

            Case DataIntegrationWizardMelriBexFields.BirthDate,
                DataIntegrationWizardMelriBexFields.DeathBirthDate
                Return "BirthDate"

            Case DataIntegrationWizardMelriBexFields.BirthMother,
                DataIntegrationWizardMelriBexFields.MotherName
                Return "Mother"

            Case DataIntegrationWizardMelriBexFields.BirthFirstName,
                DataIntegrationWizardMelriBexFields.DeathFirstName
                Return "FirstName"

            Case DataIntegrationWizardMelriBexFields.BirthLastName,
                DataIntegrationWizardMelriBexFields.DeathLastName
                Return "LastName"

            Case DataIntegrationWizardMelriBexFields.BirthMiddleName,
                DataIntegrationWizardMelriBexFields.DeathMiddleName
                Return "MiddleName"

            ' DeathDate needs no case here because it is handled by the field.ToString group.
            ' DeathSuffix is the only suffix field and maps to "Suffix".
            Case DataIntegrationWizardMelriBexFields.DeathSuffix
                Return "Suffix"

            Case DataIntegrationWizardMelriBexFields.SSN
                Return "SSN"

            Case DataIntegrationWizardMelriBexFields.MaritalStatus
                ' MaritalStatus maps to an ID property, so the incoming value is expected to
                ' identify a status rather than hold free text.
                Return "MaritalStatusID"

            Case DataIntegrationWizardMelriBexFields.SurvivingSpouseName
                Return "SurvivingSpouseName"

            Case DataIntegrationWizardMelriBexFields.PlaceOfDeath
                Return "PlaceOfDeath"

            Case DataIntegrationWizardMelriBexFields.Informant
                Return "Informant"

            Case DataIntegrationWizardMelriBexFields.Cemetery
                Return "Cemetery"

            Case DataIntegrationWizardMelriBexFields.Plot
                Return "Plot"

            Case DataIntegrationWizardMelriBexFields.SeqNumber
                ' The two PT55 fields keep their enum names and correspond to Pt55Entity
                ' properties.
                Return "SeqNumber"

            Case DataIntegrationWizardMelriBexFields.ExemptionNo
                Return "ExemptionNo"
            ' Unlisted fields, for example CustomerAttention, get String.Empty even when
            ' _GetMelriBexTableNameForField returned a table for them.
            Case Else
                Return String.Empty
        End Select
    End Function

#End Region

End Class
