' Builds a legal-size fee and reception report with one detail band per recorded document, plus
' subreports for parties, legals, account breakdowns and related documents. The initialization
' info passed to the public constructor decides which sections exist. Assigning DataSource runs
' _setFields and _InitializeSubReports. Detail_Format then feeds each row's subreports from
' ReportData by DocumentId, hides sections that are empty, and stacks the remaining controls by
' hand. It also keeps running document, page and fee totals, which the group footer prints.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.Reports.Interfaces
Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports

Namespace BrateNo.Reports
Partial Public Class FeeAndReceptionReportLegalSize

    ''' <summary>
    ''' Options that drive every section. Only the public constructor sets this; the private one
    ''' leaves it Nothing.
    ''' </summary>
    Private ReadOnly _reportInitializationInfo As FeeAndReceptionReportInitializationInfo

    ''' <summary>
    ''' Running totals summed in Detail_Format, one row at a time, and written out by
    ''' GroupFooter1_Format.
    ''' </summary>
    Private _documentCount As Integer
    Private _noResults As Boolean
    Private _pageCount As Integer
    Private _totalFees As Double

    ''' <summary>
    ''' Index of the next item in DataSource. Each detail band that has data moves it forward by
    ''' one. Its parity also picks the shading colour.
    ''' </summary>
    Private _reportRow As Integer = 0

    ''' <summary>
    ''' Private so the report is always built with its initialization info. The public overload
    ''' chains here so InitializeComponent runs before the field is set.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal initializationInfo As FeeAndReceptionReportInitializationInfo)
        Me.New()
        _reportInitializationInfo = initializationInfo
    End Sub

#Region "Events"
#Region "Report Form Events"

    ''' <summary>
    ''' Runs once per detail band. It takes the row at _reportRow, updates the totals, and fills
    ''' each enabled subreport with that document's records. It shows or hides each section based on
    ''' the options and on whether the row has data, then recomputes every control's Top from the
    ''' sizes of the sections above it. When there are no results, or the index is past the end of
    ''' the list, it does nothing.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail.Format

        Dim currentFees As FeeAndReceptionReportItem

        ' Each section has a pair of offsets. The "0" value is the design-time space to take away
        ' when the section is hidden. The "1" value is the extra height to add when it is shown:
        ' the control's height minus its design allowance. The names do not match the controls:
        ' ctlExtended tracks SubLegals, ctlRelated tracks txtNotes, ctlLegals tracks txtClasses,
        ' ctlSpacing/ctlSubHeight track rtfExtended, and ctlSubTop/ctlsubLength track the
        ' related-document pair. VB starts these locals at 0, so a hidden section adds only its
        ' negative offset.
        Dim ctlSpacing, ctlSubHeight, ctlsubLength As Double
        Dim ctlClasses0, ctlClasses1 As Double
        Dim ctlLegals0, ctlLegals1 As Double
        Dim ctlRelated0, ctlRelated1 As Double
        Dim ctlExtended0, ctlExtended1 As Double
        Dim ctlSubTop As Double = 0
        Dim ctlCollateral0, ctlCollateral1 As Double
        Dim ctlAssessor0, ctlAssessor1 As Double


        ' DataSource must be a List(Of FeeAndReceptionReportItem) for this cast to work. Any other
        ' IEnumerable given to ReportDataSource would fail here.
        If Not _noResults AndAlso CType(DataSource, List(Of FeeAndReceptionReportItem)).Count > _reportRow Then
            currentFees = CType(DataSource, List(Of FeeAndReceptionReportItem))(_reportRow)
            _documentCount += 1
            ' Val turns Pages and Fees into numbers. Text that does not start with a number counts
            ' as 0 instead of raising an error.
            _pageCount = _pageCount + Val(currentFees.Pages)
            _totalFees = _totalFees + Val(currentFees.Fees)


            ' ShowAllParties only matters when addresses are off. Then every grantor and grantee
            ' goes to the plain subreports. With addresses on, both branches fill the address
            ' subreports from the primary-party lists, filtered by the current DocumentId.
            If _reportInitializationInfo.ShowAllParties Then
                If _reportInitializationInfo.ShowAddresses Then
                    subGrantorInfo.Report.DataSource = ReportData.PrimaryGrantors.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                    subGranteeInfo.Report.DataSource = ReportData.PrimaryGrantees.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                Else
                    subGrantors.Report.DataSource = ReportData.Grantors.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                    subGrantees.Report.DataSource = ReportData.Grantees.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                End If
            Else
                If _reportInitializationInfo.ShowAddresses Then
                    subGrantorInfo.Report.DataSource = ReportData.PrimaryGrantors.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                    subGranteeInfo.Report.DataSource = ReportData.PrimaryGrantees.Where(Function(grantor) grantor.DocumentId = currentFees.DocumentId).ToList()
                End If
            End If

            ' Visibility is set again for each row. A document with no legals hides SubLegals, so
            ' the sizing below collapses that space for this band only.
            If _reportInitializationInfo.ShowLegals Then
                Dim legals = ReportData.Legals.Where(Function(legal) legal.DocumentId = currentFees.DocumentId).ToList()

                If legals.Any Then
                    SubLegals.Report.DataSource = legals
                    SubLegals.Visible = True
                Else
                    SubLegals.Visible = False
                End If

            End If

            If _reportInitializationInfo.ShowAccountBreakdown Then
                Dim accountBreakdowns =
                        ReportData.RevenueAccountsBreakdown.Where(
                            Function(accountBreakdown) accountBreakdown.DocumentId = currentFees.DocumentId).ToList

                If accountBreakdowns.Any Then
                    SubAccounts.Report.DataSource = accountBreakdowns
                    SubAccounts.Visible = True
                Else
                    SubAccounts.Visible = False
                End If
            End If

            ' Both related-document subreports use the same filter on DocumentId, but from
            ' separate lists. Each one hides on its own when empty.
            If _reportInitializationInfo.ShowRelatedDocuments Then
                Dim relatedTo = ReportData.RelatedToDocuments.Where(
                        Function(accountBreakdown) accountBreakdown.DocumentId = currentFees.DocumentId).ToList

                If relatedTo.Any Then
                    SubRelateTo.Report.DataSource = relatedTo
                    SubRelateTo.Visible = True
                Else
                    SubRelateTo.Visible = False
                End If

                Dim relatedFrom = ReportData.RelatedFromDocuments.Where(
                        Function(accountBreakdown) accountBreakdown.DocumentId = currentFees.DocumentId).ToList

                If relatedFrom.Any Then
                    SubRelateFrom.Report.DataSource = relatedFrom
                    SubRelateFrom.Visible = True
                Else
                    SubRelateFrom.Visible = False
                End If

            End If

            ' Notes, assessor, collateral and classes all follow the same rule. The label and text
            ' box appear together only when the option is on and the row's value is not null,
            ' empty or whitespace.
            If _reportInitializationInfo.ShowNotes AndAlso Not String.IsNullOrWhiteSpace(currentFees.Notes) Then
                txtNotes.Visible = True
                lblNotes.Visible = True
            Else
                txtNotes.Visible = False
                lblNotes.Visible = False
            End If

            If _reportInitializationInfo.ShowAssessorInfo AndAlso Not String.IsNullOrWhiteSpace(currentFees.AssessorNumbers) Then
                txtAssessor.Visible = True
                lblAssessor.Visible = True
            Else
                txtAssessor.Visible = False
                lblAssessor.Visible = False
            End If

            If _reportInitializationInfo.ShowCollateralInfo AndAlso Not String.IsNullOrWhiteSpace(currentFees.Collateral) Then
                txtCollateral.Visible = True
                lblCollateral.Visible = True
            Else
                txtCollateral.Visible = False
                lblCollateral.Visible = False
            End If

            If _reportInitializationInfo.ShowClasses AndAlso Not String.IsNullOrWhiteSpace(currentFees.Classes) Then
                txtClasses.Visible = True
                lblClasses.Visible = True
            Else
                txtClasses.Visible = False
                lblClasses.Visible = False
            End If

            '   Extended Fields
            rtfExtended.RTF = currentFees.ExtendedInfo

            ' The RTF is loaded before this test. The control therefore holds this row's text even
            ' when it ends up hidden.
            If _reportInitializationInfo.ShowExtendedFields AndAlso Not String.IsNullOrWhiteSpace(currentFees.ExtendedInfo) Then
                rtfExtended.Visible = True
            Else
                rtfExtended.Visible = False
            End If

            '   Size Grantor stuff

            If subGrantors.Visible Or subGrantees.Visible Then
                ' Uses the taller of the two party subreports; the tie case uses subGrantors.
                ' Example: heights 0.4 and 0.6 give ctlClasses1 = 0.569, so SubLegals.Top becomes
                ' 0.5 + 0.569 = 1.069. If neither is visible, it becomes 0.5 - 0.062 = 0.438. Only
                ' subGrantors/subGrantees are checked, not the address subreports.
                ctlClasses0 = 0
                If (subGrantors.Height > subGrantees.Height) Then
                    ctlClasses1 = subGrantors.Height - 0.031
                ElseIf (subGrantees.Height > subGrantors.Height) Then
                    ctlClasses1 = subGrantees.Height - 0.031
                Else
                    ctlClasses1 = subGrantors.Height - 0.031
                End If

            Else
                ctlClasses0 = 0.062
            End If

            '   Size Legal stuff
            If SubLegals.Visible Then
                ' Legals reserve 0.125 at design time, trimmed by 0.067 when shown. Assessor and
                ' notes use the same numbers; collateral, classes and extended text use about
                ' 0.188 and 0.094.
                ctlExtended0 = 0
                ctlExtended1 = SubLegals.Height - 0.067
            Else
                ctlExtended0 = 0.125
            End If

            '   Size Assessor stuff
            If txtAssessor.Visible Then
                ctlAssessor0 = 0
                ctlAssessor1 = txtAssessor.Height - 0.067
            Else
                ctlAssessor0 = 0.125
            End If

            '   Size Related To - Related From stuff
            If SubRelateTo.Visible Or SubRelateFrom.Visible Then
                ' ctlSubTop is added only to controls below the related pair, not to the pair
                ' itself. Both related subreports share one Top, so the taller one sets how far
                ' later controls move.
                ctlSubTop = 0
                If (SubRelateTo.Height > SubRelateFrom.Height) Then
                    ctlsubLength = SubRelateTo.Height - 0.031
                ElseIf (SubRelateFrom.Height > SubRelateTo.Height) Then
                    ctlsubLength = SubRelateFrom.Height - 0.031
                Else
                    ctlsubLength = SubRelateTo.Height - 0.031
                End If
            Else
                ctlSubTop = 0.063
            End If

            '   Size Notes stuff
            If txtNotes.Visible Then
                ctlRelated0 = 0
                ctlRelated1 = txtNotes.Height - 0.067
            Else
                ctlRelated0 = 0.125
            End If
            '   Size Collateral stuff
            If txtCollateral.Visible Then
                ctlCollateral0 = 0
                ctlCollateral1 = txtCollateral.Height - 0.094
            Else
                ctlCollateral0 = 0.188
            End If

            '   Size Classes stuff
            If txtClasses.Visible Then
                ctlLegals0 = 0
                ctlLegals1 = txtClasses.Height - 0.093
            Else
                ctlLegals0 = 0.187
            End If

            '    Size rich text stuff
            If rtfExtended.Visible Then
                ctlSpacing = 0
                ctlSubHeight = rtfExtended.Height - 0.094
            Else
                ctlSpacing = 0.188
            End If


            '   Place Legals
            SubLegals.Top = 0.5 + (-ctlClasses0 + ctlClasses1)

            '   Place Assessor
            txtAssessor.Top = 0.625 + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)
            ' The assessor box and label move by the party and legals offsets only. Each control's
            ' formula adds exactly the pairs for the sections placed above it.
            lblAssessor.Top = 0.625 + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)


            '   Place Related To-From
            SubRelateTo.Top = 0.75 + (-ctlAssessor0 + ctlAssessor1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)
            ' SubRelateTo and SubRelateFrom get the same Top because they sit side by side.
            SubRelateFrom.Top = 0.75 + (-ctlAssessor0 + ctlAssessor1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)


            '   Place notes
            txtNotes.Top = 0.875 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)
            ' The label is placed 0.025 above its text box, while the other label/box pairs share
            ' one Top.
            lblNotes.Top = 0.85 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)

            '   Place Parties -  Legals
            txtCollateral.Top = 1.063 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)
            ' Collateral starts at 1.063 and then adds the related and notes offsets to everything
            ' counted for the notes.
            lblCollateral.Top = 1.063 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1)

            ' Classes adds the collateral pair on top of the collateral formula, so a hidden
            ' collateral block (0.188) lifts classes by that amount.
            txtClasses.Top = 1.25 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1) + (-ctlCollateral0 + ctlCollateral1)
            lblClasses.Top = 1.25 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1) + (-ctlCollateral0 + ctlCollateral1)

            ' The rich text box adds the classes pair too. Its order in the list differs from the
            ' lines above, but the sum is the same.
            rtfExtended.Top = 1.375 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlCollateral0 + ctlCollateral1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1) + (-ctlLegals0 + ctlLegals1)

            ' With every optional section hidden, the offsets total 1.063. SubAccounts then sits
            ' at 1.55 - 1.063 = 0.487, just under the fixed header fields.
            SubAccounts.Top = 1.55 + (-ctlAssessor0 + ctlAssessor1) + (-ctlSubTop + ctlsubLength) + (-ctlRelated0 + ctlRelated1) + (-ctlCollateral0 + ctlCollateral1) + (-ctlClasses0 + ctlClasses1) + (-ctlExtended0 + ctlExtended1) + (-ctlLegals0 + ctlLegals1) + (-ctlSpacing + ctlSubHeight)

            ' Adds one bookmark per document, labelled with its document number, so the viewer's
            ' bookmark list can jump to each row.
            Detail.AddBookmark("Doc #" & currentFees.DocumentNumber)

            ' Incremented before the shading test, so the first row sees 1. Since 1/2 is not a
            ' whole number, it is white; row 2 is gray, giving gray on even rows.
            _reportRow += 1

            ' Shading and the separator line are alternatives. Line1 is only made visible when
            ' shading is off.
            If _reportInitializationInfo.DoShading Then
                If _reportRow / 2 = Int(_reportRow / 2) Then
                    Detail.BackColor = Color.FromArgb(220, 220, 220)
                Else
                    Detail.BackColor = Color.White
                End If
            Else
                Line1.Visible = True
            End If

        End If

    End Sub
    Private Sub FeeAndReceptionReportLegalSize_DataSourceChanged(sender As Object, e As EventArgs) Handles Me.DataSourceChanged
        ' DataSource.Count is late-bound, so any assigned source needs a Count member. _noResults
        ' must be set first, because both calls after it read it. _setFields resizes the header
        ' for an empty result, and _InitializeSubReports skips all subreport setup.
        _noResults = DataSource.Count = 0
        _setFields()
        _InitializeSubReports()
    End Sub

    Private Sub GroupFooter1_Format(sender As Object, e As EventArgs) Handles GroupFooter1.Format
        ' Runs after the detail bands, so it prints the totals gathered in Detail_Format.
        txtTotalDocs.Text = _documentCount
        txtTotalPages.Text = _pageCount
        txtTotalFees.Value = _totalFees
    End Sub

    Private Sub PageFooter_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter.BeforePrint
        ' Builds text such as "Page 3 of 10" from whatever the two page boxes hold when the footer
        ' prints.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
#End Region

#End Region

#Region "Methods"
    ''' <summary>
    ''' Picks and creates the subreport for each enabled section, and hides the containers of
    ''' disabled ones. Detail_Format later only sets DataSource and Visible on these, so any section
    ''' enabled here must have its Report set before rows format. With no results, nothing is
    ''' created.
    ''' </summary>
    Private Sub _InitializeSubReports()

        If Not _noResults Then
            ' The address-free party subreports (subGrantors/subGrantees) are only created when
            ' all parties are shown without addresses. In every other combination they stay
            ' hidden, and the sizing in Detail_Format treats them as absent.
            If _reportInitializationInfo.ShowAllParties Then
                If _reportInitializationInfo.ShowAddresses Then
                    subGrantorInfo.Report = New FeeAndReceptionPartyWithAddressSubreport()
                    subGranteeInfo.Report = New FeeAndReceptionPartyWithAddressSubreport()
                    subGrantors.Visible = False
                    subGrantees.Visible = False
                    TextBox3.Visible = False
                    TextBox4.Visible = False
                Else
                    TextBox4.Visible = True
                    TextBox3.Visible = True
                    subGrantorInfo.Visible = False
                    subGranteeInfo.Visible = False
                    subGrantors.Report = New FeeAndReceptionPartySubreport()
                    subGrantees.Report = New FeeAndReceptionPartySubreport()

                End If
            Else
                If _reportInitializationInfo.ShowAddresses Then
                    subGrantorInfo.Visible = True
                    subGranteeInfo.Visible = True
                    subGrantorInfo.Report = New FeeAndReceptionPartyWithAddressSubreport()
                    subGranteeInfo.Report = New FeeAndReceptionPartyWithAddressSubreport()
                    TextBox3.Visible = False
                    TextBox4.Visible = False

                Else
                    TextBox3.Visible = True
                    TextBox4.Visible = True
                    subGranteeInfo.Visible = False
                    subGrantorInfo.Visible = False
                End If
                subGrantors.Visible = False
                subGrantees.Visible = False
            End If

            ' Blank custom labels get default names. These are written into the shared
            ' LegalsSubreportInitializationInfo, which is also passed to the subreport
            ' constructor, so the caller's object sees the change too.
            If _reportInitializationInfo.ShowLegals Then
                If String.IsNullOrWhiteSpace(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel1) Then
                    _reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel1 = "Custom1"
                End If
                If String.IsNullOrWhiteSpace(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel2) Then
                    _reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel2 = "Custom2"
                End If
                If String.IsNullOrWhiteSpace(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel3) Then
                    _reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel3 = "Custom3"
                End If
                ' Metes-and-bounds legals use their own subreport class. Both branches apply the
                ' same three labels after construction.
                If _reportInitializationInfo.UseMetesAndBounds Then
                    Dim legalsMetes = New FeeAndReceptionLegalSizeMetesSubreport(_reportInitializationInfo.LegalsSubreportInitializationInfo)
                    SubLegals.Report = legalsMetes
                    legalsMetes.SetCustom1Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel1)
                    legalsMetes.SetCustom2Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel2)
                    legalsMetes.SetCustom3Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel3)
                Else
                    Dim legals = New FeeAndReceptionLegalSubreportLegalSize(_reportInitializationInfo.LegalsSubreportInitializationInfo)
                    SubLegals.Report = legals
                    legals.SetCustom1Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel1)
                    legals.SetCustom2Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel2)
                    legals.SetCustom3Label(_reportInitializationInfo.LegalsSubreportInitializationInfo.CustomLabel3)
                End If
            Else
                SubLegals.Visible = False
            End If

            If _reportInitializationInfo.ShowAccountBreakdown Then
                Dim accountsSubreport = New FeeAndReceptionAccountBreakdownSubreport()
                SubAccounts.Report = accountsSubreport
            Else
                SubAccounts.Visible = False
            End If

            If _reportInitializationInfo.ShowRelatedDocuments Then
                ' One initialization object carries the book and page labels into both related
                ' subreports. Each subreport is a separate instance with its own title.
                Dim subRelatedInfoInfo = New FeeAndReceptionRelatedInformationSubreportInitializationInfo()
                subRelatedInfoInfo.BookLabel = _reportInitializationInfo.BookLabel
                subRelatedInfoInfo.PageLabel = _reportInitializationInfo.PageLabel

                Dim subRelatedInfo = New FeeAndReceptionRelatedInformationSubreport(subRelatedInfoInfo)
                subRelatedInfo.SetTitle("Relates To:")
                SubRelateTo.Report = subRelatedInfo
                subRelatedInfo = New FeeAndReceptionRelatedInformationSubreport(subRelatedInfoInfo)
                subRelatedInfo.SetTitle("Relates From:")
                SubRelateFrom.Report = subRelatedInfo
            Else
                SubRelateTo.Visible = False
                SubRelateFrom.Visible = False
            End If


        End If

    End Sub
    ''' <summary>
    ''' Applies the report-wide settings: data fields, formats, header text, optional columns and
    ''' the disclaimer. It runs on every DataSource change, before the subreports are set up.
    ''' </summary>
    Private Sub _setFields()

        'Specific to this report

        If _reportInitializationInfo.ShowFullReturnTo Then
            txtReturnTo.DataField = "FullReturnTo"
        Else
            txtReturnTo.DataField = "ReturnTo"
        End If

        If _reportInitializationInfo.UseLongTimeFormat Then
            TextBox1.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox1.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        lblCountyName.Text = _reportInitializationInfo.CountyName
        ' Stamped when the data source is assigned, not when each page prints.
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = _reportInitializationInfo.CriteriaString

        If _reportInitializationInfo.ShowVolumeCert Then
            lblVol.Visible = True
            lblVol.Text = VolCertLabel
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        BookReportLabel.Text = _reportInitializationInfo.BookLabel
        PageReportLabel.Text = _reportInitializationInfo.PageLabel

        ' An empty result enlarges the page header to 2 and shows the no-data label at 1.5. The
        ' column-visibility choices below are skipped in that case.
        If _noResults Then
            PageHeader.Height = 2.0F
            lblNoData.Visible = True
            lblNoData.Top = 1.5F
        End If

        If Not _noResults Then
            If Not _reportInitializationInfo.ShowConsideration Then
                TextBox13.Visible = False
                Label14.Visible = False
            Else
                TextBox13.Visible = True
                Label14.Visible = True
            End If
            If Not _reportInitializationInfo.ShowReturnDate Then
                Label19.Visible = False
                txtReturnDate.Visible = False
            Else
                Label19.Visible = True
                txtReturnDate.Visible = True
            End If
        End If

        ' A blank assessor label falls back to "Assessor #:". Otherwise a colon is added, so a
        ' label of "Parcel" becomes "Parcel:".
        If String.IsNullOrWhiteSpace(_reportInitializationInfo.AssessorLabel) Then
            lblAssessor.Text = "Assessor #:"
        Else
            lblAssessor.Text = String.Format("{0}:", _reportInitializationInfo.AssessorLabel)
        End If

        ' Only ever hides the box here. Detail_Format decides again per row, and keeps it hidden
        ' as long as ShowExtendedFields is off.
        If Not _reportInitializationInfo.ShowExtendedFields Then
            rtfExtended.Visible = False
        End If

        If _reportInitializationInfo.ShowDisclaimer Then
            txtDisclaimer.Text = _reportInitializationInfo.Disclaimer
        Else
            txtDisclaimer.Visible = False
        End If

    End Sub

#End Region

#Region "IFeesAndRecpReport Implementation"
    ''' <summary>
    ''' Detail_Format reads the party, legal, account and related lists from this by DocumentId. It
    ''' must be set before rows format whenever any of those options is on.
    ''' </summary>
    Public Property ReportData As FeeAndReceptionReportData Implements IFeeAndReceptionReport.ReportData
    ''' <summary>
    ''' Reads and writes DataSource directly, so assigning it sets the source that DataSourceChanged
    ''' and Detail_Format read.
    ''' </summary>
    Public Property ReportDataSource As IEnumerable(Of FeeAndReceptionReportItem) Implements IFeeAndReceptionReport.ReportDataSource
        Get
            Return DataSource
        End Get
        Set
            DataSource = Value
        End Set
    End Property
#End Region

End Class
End Namespace
