Imports System.Security.Cryptography
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Entities.BratenoAuditing
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports Xunit

''' <summary>The rules of the common library (001) that reports, date entry, the audit archive and stored secrets rest on.</summary>
Public Class CommonTests

    ''' <summary>
    ''' Every field the report criteria don't filter here is fixed at 1, so only date, book type and
    ''' legals decide which rows are kept.
    ''' </summary>
    Private Shared Function _Row(documentId As Integer, recordDate As Date, bookTypeId As Integer, hasLegals As Boolean) As GrantorAndGranteeIndexReportIntermediateItem
        Return New GrantorAndGranteeIndexReportIntermediateItem With {.DocumentID = documentId, .RecordDate = recordDate, .BookTypeID = bookTypeId,
                                                                      .DocumentClassID = 1, .DepartmentID = 1, .InstrumentGroupID = 1, .CreatorID = 1, .HasLegals = hasLegals}
    End Function

    <Fact>
    Public Sub IndexReportCriteriaKeepsOnlyRowsThatPassEveryChosenFilter()
        Dim criteria As New IndexReportCriteria With {.StartDate = #1/1/2024#, .EndDate = #1/31/2024#, .ExcludeDocumentsWithLegals = True}
        criteria.BookTypeFilters.Add(New NameValuePairInteger With {.Name = "Deeds", .Value = 2})
        criteria.BookTypeFilters.Add(New NameValuePairInteger With {.Name = "Mortgages", .Value = 3})
        Dim rows = {_Row(1, #1/15/2024#, 2, False), _Row(2, #1/15/2024#, 3, False), _Row(3, #2/15/2024#, 2, False),
                    _Row(4, #1/15/2024#, 9, False), _Row(5, #1/15/2024#, 2, True)}

        ' ToExpression gives an expression tree, so Where runs it the way a LINQ provider would.
        Dim kept = rows.AsQueryable().Where(criteria.ToExpression()).Select(Function(r) r.DocumentID).ToList()

        ' Row 3 falls outside the date range, row 4's book type 9 isn't among the filters, and row
        ' 5 is dropped for having legals, leaving rows 1 and 2.
        Assert.Equal({1, 2}, kept)
        ' Book names are joined by a comma with no space, and dates use ToShortDateString, so the
        ' expected text follows the current culture.
        Assert.Equal(String.Format("By Date: {0} - {1}; Books: Deeds,Mortgages; Excluding documents with legals",
                                   #1/1/2024#.ToShortDateString(), #1/31/2024#.ToShortDateString()), criteria.ToString())
    End Sub

    <Fact>
    Public Sub IndexReportCriteriaWithoutFiltersGivesNoCondition()
        ' With no filter chosen the result is Nothing rather than an always-true condition, so
        ' callers must check for Nothing before passing it to Where.
        Assert.Null(New IndexReportCriteria().ToExpression())
    End Sub

    <Fact>
    Public Sub HasCriteriaCountsOnlyMarkedPropertiesThatHoldAValue()
        Assert.False(New ExpirationReportCriteria().HasCriteria())
        ' A start of "0" counts as no value; only a non-zero number or a filled filter list makes
        ' HasCriteria true.
        Assert.False(New ExpirationReportCriteria With {.DocumentNumberStart = "0"}.HasCriteria())
        Assert.True(New ExpirationReportCriteria With {.DocumentNumberStart = "100"}.HasCriteria())
        Dim withInstrument As New ExpirationReportCriteria()
        withInstrument.InstrumentFilters.Add(New NameValuePairInteger With {.Name = "Lien", .Value = 4})
        Assert.True(withInstrument.HasCriteria())
    End Sub

    <Fact>
    Public Sub DateKeywordsResolveToTheBoundsOfTheCurrentWeekAndMonth()
        Dim today = Date.Today
        ' DayOfWeek is 0 on Sunday, so subtracting it gives the Sunday that begins the current
        ' week.
        Dim sunday = today.AddDays(-CInt(today.DayOfWeek))
        Dim firstOfMonth = New Date(today.Year, today.Month, 1)

        ' Keywords are matched regardless of case ("SOW", "eow").
        Assert.Equal(sunday.ToShortDateString(), FormatHelpers.AutoFormatDate("SOW"))
        Assert.Equal(sunday.AddDays(6).ToShortDateString(), FormatHelpers.AutoFormatDate("eow"))
        Assert.Equal(firstOfMonth.AddMonths(1).AddDays(-1).ToShortDateString(), FormatHelpers.AutoFormatDate("EOM"))
        ' "EOM-1" gives the day before the first of this month, which is the last day of the
        ' previous month.
        Assert.Equal(firstOfMonth.AddDays(-1).ToShortDateString(), FormatHelpers.AutoFormatDate("EOM-1"))
        ' "+1" moves a week-based keyword one week forward, to the next Sunday.
        Assert.Equal(sunday.AddDays(7).ToShortDateString(), FormatHelpers.AutoFormatDate("SOW+1"))
        ' Text that resolves to neither a keyword nor a date gives an empty string rather than an
        ' exception.
        Assert.Equal(String.Empty, FormatHelpers.AutoFormatDate("1332"))
    End Sub

    <Fact>
    Public Sub AliquotLegalsCompareByTheSectionPartsTheyCover()
        Dim traditional As New BrateNo.LegalUtil.PatternProvider()
        Dim numeric As New BrateNo.LegalUtil.PatternProvider(BrateNo.LegalUtil.ResolutionModes.Numeric)

        Dim northeastOfSouthwest = traditional.GetPattern("NE4SW4")

        ' Both spellings give the same Int64 form, so equal 64-bit values mean the same part of
        ' the section.
        Assert.Equal(northeastOfSouthwest.ToInt64(), traditional.GetPattern("ne 1/4 sw 1/4").ToInt64())
        Assert.Equal(northeastOfSouthwest.ToInt64(), numeric.GetPattern("32").ToInt64())
        ' The half "N2" equals the union of its two quarters, so a list of parts is combined
        ' before comparing.
        Assert.Equal(traditional.GetPattern("NW4, NE4").ToInt64(), traditional.GetPattern("N2").ToInt64())
        Assert.Equal("NE4SW4", traditional.GetMatchingPatternString(northeastOfSouthwest))
        ' North and south halves together make the whole section, which is named "ALL".
        Assert.Equal("ALL", traditional.GetMatchingPatternString(traditional.GetPattern("N2 & S2")))
        Assert.True(traditional.GetPattern("SW4").Contains(northeastOfSouthwest))
        ' Text with no aliquot part, such as a lot, gives an empty pattern instead of failing.
        Assert.True(traditional.GetPattern("Lot 5").IsEmpty)
    End Sub

    <Fact>
    Public Sub LotRangesExpandEveryLotFromStartToEnd()
        Dim util As New BrateNo.LegalUtil.Util()

        Assert.Equal({"3", "4", "5"}, util.GetLotRange("3", "5"))
        Assert.Equal({"A", "B", "C"}, util.GetLotRange("A", "C"))
        ' The trailing number is counted numerically, so 9 is followed by 10 and the "12A" prefix
        ' is kept.
        Assert.Equal({"12A9", "12A10"}, util.GetLotRange("12A9", "12A10"))
        ' A descending range and a range mixing a letter with a number are both refused.
        Assert.False(util.RangeIsValid("5", "2"))
        Assert.False(util.RangeIsValid("A", "3"))
    End Sub

    <Fact>
    Public Sub AuditArchiveSurvivesTheXmlRoundTrip()
        Dim archive As New AuditingResponse()
        ' The record ID is above Int32.MaxValue, so the round trip must keep it as a 64-bit value.
        ' The old value holds the characters XML must escape.
        archive.AuditRecords.Add(New AuditRecordEntity With {.RecordId = 5000000000L, .DatabaseName = "brateno", .TableName = "Documents",
                                                             .FieldName = "Notes", .OldValue = "a < b & c", .NewValue = "", .UpdateDate = #3/4/2024 10:15:00 AM#})

        Dim xml = archive.ToXml()
        Dim restored = xml.FromXml(Of AuditingResponse)()

        Assert.StartsWith("<?xml", xml)
        Dim record = Assert.Single(restored.AuditRecords)
        Assert.Equal(5000000000L, record.RecordId)
        Assert.Equal("a < b & c", record.OldValue)
        ' An empty new value comes back as an empty string, not Nothing.
        Assert.Equal("", record.NewValue)
        Assert.Equal(#3/4/2024 10:15:00 AM#, record.UpdateDate)
    End Sub

    <Fact>
    Public Sub SecretsEncryptEquallyUnderOneKeyAndDecryptOnlyWithIt()
        Dim security As New BrateNoSecUtil.Security()

        Dim stored = security.Encrypt("smtp-password", "first key")

        Assert.NotEqual("smtp-password", stored)
        ' Encrypting the same text under the same key gives identical output, so stored values can
        ' be compared directly.
        Assert.Equal(stored, security.Encrypt("smtp-password", "first key"))
        Assert.NotEqual(stored, security.Encrypt("smtp-password", "second key"))
        ' Changing a single character of the text changes the result.
        Assert.NotEqual(stored, security.Encrypt("smtp-passworD", "first key"))
        Assert.Equal("smtp-password", security.Decrypt(stored, "first key"))
        Assert.Equal(String.Empty, security.Decrypt(security.Encrypt(String.Empty, ""), ""))
        ' ThrowsAny accepts any CryptographicException subclass raised when the wrong key is used.
        Assert.ThrowsAny(Of CryptographicException)(Function() security.Decrypt(stored, "second key"))
        ' Text that Encrypt did not produce raises FormatException before any decryption happens.
        Assert.Throws(Of FormatException)(Function() security.Decrypt("plain old value", "first key"))
        ' GetHash is deterministic for equal input and differs when even one character is added.
        Assert.Equal(security.GetHash("server-db"), security.GetHash("server-db"))
        Assert.NotEqual(security.GetHash("server-db"), security.GetHash("server-db2"))
    End Sub

End Class
