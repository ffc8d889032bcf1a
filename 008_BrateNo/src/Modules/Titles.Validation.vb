Imports System.Data.OleDb
Imports CSA.Titles.Domain

' The titles module's checks of a title before it is saved: the office's required fields (each
' switched on by an option) and the warnings the clerk may pass over.
Namespace CSA.Titles.Validation

    ''' <summary>
    ''' Set the Require and Warn options first, then call Validate and read Errors. An option left
    ''' at its default of False or 0 leaves its check off, so a fresh validator reports nothing.
    ''' Each check adds its message to one shared list.
    ''' </summary>
    Public Class TitleValidator
        Private ReadOnly _title As BrateNo.Title
        ''' <summary>
        ''' This is the same list that Errors hands out. Validate empties it first, so a caller
        ''' holding the list sees only the latest run.
        ''' </summary>
        Private ReadOnly _errors As New List(Of ValidationError)

        Public Sub New(ByVal title As BrateNo.Title)
            _title = title
        End Sub

        Public Property RequireBody As Boolean
        Public Property RequireBrandCode As Boolean
        Public Property RequireOdometerFlag As Boolean
        Public Property RequireOdometerReading As Boolean
        Public Property RequirePurchaseDateTimeFrame As Boolean
        Public Property RequireSeller As Boolean
        Public Property RequireUsedPriorState As Boolean
        Public Property RequireVesselLength As Boolean
        Public Property RequireVin As Boolean
        Public Property RequireVehicleYear As Boolean
        Public Property RequireFourDigitYear As Boolean
        Public Property RequireIssueDate As Boolean
        Public Property RequireMake As Boolean
        Public Property RequirePriorTitleNumber As Boolean
        Public Property RequireOwnerName As Boolean
        Public Property RequireOnwerAddress As Boolean
        Public Property RequireFactoryPrice As Boolean
        Public Property RequireVessel As Boolean
        Public Property RequireHull As Boolean
        Public Property RequirePropulsion As Boolean
        Public Property WarnPurchaseDateIsOld As Boolean
        ''' <summary>
        ''' The month count is used by both the purchase-date requirement and the purchase-date
        ''' warning. At 0 the cutoff is today, so any purchase date before today counts as old.
        ''' </summary>
        Public Property WarnPurchaseDateMonths As Integer
        Public Property WarnHINLessThan12Characters As Boolean
        Public Property AllowFuturePurchaseDates As Boolean
        Public Property WarnOdometerLessOnTransfer As Boolean
        Public Property WarnIfVinActive As Boolean

        ''' <summary>What the last Validate found: errors (critical) and warnings.</summary>
        Public ReadOnly Property Errors As List(Of ValidationError)
            Get
                Return _errors
            End Get
        End Property

        ''' <summary>True when the title passes every check switched on, warnings included.</summary>
        Public Function Validate() As Boolean
            _errors.Clear()
            Dim t = _title
            Dim watercraft = t.TitleType = TitleTypes.Watercraft
            ' The same title number field is called HIN for watercraft and VIN otherwise, and the
            ' messages follow that.
            Dim vinName = If(watercraft, "HIN", "VIN")

            Require(RequireIssueDate, t.IssueDate.HasValue, "Please enter the issue date.")
            Require(RequireVin, Filled(t.VIN), "Please enter the " & vinName & ".")
            Require(RequireMake, Filled(t.Make1), "Please select the make.")
            Require(RequireVehicleYear, t.Year.GetValueOrDefault() > 0, "Please enter the year.")
            ' The four-digit check runs only when a year is given; a missing year is left to
            ' RequireVehicleYear. For example, a year of 98 fails here and 1998 passes.
            Require(RequireFourDigitYear AndAlso t.Year.HasValue, t.Year.GetValueOrDefault() >= 1000 AndAlso t.Year.GetValueOrDefault() <= 9999, "The year must have four digits.")
            Require(RequireBrandCode, t.BrandCode.HasValue, "Please select the brand.")
            Require(RequireOwnerName, Filled(t.OwnerName), "Please enter the owner's name.")
            Require(RequireOnwerAddress, Filled(t.OwnerAddress1) AndAlso Filled(t.OwnerCity) AndAlso Filled(t.OwnerState) AndAlso Filled(t.OwnerZip), "Please enter the owner's address.")
            Require(RequireSeller, Filled(t.SellerName), "Please enter the seller.")
            Require(RequireFactoryPrice, t.FactoryPrice.HasValue, "Please enter the factory price.")
            ' A title whose IsNew is null counts as used, because GetValueOrDefault gives False,
            ' so the prior-title checks still apply to it. Only an explicit True skips them.
            Require(RequirePriorTitleNumber AndAlso Not t.IsNew.GetValueOrDefault(), Filled(t.PriorTitleNumber), "Please enter the prior title number.")
            Require(RequireUsedPriorState AndAlso Not t.IsNew.GetValueOrDefault(), Filled(t.State), "Please enter the prior state of a used " & If(watercraft, "watercraft", "vehicle") & ".")
            If watercraft Then
                ' On a watercraft title the vessel length is read from OdometerRead, so the two
                ' kinds of title share that field.
                Require(RequireVesselLength, t.OdometerRead.GetValueOrDefault() > 0, "Please enter the vessel length.")
                Require(RequireVessel, Filled(t.VesselType), "Please select the vessel type.")
                Require(RequireHull, Filled(t.HullType), "Please select the hull type.")
                Require(RequirePropulsion, Filled(t.PropType), "Please select the propulsion type.")
                ' The HIN's length is counted after Trim. Surrounding spaces therefore neither
                ' cause the warning nor hide it.
                Warn(WarnHINLessThan12Characters AndAlso Filled(t.VIN) AndAlso t.VIN.Trim().Length < 12, "The HIN is shorter than 12 characters.")
            Else
                Require(RequireBody, Filled(t.Body), "Please select the body type.")
                Require(RequireOdometerReading, t.OdometerRead.HasValue, "Please enter the odometer reading.")
                Require(RequireOdometerFlag, Filled(t.OdometerFlag), "Please select the odometer flag.")
            End If

            If t.PurchaseDate.HasValue Then
                ' Only the date parts are compared, so a purchase dated today at any hour passes.
                Require(Not AllowFuturePurchaseDates, t.PurchaseDate.Value.Date <= Today, "The purchase date is in the future.")
                ' The cutoff is today moved back WarnPurchaseDateMonths months. For example, with
                ' 6 a purchase one day older than six months back is old. AddMonths keeps the day
                ' of the month where it can and otherwise uses the month's last day.
                Dim old = t.PurchaseDate.Value.Date < Today.AddMonths(-WarnPurchaseDateMonths)
                Require(RequirePurchaseDateTimeFrame, Not old, "The purchase date is more than " & WarnPurchaseDateMonths & " months ago.")
                ' The warning is skipped when the requirement is on, so an old date gives one
                ' critical error rather than the same message twice.
                Warn(WarnPurchaseDateIsOld AndAlso Not RequirePurchaseDateTimeFrame AndAlso old, "The purchase date is more than " & WarnPurchaseDateMonths & " months ago.")
            End If

            If WarnIfVinActive AndAlso Filled(t.VIN) Then
                ' This finds the newest other title with this VIN that is neither cancelled nor
                ' surrendered. It excludes this title's own ID, so re-saving a title does not flag
                ' itself. The values bind in the order of the question marks.
                Dim number = Scalar("SELECT Number FROM Titles WHERE VIN = ? AND ID <> ? AND (Cancelled IS NULL OR Cancelled = 0) AND (Surrendered IS NULL OR Surrendered = 0) ORDER BY ID DESC", t.VIN.Trim(), t.ID)
                Warn(number IsNot Nothing, "The " & vinName & " is on active title # " & CStr(number) & ".")
            End If

            ' The odometer comparison runs only for a title in the Terminated state that has both
            ' a reading and a prior title number.
            If WarnOdometerLessOnTransfer AndAlso t.ObjectState = DomainObjectStates.Terminated AndAlso t.OdometerRead.HasValue AndAlso Filled(t.PriorTitleNumber) Then
                Dim prior = Scalar("SELECT OdometerRead FROM Titles WHERE Number = ? AND ID <> ? ORDER BY ID DESC", t.PriorTitleNumber, t.ID)
                ' The prior title's reading can be null in the database. The DBNull test must come
                ' before CInt, which would fail on it.
                Warn(prior IsNot Nothing AndAlso Not IsDBNull(prior) AndAlso t.OdometerRead.Value < CInt(prior), "The odometer reading is less than on the prior title (" & CStr(prior) & ").")
            End If

            Return _errors.Count = 0
        End Function

        Private Sub Require(ByVal required As Boolean, ByVal ok As Boolean, ByVal message As String)
            ' Nothing is added unless the check is switched on. A failure becomes a critical
            ' error, whereas Warn adds a non-critical one.
            If required AndAlso Not ok Then _errors.Add(New ValidationError(message, True))
        End Sub

        Private Sub Warn(ByVal found As Boolean, ByVal message As String)
            If found Then _errors.Add(New ValidationError(message, False))
        End Sub

        Private Shared Function Filled(ByVal value As String) As Boolean
            ' A value of only spaces counts as missing, as null and empty do.
            Return Not String.IsNullOrWhiteSpace(value)
        End Function

        Private Shared Function Scalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
            ' Each query opens and closes its own connection through DataManager. OleDb binds
            ' parameters by position, so the "?" names are ignored and the values must come in the
            ' order the SQL uses them.
            Using cn = DataManager.OpenConnection(), cmd As New OleDbCommand(sql, cn)
                For Each value In values
                    cmd.Parameters.AddWithValue("?", value)
                Next
                ' ExecuteScalar returns the first column of the first row, or Nothing when no row
                ' matches; the callers test for that Nothing.
                Return cmd.ExecuteScalar()
            End Using
        End Function
    End Class

End Namespace
