' Turns a list of per-document auto-index audit records into the counts and percentage strings
' shown on an audit report. Apart from TotalRecorded, nothing is cached: every getter runs a LINQ
' query over Audits each time it is read, so values always reflect the list's current contents.
' Each data category follows the same shape: Found, Indexed and Matching totals, a
' found-versus-indexed percentage capped at 100%, a matching-versus-found percentage, and a count
' of documents whose items were all correct. Audits must be set, normally through the constructor,
' before any property is read.
Imports <xmlns:ns="AutoIndexAuditReport.rdlc">
Imports BrateNo.Common.Objects.Core.POCO
Namespace BrateNo.Common.Reports.POCO
    Public Class AutoIndexAuditAggregates
        ''' <summary>
        ''' Holds the records every aggregate is computed from. It is publicly settable, so
        ''' assigning a new list changes every derived value on its next read. If it is Nothing,
        ''' every getter except TotalRecorded throws.
        ''' </summary>
        Property Audits As List(Of AutoIndexAudit)

#Region "DocumentDates"

        ''' <summary>
        ''' Counts documents rather than items. Each audit carries one boolean per date, so a
        ''' document adds at most 1, unlike the name and legal categories below, which add up
        ''' per-document item counts.
        ''' </summary>
        ReadOnly Property DocumentDatesFound As Integer
            Get
                Return Audits.Where(Function(x) x.DocumentDateFound).Count
            End Get
        End Property
        ReadOnly Property DocumentDatesIndexed As Integer
            Get
                Return Audits.Where(Function(x) x.DocumentDateIndexed).Count
            End Get
        End Property

        ReadOnly Property DocumentDatesMatching As Integer
            Get
                Return Audits.Where(Function(x) x.DocumentDateMatches).Count
            End Get
        End Property
        ''' <summary>
        ''' Share of found dates that also matched. For example, 7 matching of 8 found gives 0.875,
        ''' which the P1 format shows as 87.5% with one decimal place; the percent sign's placement
        ''' depends on the current culture.
        ''' </summary>
        ReadOnly Property DocumentDatesMatchingPercent As String
            Get
                ' In VB, Integer / Integer yields a Double, so 0 / 0 would not throw but would
                ' give NaN. The guard replaces that with "--" for a report with no dates found.
                If DocumentDatesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", DocumentDatesMatching / DocumentDatesFound)
            End Get
        End Property
        ''' <summary>
        ''' Relates found dates to indexed dates. The divisor is Indexed here, the reverse of the
        ''' matching percentage, which divides by Found.
        ''' </summary>
        ReadOnly Property DocumentDatesFoundPercent As String
            Get
                If DocumentDatesIndexed = 0 Then Return "--"
                ' Found can exceed Indexed: 12 found against 10 indexed gives 1.2. The If below
                ' clamps that to 1, so the report shows 100.0% rather than 120.0%.
                Dim pct As Double = DocumentDatesFound / DocumentDatesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property
        ''' <summary>
        ''' Despite the Integer name, this is a count of audits whose DocumentDatesAllCorrect flag
        ''' is set, not a per-document average.
        ''' </summary>
        ReadOnly Property DocumentDatesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.DocumentDatesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "Considerations"

        ''' <summary>
        ''' Considerations use the same boolean-per-document counting as dates, so each audit adds 0
        ''' or 1.
        ''' </summary>
        ReadOnly Property ConsiderationsFound As Integer
            Get
                Return Audits.Where(Function(x) x.ConsiderationFound).Count
            End Get
        End Property
        ReadOnly Property ConsiderationsIndexed As Integer
            Get
                Return Audits.Where(Function(x) x.ConsiderationIndexed).Count
            End Get
        End Property

        ReadOnly Property ConsiderationsMatching As Integer
            Get
                Return Audits.Where(Function(x) x.ConsiderationMatches).Count
            End Get
        End Property
        ''' <summary>
        ''' Same rule as the date percentage: "--" when nothing was found, otherwise Matching /
        ''' Found, formatted to one decimal.
        ''' </summary>
        ReadOnly Property ConsiderationsMatchingPercent As String
            Get
                If ConsiderationsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", ConsiderationsMatching / ConsiderationsFound)
            End Get
        End Property
        ''' <summary>
        ''' Found divided by Indexed, clamped to 100% when more were found than indexed; "--" when
        ''' nothing was indexed.
        ''' </summary>
        ReadOnly Property ConsiderationsFoundPercent As String
            Get
                If ConsiderationsIndexed = 0 Then Return "--"
                Dim pct As Double = ConsiderationsFound / ConsiderationsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property
        ''' <summary>
        ''' Number of audits flagged ConsiderationsAllCorrect.
        ''' </summary>
        ReadOnly Property ConsiderationsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.ConsiderationsAllCorrect).Count
            End Get
        End Property

#End Region

#Region "Grantors"

        ''' <summary>
        ''' From here on, each category sums integer counts per audit, because one document can hold
        ''' several grantors. Two audits with 3 and 2 grantors found give 5.
        ''' </summary>
        ReadOnly Property GrantorsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.GrantorsFound)
            End Get
        End Property
        ReadOnly Property GrantorsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.GrantorsIndexed)
            End Get
        End Property

        ''' <summary>
        ''' Sums GrantorMatches across all audits. It forms the numerator of
        ''' GrantorsMatchingPercent, with GrantorsFound as the denominator.
        ''' </summary>
        ReadOnly Property GrantorsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.GrantorMatches)
            End Get
        End Property
        ''' <summary>
        ''' Returns "--" when the summed indexed count is 0, which also covers an empty Audits list.
        ''' </summary>
        ReadOnly Property GrantorsFoundPercent As String
            Get
                If GrantorsIndexed = 0 Then Return "--"
                ' Re-sums GrantorsFound inline rather than reading the property. The value is the
                ' same, but the list is enumerated again. Integer / Integer yields a fractional
                ' Double here, not a truncated integer.
                Dim pct = Audits.Sum(Function(x) x.GrantorsFound) / GrantorsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property
        ''' <summary>
        ''' Example: 9 matching of 12 found gives 0.75, shown as 75.0%.
        ''' </summary>
        ReadOnly Property GrantorsMatchingPercent As String
            Get
                If GrantorsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", GrantorsMatching / GrantorsFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts whole documents whose grantors were all correct, so it can never exceed
        ''' TotalDocuments.
        ''' </summary>
        ReadOnly Property GrantorsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.GrantorsAllCorrect).Count
            End Get
        End Property

#End region

#Region "Grantees"

        ''' <summary>
        ''' Grantee counts follow the grantor pattern; the members are simply declared in a
        ''' different order.
        ''' </summary>
        ReadOnly Property GranteesFound As Integer
            Get
                Return Audits.Sum(Function(x) x.GranteesFound)
            End Get
        End Property
        ReadOnly Property GranteesMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.GranteeMatches)
            End Get
        End Property
        ''' <summary>
        ''' Divides by GranteesFound, so matches are measured against what was found rather than
        ''' what was indexed.
        ''' </summary>
        ReadOnly Property GranteesMatchingPercent As String
            Get
                If GranteesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", GranteesMatching / GranteesFound)
            End Get
        End Property
        ReadOnly Property GranteesFoundPercent As String
            Get
                ' GranteesIndexed is declared further down; VB resolves members regardless of
                ' declaration order. The zero check comes before the division.
                If GranteesIndexed = 0 Then Return "--"
                ' The grantee found sum is recomputed inline, then clamped to 1 below when it
                ' exceeds the indexed total.
                Dim pct = Audits.Sum(Function(x) x.GranteesFound) / GranteesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property GranteesIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.GranteesIndexed)
            End Get
        End Property

        ''' <summary>
        ''' Number of audits whose GranteesAllCorrect flag is set.
        ''' </summary>
        ReadOnly Property GranteesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.GranteesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "RelatedDocuments"

        ''' <summary>
        ''' Related documents are also summed per audit, since a record can reference more than one.
        ''' </summary>
        ReadOnly Property RelatedDocumentsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.RelatedDocumentsFound)
            End Get
        End Property

        ReadOnly Property RelatedDocumentsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.RelatedDocumentMatches)
            End Get
        End Property
        ReadOnly Property RelatedDocumentsMatchingPercent As String
            Get
                If RelatedDocumentsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", RelatedDocumentsMatching / RelatedDocumentsFound)
            End Get
        End Property
        ''' <summary>
        ''' RelatedDocumentsIndexed is declared below this getter. For 4 found against 5 indexed
        ''' this gives 0.8, shown as 80.0%.
        ''' </summary>
        ReadOnly Property RelatedDocumentsFoundPercent As String
            Get
                If RelatedDocumentsIndexed = 0 Then Return "--"
                ' Uses the properties rather than an inline sum, so the same list is enumerated
                ' once per property read.
                Dim pct As Double = RelatedDocumentsFound / RelatedDocumentsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property
        ReadOnly Property RelatedDocumentsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.RelatedDocumentsIndexed)
            End Get
        End Property
        ''' <summary>
        ''' Reads the RelatedAllCorrect flag. Note that its name does not follow the Documents
        ''' wording of the other members.
        ''' </summary>
        ReadOnly Property RelatedDocumentsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.RelatedAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalBlocks"

        ''' <summary>
        ''' Legal description fields each get their own region below, all computed the same way as
        ''' grantors: summed per audit, with clamped found percentages.
        ''' </summary>
        ReadOnly Property LegalBlocksFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalBlocksFound)
            End Get
        End Property
        ReadOnly Property LegalBlocksIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalBlocksIndexed)
            End Get
        End Property

        ReadOnly Property LegalBlocksMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalBlockMatches)
            End Get
        End Property
        ''' <summary>
        ''' The clamp matters when more blocks are found than indexed, for example 3 found for 2
        ''' indexed.
        ''' </summary>
        ReadOnly Property LegalBlocksFoundPercent As String
            Get
                If LegalBlocksIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalBlocksFound) / LegalBlocksIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ''' <summary>
        ''' "--" for no blocks found; otherwise Matching / Found, which is not clamped.
        ''' </summary>
        ReadOnly Property LegalBlocksMatchingPercent As String
            Get
                If LegalBlocksFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalBlocksMatching / LegalBlocksFound)
            End Get
        End Property
        ReadOnly Property LegalBlocksPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalBlocksAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalLots"

        ''' <summary>
        ''' Total lots found, summed from each audit's LegalLotsFound.
        ''' </summary>
        ReadOnly Property LegalLotsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalLotsFound)
            End Get
        End Property
        ReadOnly Property LegalLotsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalLotsIndexed)
            End Get
        End Property
        ReadOnly Property LegalLotsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalLotMatches)
            End Get
        End Property
        ''' <summary>
        ''' Example: 0 indexed returns "--"; 5 found against 4 indexed is clamped from 1.25 to
        ''' 100.0%.
        ''' </summary>
        ReadOnly Property LegalLotsFoundPercent As String
            Get
                If LegalLotsIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalLotsFound) / LegalLotsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalLotsMatchingPercent As String
            Get
                If LegalLotsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalLotsMatching / LegalLotsFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits flagged LegalLotsAllCorrect.
        ''' </summary>
        ReadOnly Property LegalLotsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalLotsAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalTownships"

        ''' <summary>
        ''' Townships use the same found/indexed/matching sums as the other legal fields.
        ''' </summary>
        ReadOnly Property LegalTownshipsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalTownshipsFound)
            End Get
        End Property
        ReadOnly Property LegalTownshipsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalTownshipsIndexed)
            End Get
        End Property
        ReadOnly Property LegalTownshipsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalTownshipMatches)
            End Get
        End Property
        ''' <summary>
        ''' "--" when no townships were indexed; the ratio is capped at 100%.
        ''' </summary>
        ReadOnly Property LegalTownshipsFoundPercent As String
            Get
                If LegalTownshipsIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalTownshipsFound) / LegalTownshipsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalTownshipsMatchingPercent As String
            Get
                If LegalTownshipsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalTownshipsMatching / LegalTownshipsFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits whose townships were all correct.
        ''' </summary>
        ReadOnly Property LegalTownshipsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalTownshipsAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalRanges"

        ''' <summary>
        ''' Sums LegalRangesFound over every audit.
        ''' </summary>
        ReadOnly Property LegalRangesFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalRangesFound)
            End Get
        End Property
        ReadOnly Property LegalRangesIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalRangesIndexed)
            End Get
        End Property
        ReadOnly Property LegalRangesMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalRangeMatches)
            End Get
        End Property

        ''' <summary>
        ''' The inline sum equals LegalRangesFound; it is divided by the indexed total and clamped
        ''' to 1.
        ''' </summary>
        ReadOnly Property LegalRangesFoundPercent As String
            Get
                If LegalRangesIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalRangesFound) / LegalRangesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ''' <summary>
        ''' Matching over found for ranges, unclamped, with "--" on zero found.
        ''' </summary>
        ReadOnly Property LegalRangesMatchingPercent As String
            Get
                If LegalRangesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalRangesMatching / LegalRangesFound)
            End Get
        End Property

        ReadOnly Property LegalRangesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalRangesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalSections"

        ''' <summary>
        ''' Sections are summed per audit, as are the other legal items.
        ''' </summary>
        ReadOnly Property LegalSectionsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSectionsFound)
            End Get
        End Property
        ReadOnly Property LegalSectionsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSectionsIndexed)
            End Get
        End Property

        ReadOnly Property LegalSectionsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSectionMatches)
            End Get
        End Property
        ''' <summary>
        ''' Example: 6 found, 6 indexed gives 1.0, shown as 100.0%; no clamping is needed at exactly
        ''' 1.
        ''' </summary>
        ReadOnly Property LegalSectionsFoundPercent As String
            Get
                If LegalSectionsIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalSectionsFound) / LegalSectionsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalSectionsMatchingPercent As String
            Get
                If LegalSectionsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalSectionsMatching / LegalSectionsFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits flagged LegalSectionsAllCorrect.
        ''' </summary>
        ReadOnly Property LegalSectionsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalSectionsAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalNotes"

        ''' <summary>
        ''' Notes are summed from each audit's LegalNotesFound.
        ''' </summary>
        ReadOnly Property LegalNotesFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalNotesFound)
            End Get
        End Property
        ReadOnly Property LegalNotesIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalNotesIndexed)
            End Get
        End Property

        ReadOnly Property LegalNotesMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalNoteMatches)
            End Get
        End Property
        ''' <summary>
        ''' Returns "--" when no notes were indexed; otherwise found over indexed, clamped.
        ''' </summary>
        ReadOnly Property LegalNotesFoundPercent As String
            Get
                If LegalNotesIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalNotesFound) / LegalNotesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalNotesMatchingPercent As String
            Get
                If LegalNotesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalNotesMatching / LegalNotesFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits whose notes were all correct.
        ''' </summary>
        ReadOnly Property LegalNotesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalNotesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalSubdivisions"

        ''' <summary>
        ''' Subdivision totals are summed per audit.
        ''' </summary>
        ReadOnly Property LegalSubdivisionsFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSubdivisionsFound)
            End Get
        End Property
        ReadOnly Property LegalSubdivisionsIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSubdivisionsIndexed)
            End Get
        End Property

        ReadOnly Property LegalSubdivisionsMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalSubdivisionMatches)
            End Get
        End Property
        ''' <summary>
        ''' Example: 2 found against 8 indexed gives 0.25, shown as 25.0%.
        ''' </summary>
        ReadOnly Property LegalSubdivisionsFoundPercent As String
            Get
                If LegalSubdivisionsIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalSubdivisionsFound) / LegalSubdivisionsIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalSubdivisionsMatchingPercent As String
            Get
                If LegalSubdivisionsFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalSubdivisionsMatching / LegalSubdivisionsFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits flagged LegalSubdivisionsAllCorrect.
        ''' </summary>
        ReadOnly Property LegalSubdivisionsPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalSubdivisionsAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalCities"

        ''' <summary>
        ''' City totals are summed per audit.
        ''' </summary>
        ReadOnly Property LegalCitiesFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalCitiesFound)
            End Get
        End Property
        ReadOnly Property LegalCitiesIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalCitiesIndexed)
            End Get
        End Property

        ReadOnly Property LegalCitiesMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalCityMatches)
            End Get
        End Property
        ''' <summary>
        ''' Zero indexed cities yields "--"; otherwise the ratio is capped at 1.
        ''' </summary>
        ReadOnly Property LegalCitiesFoundPercent As String
            Get
                If LegalCitiesIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalCitiesFound) / LegalCitiesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ReadOnly Property LegalCitiesMatchingPercent As String
            Get
                If LegalCitiesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalCitiesMatching / LegalCitiesFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits whose cities were all correct.
        ''' </summary>
        ReadOnly Property LegalCitiesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalCitiesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "LegalCompares"

        ''' <summary>
        ''' Compare totals are summed per audit, in the same way as the other legal fields.
        ''' </summary>
        ReadOnly Property LegalComparesFound As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalComparesFound)
            End Get
        End Property
        ReadOnly Property LegalComparesIndexed As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalComparesIndexed)
            End Get
        End Property

        ReadOnly Property LegalComparesMatching As Integer
            Get
                Return Audits.Sum(Function(x) x.LegalCompareMatches)
            End Get
        End Property
        ''' <summary>
        ''' Found over indexed for compares, clamped so the report never exceeds 100.0%.
        ''' </summary>
        ReadOnly Property LegalComparesFoundPercent As String
            Get
                If LegalComparesIndexed = 0 Then Return "--"
                Dim pct = Audits.Sum(Function(x) x.LegalComparesFound) / LegalComparesIndexed
                Return String.Format("{0:P1}", If(pct > 1, 1, pct))
            End Get
        End Property

        ''' <summary>
        ''' Matching over found; "--" when no compares were found.
        ''' </summary>
        ReadOnly Property LegalComparesMatchingPercent As String
            Get
                If LegalComparesFound = 0 Then Return "--"
                Return String.Format("{0:P1}", LegalComparesMatching / LegalComparesFound)
            End Get
        End Property
        ''' <summary>
        ''' Counts audits flagged LegalComparesAllCorrect.
        ''' </summary>
        ReadOnly Property LegalComparesPerDocument As Integer
            Get
                Return Audits.Where(Function(x) x.LegalComparesAllCorrect).Count
            End Get
        End Property

#End Region

#Region "Totals"

        ''' <summary>
        ''' Every audit record counts here, including ones with no indexing at all, so it is the
        ''' upper bound for every PerDocument count.
        ''' </summary>
        ReadOnly Property TotalDocuments As Integer
            Get
                Return Audits.Count
            End Get
        End Property
        ''' <summary>
        ''' The only plain stored value besides Audits. It is not derived from the list and stays 0
        ''' unless a caller assigns it.
        ''' </summary>
        Property TotalRecorded As Integer
        ReadOnly Property TotalAllCorrect As Integer
            Get
                ' Documents whose every indexed field was correct, according to each audit's
                ' AllIndexingCorrect flag.
                Return Audits.Where(Function(x) x.AllIndexingCorrect).Count
            End Get
        End Property
        ReadOnly Property NoIndexing As Integer
            Get
                ' Counts audits whose saved document has zero entries found. This reads through
                ' SavedDocument, so each audit is expected to have one.
                Return Audits.Where(Function(x) x.SavedDocument.EntriesFound = 0).Count
            End Get
        End Property
        ''' <summary>
        ''' Stores the caller's list reference rather than a copy. Items added to or removed from
        ''' that list later change the values these properties report on their next read.
        ''' </summary>
        Public Sub New(allAudits As List(Of AutoIndexAudit))
            Audits = allAudits
        End Sub
#End Region

    End Class
End Namespace
