' Compares one saved (indexed) document against the values an auto-indexing pass found for it, and
' reports per field how many were found, how many are on the saved record and how many agree. The
' caller builds it with the saved document, then fills DocumentDate, Consideration and the
' Grantors, Grantees, RelatedDocuments and Legals lists before reading any result. Every count and
' flag is recomputed from those inputs on each read; nothing is cached, so later edits to the
' lists show up on the next read. The per-field AllCorrect flags feed AllIndexingCorrect. Option
' Strict Off lets a Boolean? be returned as Boolean and lets a numeric LegalCompare be used as a
' condition.
Option Strict Off

Namespace BrateNo.Common.Reports.POCO

    Public Class AutoIndexAudit

#Region "Full Compare"

        ''' <summary>
        ''' The database-side record that every Indexed and Matches property dereferences, so it
        ''' must not be Nothing when those are read.
        ''' </summary>
        Public Property SavedDocument As AutoIndexDocument
        Public Property DocumentNumber As String

#End Region

#Region "Document Date"

        ''' <summary>
        ''' Date the auto index found; Nothing means none was found.
        ''' </summary>
        Public Property DocumentDate As Date?
        ''' <summary>
        ''' Uses And rather than AndAlso, so all fourteen per-field checks, with their joins, run on
        ''' every read even after one has already failed. LegalLegalsAllCorrect and LegalMatches are
        ''' not part of this result.
        ''' </summary>
        Public Readonly Property AllIndexingCorrect As Boolean
            Get
                Return _
                    DocumentDatesAllCorrect And
                    ConsiderationsAllCorrect And
                    GrantorsAllCorrect And
                    GranteesAllCorrect And
                    RelatedAllCorrect And
                    LegalBlocksAllCorrect And
                    LegalCitiesAllCorrect And
                    LegalComparesAllCorrect And
                    LegalLotsAllCorrect And
                    LegalNotesAllCorrect And
                    LegalRangesAllCorrect And
                    LegalSectionsAllCorrect And
                    LegalSubdivisionsAllCorrect And
                    LegalTownshipsAllCorrect
            End Get
        End Property

#End Region

#Region "Document Date"

        ''' <summary>
        ''' True when both sides have a date or both lack one; only presence is compared here, while
        ''' DocumentDateMatches compares the values. Example: found 3/1 and saved 4/1 still gives
        ''' True.
        ''' </summary>
        Public Readonly Property DocumentDatesAllCorrect As Boolean
            Get
                Return DocumentDateFound = DocumentDateIndexed
            End Get
        End Property
        Public Readonly Property DocumentDateFound As Boolean
            Get
                Return DocumentDate.HasValue
            End Get
        End Property
        ''' <summary>
        ''' False whenever either side has no date, so two missing dates never count as a match.
        ''' </summary>
        Public Readonly Property DocumentDateMatches As Boolean
            Get
                If Not DocumentDateFound Then Return False
                If Not SavedDocument.DocumentDate.HasValue Then Return False
                ' Comparing short-date strings drops the time of day, so 3/1 09:00 and 3/1 17:30
                ' match; both sides use the same current-culture format.
                Return DocumentDate.Value.ToShortDateString = SavedDocument.DocumentDate.Value.ToShortDateString
            End Get
        End Property
        Public Readonly Property DocumentDateIndexed As Boolean
            Get
                Return SavedDocument.DocumentDate.HasValue
            End Get
        End Property

#End Region

#Region "Consideration"

        ''' <summary>
        ''' Presence test like DocumentDatesAllCorrect: true when a consideration was found exactly
        ''' when the saved one counts as indexed (non-null and nonzero).
        ''' </summary>
        Public Readonly Property ConsiderationsAllCorrect As Boolean
            Get
                Return ConsiderationFound = ConsiderationIndexed
            End Get
        End Property
        Public Property Consideration As Decimal?
        Public Readonly Property ConsiderationFound As Boolean
            Get
                Return Consideration.HasValue
            End Get
        End Property
        ''' <summary>
        ''' Exit Property returns the Boolean default, False, so a value missing on either side is
        ''' reported as no match.
        ''' </summary>
        Public Readonly Property ConsiderationMatches As Boolean
            Get
                If Not ConsiderationFound Then Exit Property
                If Not SavedDocument.Consideration.HasValue Then Exit Property
                Return Consideration = SavedDocument.Consideration
            End Get
        End Property
        Public Readonly Property ConsiderationIndexed As Boolean
            Get
                ' Maps the saved value to True when it is null or zero and False otherwise; the
                ' next line negates it. Traced: null gives False, 0 gives False, 1500 gives True.
                Dim Indexed As Boolean? = If(SavedDocument.Consideration IsNot Nothing, SavedDocument.Consideration = 0, True)
                ' The Nothing branch cannot occur after the null check above, so this is
                ' effectively Not Indexed; returning the Boolean? as Boolean relies on Option
                ' Strict Off.
                Indexed = If(Indexed Is Nothing, Indexed, Not Indexed)
                Return Indexed
            End Get
        End Property

#End Region

#Region "Grantors"

        ''' <summary>
        ''' Counts, not lists, are compared. Example: saved Smith and Jones, found SMITH gives 1
        ''' match against 2 indexed, so False. With nothing found and nothing saved, both are 0 and
        ''' the result is True.
        ''' </summary>
        Public Readonly Property GrantorsAllCorrect As Boolean
            Get
                Return GrantorMatches = GrantorsIndexed
            End Get
        End Property
        Public Property Grantors As New List(Of String)
        Public Readonly Property GrantorsFound As Integer
            Get
                Return Grantors.Count
            End Get
        End Property
        ''' <summary>
        ''' Returns 0 without running the join when nothing was found; the join would also give 0,
        ''' so this only skips work.
        ''' </summary>
        Public Readonly Property GrantorMatches As Integer
            Get
                If GrantorsFound = 0 Then Return 0
                ' Inner join on lowercased names, so matching ignores case. Each saved and found
                ' pair with equal names counts once, so duplicates multiply: found Smith and smith
                ' against a saved Smith gives 2 matches for 1 indexed, which fails the AllCorrect
                ' check.
                Return (
                    From savedGrantors In SavedDocument.Grantors
                    Join autoIndexGrantors In Grantors On savedGrantors.ToLowerInvariant Equals autoIndexGrantors.ToLowerInvariant
                ).Count
            End Get
        End Property
        Public Readonly Property GrantorsIndexed As Integer
            Get
                Return SavedDocument.Grantors.Count
            End Get
        End Property

#End Region

#Region "Grantees"

        ''' <summary>
        ''' Same count comparison as GrantorsAllCorrect, applied to grantees.
        ''' </summary>
        Public Readonly Property GranteesAllCorrect As Boolean
            Get
                Return GranteeMatches = GranteesIndexed
            End Get
        End Property
        Public Property Grantees As New List(Of String)
        Public Readonly Property GranteesFound As Integer
            Get
                Return Grantees.Count
            End Get
        End Property
        Public Readonly Property GranteeMatches As Integer
            Get
                If GranteesFound = 0 Then Return 0
                ' Case-insensitive inner join. As with grantors, repeated names on either side add
                ' one match per pair, so duplicates can push the count above GranteesIndexed.
                Return (
                    From savedGrantees In SavedDocument.Grantees
                    Join autoIndexGrantees In Grantees On savedGrantees.ToLowerInvariant Equals autoIndexGrantees.ToLowerInvariant
                ).Count
            End Get
        End Property
        Public Readonly Property GranteesIndexed As Integer
            Get
                Return SavedDocument.Grantees.Count
            End Get
        End Property

#End Region

#Region "Related Documents"

        ''' <summary>
        ''' True when the number of saved related documents equals the number of pairs that agree on
        ''' all three keys.
        ''' </summary>
        Public Readonly Property RelatedAllCorrect As Boolean
            Get
                Return RelatedDocumentMatches = RelatedDocumentsIndexed
            End Get
        End Property
        Public Property RelatedDocuments As New List(Of AutoIndexRelated)
        Public Readonly Property RelatedDocumentsFound As Integer
            Get
                Return RelatedDocuments.Count
            End Get
        End Property
        Public Readonly Property RelatedDocumentMatches As Integer
            Get
                If RelatedDocumentsFound = 0 Then Return 0
                ' A pair matches only when Book, Page and Instrument all agree after lowercasing.
                ' Each of those must be non-null on both sides, because ToLowerInvariant is called
                ' on them. A found entry that matches on book and page but not instrument adds
                ' nothing.
                Return (
                    From savedRelatedDocuments In SavedDocument.RelatedDocumentNumbers
                    Join autoIndexRelatedDocuments In RelatedDocuments On savedRelatedDocuments.Book.ToLowerInvariant Equals autoIndexRelatedDocuments.Book.ToLowerInvariant And savedRelatedDocuments.Page.ToLowerInvariant Equals autoIndexRelatedDocuments.Page.ToLowerInvariant And savedRelatedDocuments.Instrument.ToLowerInvariant Equals autoIndexRelatedDocuments.Instrument.ToLowerInvariant
                ).Count
            End Get
        End Property
        Public Readonly Property RelatedDocumentsIndexed As Integer
            Get
                Return SavedDocument.RelatedDocumentNumbers.Count
            End Get
        End Property

#End Region

#Region "Legals"

        ''' <summary>
        ''' Legal descriptions found by the auto index. Each legal field below pairs these with
        ''' saved legals by LegalId, so a found legal whose LegalId is not on the saved record never
        ''' contributes a match.
        ''' </summary>
        Public Property Legals As New List(Of AutoIndexLegal)
        Public Readonly Property LegalsFound As Integer
            Get
                Return Legals.Count
            End Get
        End Property
        ''' <summary>
        ''' Counts pairs that share a LegalId, with no field comparison; repeated LegalIds on either
        ''' side add one pair per combination.
        ''' </summary>
        Public Readonly Property LegalMatches As Integer
            Get
                If LegalsFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                ).Count
            End Get
        End Property

#Region "Legal Blocks"

        ''' <summary>
        ''' Pattern shared by every legal field below: matches are pairs with the same LegalId whose
        ''' field agrees and is non-blank on the found side, and indexed is the number of saved
        ''' legals with a non-blank value. Example: saved blocks 1 and 2, found only LegalId A with
        ''' block 1 gives 1 against 2, so False.
        ''' </summary>
        Public Readonly Property LegalBlocksAllCorrect As Boolean
            Get
                Return LegalBlockMatches = LegalBlocksIndexed
            End Get
        End Property
        Public Readonly Property LegalBlocksFound As Integer
            Get
                Dim legalBlocks = 0
                For Each legal In Legals
                    ' VB string equality treats Nothing as equal to "", so a null block and an
                    ' empty block both count as blank.
                    If Not legal.Block = "" Then legalBlocks += 1
                Next
                Return legalBlocks
            End Get
        End Property
        Public Readonly Property LegalBlockMatches As Integer
            Get
                If LegalBlocksFound = 0 Then Return 0
                ' The value comparison has no lowercasing, unlike the grantor and related joins. A
                ' saved legal with a block while the found one is blank is excluded, so it lowers
                ' matches but still counts in LegalBlocksIndexed.
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Block = autoIndexLegals.Block And Not autoIndexLegals.Block = ""
                ).Count
            End Get
        End Property
        ''' <summary>
        ''' Uses the same blank rule as the found count, so null and "" are both skipped.
        ''' </summary>
        Public Readonly Property LegalBlocksIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Block = "").Count
            End Get
        End Property

#End Region

#Region "Legal Lots"

        ''' <summary>
        ''' Lot check using the shared legal pattern; a saved legal whose lot is blank is left out
        ''' of the indexed count.
        ''' </summary>
        Public Readonly Property LegalLotsAllCorrect As Boolean
            Get
                Return LegalLotMatches = LegalLotsIndexed
            End Get
        End Property
        Public Readonly Property LegalLotsFound As Integer
            Get
                Dim legalLots = 0
                For Each legal In Legals
                    If Not legal.Lot = "" Then legalLots += 1
                Next
                Return legalLots
            End Get
        End Property
        Public Readonly Property LegalLotMatches As Integer
            Get
                If LegalLotsFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Lot = autoIndexLegals.Lot And Not autoIndexLegals.Lot = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalLotsIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Lot = "").Count
            End Get
        End Property

#End Region

#Region "Legal Townships"

        ''' <summary>
        ''' Township check using the shared legal pattern, with the same treatment of blank values.
        ''' </summary>
        Public Readonly Property LegalTownshipsAllCorrect As Boolean
            Get
                Return LegalTownshipMatches = LegalTownshipsIndexed
            End Get
        End Property
        Public Readonly Property LegalTownshipsFound As Integer
            Get
                Dim legalTownships = 0
                For Each legal In Legals
                    If Not legal.Township = "" Then legalTownships += 1
                Next
                Return legalTownships
            End Get
        End Property
        Public Readonly Property LegalTownshipMatches As Integer
            Get
                If LegalTownshipsFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Township = autoIndexLegals.Township And Not autoIndexLegals.Township = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalTownshipsIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Township = "").Count
            End Get
        End Property

#End Region

#Region "Legal Ranges"

        ''' <summary>
        ''' Range check using the shared legal pattern, with the same treatment of blank values.
        ''' </summary>
        Public Readonly Property LegalRangesAllCorrect As Boolean
            Get
                Return LegalRangeMatches = LegalRangesIndexed
            End Get
        End Property
        Public Readonly Property LegalRangesFound As Integer
            Get
                Dim legalRanges = 0
                For Each legal In Legals
                    If Not legal.Range = "" Then legalRanges += 1
                Next
                Return legalRanges
            End Get
        End Property
        Public Readonly Property LegalRangeMatches As Integer
            Get
                If LegalRangesFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Range = autoIndexLegals.Range And Not autoIndexLegals.Range = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalRangesIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Range = "").Count
            End Get
        End Property

#End Region

#Region "Legal Sections"

        ''' <summary>
        ''' Section check using the shared legal pattern, with the same treatment of blank values.
        ''' </summary>
        Public Readonly Property LegalSectionsAllCorrect As Boolean
            Get
                Return LegalSectionMatches = LegalSectionsIndexed
            End Get
        End Property
        Public Readonly Property LegalSectionsFound As Integer
            Get
                Dim legalSections = 0
                For Each legal In Legals
                    If Not legal.Section = "" Then legalSections += 1
                Next
                Return legalSections
            End Get
        End Property
        Public Readonly Property LegalSectionMatches As Integer
            Get
                If LegalSectionsFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Section = autoIndexLegals.Section And Not autoIndexLegals.Section = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalSectionsIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Section = "").Count
            End Get
        End Property

#End Region

#Region "Legal Legal"

        ''' <summary>
        ''' Despite its region, this checks the Notes field, defined with the notes counters below,
        ''' and is the one in this region that AllIndexingCorrect uses.
        ''' </summary>
        Public Readonly Property LegalNotesAllCorrect As Boolean
            Get
                Return LegalNoteMatches = LegalNotesIndexed
            End Get
        End Property
        ''' <summary>
        ''' Same pattern applied to the free-text Legal field of each legal description.
        ''' </summary>
        Public Readonly Property LegalLegalsAllCorrect As Boolean
            Get
                Return LegalLegalMatches = LegalLegalsIndexed
            End Get
        End Property
        Public Readonly Property LegalLegalsFound As Integer
            Get
                Dim legalLegals = 0
                For Each legal In Legals
                    If Not legal.Legal = "" Then legalLegals += 1
                Next
                Return legalLegals
            End Get
        End Property
        Public Readonly Property LegalLegalMatches As Integer
            Get
                If LegalLegalsFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Legal = autoIndexLegals.Legal And Not autoIndexLegals.Legal = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalLegalsIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Legal = "").Count
            End Get
        End Property

#End Region

#Region "Legal Notes"

        Public Readonly Property LegalNotesFound As Integer
            Get
                Dim legalNotes = 0
                For Each legal In Legals
                    If Not legal.Notes = "" Then legalNotes += 1
                Next
                Return legalNotes
            End Get
        End Property
        Public Readonly Property LegalNoteMatches As Integer
            Get
                If LegalNotesFound = 0 Then Return 0
                ' Notes must be identical strings after the LegalId join; a difference only in
                ' spacing or case is not a match.
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.Notes = autoIndexLegals.Notes And Not autoIndexLegals.Notes = ""
                ).Count
            End Get
        End Property
        Public Readonly Property LegalNotesIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.Notes = "").Count
            End Get
        End Property

#End Region

#Region "Legal Subdivisions"

        ''' <summary>
        ''' Uses the shared legal pattern, but blank here means a SubdivisionId of zero rather than
        ''' an empty string.
        ''' </summary>
        Public Readonly Property LegalSubdivisionsAllCorrect As Boolean
            Get
                Return LegalSubdivisionMatches = LegalSubdivisionsIndexed
            End Get
        End Property
        Public Readonly Property LegalSubdivisionsFound As Integer
            Get
                Dim legalSubdivisions = 0
                For Each legal In Legals
                    ' Val converts the id to a number before the zero test, so a value that Val
                    ' reads as 0 is treated as absent.
                    If Not Val(legal.SubdivisionId) = 0 Then legalSubdivisions += 1
                Next
                Return legalSubdivisions
            End Get
        End Property
        Public Readonly Property LegalSubdivisionMatches As Integer
            Get
                If LegalSubdivisionsFound = 0 Then Return 0
                ' Ids are compared directly, and found legals with id 0 are excluded. Example:
                ' saved 12 and found 12 on the same LegalId gives 1 match.
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.SubdivisionId = autoIndexLegals.SubdivisionId And Not autoIndexLegals.SubdivisionId = 0
                ).Count
            End Get
        End Property
        Public Readonly Property LegalSubdivisionsIndexed As Integer
            Get
                ' Saved legals with SubdivisionId 0 are not counted as indexed, mirroring the
                ' found-side rule.
                Return SavedDocument.Legals.Where(Function(x) Not x.SubdivisionId = 0).Count
            End Get
        End Property

#End Region

#Region "Legal Cities"

        ''' <summary>
        ''' City check using the shared legal pattern, with a CityId of zero treated as blank.
        ''' </summary>
        Public Readonly Property LegalCitiesAllCorrect As Boolean
            Get
                Return LegalCityMatches = LegalCitiesIndexed
            End Get
        End Property
        Public Readonly Property LegalCitiesFound As Integer
            Get
                Dim legalCities = 0
                For Each legal In Legals
                    ' Same Val-based zero test as subdivisions: a CityId that reads as 0 is not
                    ' counted as found.
                    If Not Val(legal.CityId) = 0 Then legalCities += 1
                Next
                Return legalCities
            End Get
        End Property
        Public Readonly Property LegalCityMatches As Integer
            Get
                If LegalCitiesFound = 0 Then Return 0
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.CityId = autoIndexLegals.CityId And Not autoIndexLegals.CityId = 0
                ).Count
            End Get
        End Property
        Public Readonly Property LegalCitiesIndexed As Integer
            Get
                Return SavedDocument.Legals.Where(Function(x) Not x.CityId = 0).Count
            End Get
        End Property

#End Region

#Region "Legal Compares"

        ''' <summary>
        ''' Compare-field check using the shared legal pattern. Here blank means null or zero,
        ''' because LegalCompare is nullable.
        ''' </summary>
        Public Readonly Property LegalComparesAllCorrect As Boolean
            Get
                Return LegalCompareMatches = LegalComparesIndexed
            End Get
        End Property
        Public Readonly Property LegalComparesFound As Integer
            Get
                Dim legalCompares = 0
                For Each legal In Legals
                    ' Val turns the value into a number, so only nonzero compares are counted as
                    ' found.
                    If Not Val(legal.LegalCompare) = 0 Then legalCompares += 1
                Next
                Return legalCompares
            End Get
        End Property
        Public Readonly Property LegalCompareMatches As Integer
            Get
                If LegalComparesFound = 0 Then Return 0
                ' The trailing And uses LegalCompare as a condition through an implicit
                ' numeric-to-Boolean conversion allowed by Option Strict Off. Zero converts to
                ' False, so found legals with a zero compare are excluded, as in the other fields.
                Return (
                    From savedLegals In SavedDocument.Legals
                    Join autoIndexLegals In Legals On savedLegals.LegalId Equals autoIndexLegals.LegalId
                    Where savedLegals.LegalCompare = autoIndexLegals.LegalCompare And autoIndexLegals.LegalCompare
                ).Count
            End Get
        End Property
        Public Readonly Property LegalComparesIndexed As Integer
            Get
                ' If(x.LegalCompare, 0) treats a null compare as 0, so both null and zero saved
                ' values are left out of the indexed count.
                Return SavedDocument.Legals.Where(Function(x) If(x.LegalCompare, 0) <> 0).Count
            End Get
        End Property

#End Region

#End Region

        ''' <summary>
        ''' Only stores the reference. The found-side values start empty (Nothing or empty lists)
        ''' and must be set before the comparisons mean anything.
        ''' </summary>
        Public Sub New(databaseDocument As AutoIndexDocument)
            SavedDocument = databaseDocument
        End Sub

    End Class

End Namespace
