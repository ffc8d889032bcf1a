' Adapts Torrens certificate, memorial and transfer domain objects into flat, read-only views for
' the report designer through IReportable. TorrensReport wraps one certificate and, when
' constructed, builds a TorrensMemorialReport for each memorial and a TorrensTransferReport for
' each transfer from; Convert does this for a whole sequence. Date properties render record,
' cancelled and origin dates either as short dates or as month name, ordinal day and year, using
' the Suffixed extension. Each class lists its designer fields by reflecting over its own public
' properties, and TorrensReport names Memorials and Transfers as child reports through blank
' placeholder instances.
Imports BrateNo.Domain
Imports GrapeCity.ActiveReports
Namespace BrateNo.ReportDesigner 
<Serializable()> _
Public Class TorrensMemorialReport
	Implements IReportable, IComparable

#Region "Fields"

	''' <summary>
	''' Never Nothing after construction, since a missing memorial is replaced by an empty
	''' TorrensMemorial, so the getters below read it without null checks.
	''' </summary>
	Private _memorial As AutoTorrensModule.Domain.ITorrensMemorial

#End Region

#Region "Properties"



	Public ReadOnly Property ConsiderationText() As String
		Get
			Dim ret As String
			' A present consideration is written with a leading dollar sign and the decimal's own
			' formatting in the current culture, e.g. 1500.5 gives $1500.5; otherwise the text is
			' empty.
			If Me._memorial.Consideration.HasValue AndAlso Not String.IsNullOrEmpty(Me._memorial.Consideration) Then
				ret = String.Format("${0}", Me._memorial.Consideration.ToString())
			Else
				ret = String.Empty

			End If
			Return ret
		End Get
	End Property

	Public ReadOnly Property Consideration As Decimal
		Get
			' A missing consideration reads as 0 so numeric report fields always receive a number.
			If Me._memorial.Consideration.HasValue Then
				Return Me._memorial.Consideration.Value
			Else
				Return 0D
			End If
		End Get
	End Property

	Public ReadOnly Property DocumentDate() As Date?
		Get
			Return Me._memorial.DocumentDate
		End Get
	End Property

	Public ReadOnly Property DocumentNumber() As String
		Get
			Return Me._memorial.DocumentNumber
		End Get
	End Property

	Public ReadOnly Property InstrumentType() As String
		Get
			Return Me._memorial.InstrumentType
		End Get
	End Property

	Public ReadOnly Property RecordDate() As Date?
		Get
			Return Me._memorial.RecordDate
		End Get
	End Property

	Public ReadOnly Property Signature() As String
		Get
			Return Me._memorial.Signature
		End Get
	End Property

	Public ReadOnly Property Notes() As String
		Get
			Return Me._memorial.Notes
		End Get
	End Property

	Public ReadOnly Property SortOrder As Integer
		Get
			Return Me._memorial.SortOrder
		End Get
	End Property

	Public ReadOnly Property Number() As String
		Get
			Return Me._memorial.Number
		End Get
	End Property

	Public ReadOnly Property Page() As String
		Get
			Return Me._memorial.Page
		End Get
	End Property

	Public ReadOnly Property OwnerName() As String
		Get
			Return Me._memorial.OwnerName
		End Get
	End Property

	Public ReadOnly Property Volume() As String
		Get
			Return Me._memorial.Volume
		End Get
	End Property

	Public ReadOnly Property RunningFavor() As String
		Get
			Return Me._memorial.RunningFavor
		End Get
	End Property

	''' <summary>
	''' Being private, this is left out by the public-only GetProperties call in Fieldnames and so
	''' never appears as a designer field.
	''' </summary>
	Private ReadOnly Property TorrensCertificateId() As Integer
		Get
			Return Me._memorial.TorrensCertificateId
		End Get
	End Property

	Public ReadOnly Property Fieldnames As List(Of String) Implements IReportable.Fieldnames
		Get
			Dim ret As New List(Of String)
			' GetProperties without binding flags returns public properties only, so each public
			' property of this class becomes a field and adding one adds a field.
			For Each fld In GetType(TorrensMemorialReport).GetProperties
				ret.Add(fld.Name)
			Next

			Return ret
		End Get
	End Property
	Protected ReadOnly Property ChildReports As Dictionary(Of String, IReportable) Implements IReportable.ChildReports
        Get
            Return Nothing
        End Get
    End Property

#End Region

#Region "Constructors"

	''' <summary>
	''' Nothing is accepted so TorrensReport.ChildReports can build a blank instance whose only use
	''' is exposing field names.
	''' </summary>
	Public Sub New(memorial As AutoTorrensModule.Domain.ITorrensMemorial)
		If memorial IsNot Nothing Then
			Me._memorial = memorial
		Else
			Me._memorial = New AutoTorrensModule.Domain.TorrensMemorial
		End If

	End Sub

#End Region

#Region "Methods"
	Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo

	if TypeOf obj is TorrensMemorialReport then
		dim tmp = DirectCast(obj, TorrensMemorialReport)
		' Orders by SortOrder ascending: a memorial with SortOrder 2 compared with one at 5 gives
		' a negative result and sorts first.
		return SortOrder.CompareTo(tmp.SortOrder)
		else
			
		end if
	End Function
#End Region
End Class

<Serializable()> _
Public Class TorrensReport
    Implements IReportable

#Region "Fields"

    Private _certificate As AutoTorrensModule.Domain.ITorrensCertificate
	''' <summary>
	''' Both lists are filled once in the constructor and not refreshed if the certificate's
	''' memorials or transfers change later.
	''' </summary>
	Private _memorialReports As New List(Of TorrensMemorialReport)
	Private _transferReports As New List(Of TorrensTransferReport)
#End Region

#Region "Properties"

	Public ReadOnly Property Memorials As IList
		Get
			' Sorts the held list in place on every read using CompareTo; List.Sort is unstable,
			' so memorials with equal SortOrder can come back in any relative order.
			_memorialReports.Sort()
			Return _memorialReports
		End Get
	End Property

	Public ReadOnly Property Transfers As IList
		Get
			' Returned in the order of the certificate's TransfersFrom, without sorting.
			Return _transferReports
		End Get
	End Property
	

	Public ReadOnly Property Number() As String
		Get
			Return Me._certificate.Number
		End Get
	End Property

	Public ReadOnly Property AlternateLegalPlacement() As Boolean
		Get
			Return Me._certificate.AlternateLegalPlacement
		End Get
	End Property

	Public ReadOnly Property CertificateDate() As String
		Get
			' Short date text in the current culture, or empty text when there is no record date.
			If Me._certificate.RecordDate.HasValue Then
				Return Me._certificate.RecordDate.Value.ToShortDateString
			Else
				Return String.Empty
			End If
		End Get
	End Property
	
	''' <summary>
	''' A record date on the 22nd of March gives "March 22nd, " followed by the year; the month name
	''' follows the current culture.
	''' </summary>
	Public ReadOnly Property CertificateDateSuffixed() As String
		Get
			If Me._certificate.RecordDate.HasValue Then
				Dim cancelledDateMonth = Me._certificate.RecordDate.Value.ToString("MMMM")
				Dim cancelledDateDay = Me._certificate.RecordDate.Value.Day

				Return String.Format("{0} {1}, {2}", cancelledDateMonth,
					cancelledDateDay.Suffixed, Me._certificate.RecordDate.Value.Year)
			Else
				Return String.Empty
			End If
		End Get
	End Property

    ''' <summary>
    ''' Same layout as CertificateDateSuffixed but with the bare day, e.g. "March 22, " followed by
    ''' the year.
    ''' </summary>
    Public ReadOnly Property CertificateDateWithoutSuffix() As String
        Get
            If Me._certificate.RecordDate.HasValue Then
                Dim cancelledDateMonth = Me._certificate.RecordDate.Value.ToString("MMMM")
                Dim cancelledDateDay = Me._certificate.RecordDate.Value.Day

                Return String.Format("{0} {1}, {2}", cancelledDateMonth,
                    cancelledDateDay, Me._certificate.RecordDate.Value.Year)
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only the ordinal day, e.g. a record date on the 22nd gives "22nd".
    ''' </summary>
    Public ReadOnly Property CertificateDateDaySuffixed() As String
        Get
            If Me._certificate.RecordDate.HasValue Then
                Dim cancelledDateDay = Me._certificate.RecordDate.Value.Day
                Return cancelledDateDay.Suffixed()
            Else
                Return String.Empty
            End If
        End Get
    End Property

	Public ReadOnly Property CertificateType() As String
		Get
			Return Me._certificate.CertificateType
		End Get
	End Property

	Public ReadOnly Property DeedNumber() As String
		Get
			' Empty text when the certificate has no deed document, so the report never
			' dereferences a missing deed.
			If Me._certificate.DeedDocument IsNot Nothing Then
				Return Me._certificate.DeedDocument.Number
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerName() As String
		Get
			Return Me._certificate.OwnerName
		End Get
	End Property

	Public ReadOnly Property OwnerAddress() As String
		Get
			' Each owner address field here and below falls back to empty text when the
			' certificate has no Owner.
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.Address
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerCity() As String
		Get
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.City
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerCounty() As String
		Get
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.County
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerStateAbbreviation() As String
		Get
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.StateAbbreviation
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerState() As String
		Get
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.StateName
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OwnerZip() As String
		Get
			If Me._certificate.Owner IsNot Nothing Then
				Return Me._certificate.Owner.Zip
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property Status() As String
		Get
			Return Me._certificate.Status.ToString()
		End Get
	End Property

	Public ReadOnly Property FileNumber() As String
		Get
			Return Me._certificate.FileNumber
		End Get
	End Property

	Public ReadOnly Property Volume() As String
		Get
			Return Me._certificate.Volume
		End Get
	End Property

	Public ReadOnly Property Page() As String
		Get
			Return Me._certificate.Page
		End Get
	End Property

	Public ReadOnly Property CancelledDate() As Date
		Get
			' With no cancelled date this returns today's date, so this field alone cannot tell a
			' cancelled certificate from one without a date; CancelledDateText gives empty text in
			' that case.
			If Me._certificate.CancelledDate.HasValue Then
				Return Me._certificate.CancelledDate.Value
			Else
				Return Today
			End If
		End Get
	End Property

	Public ReadOnly Property Notes() As String
		Get
			Return Me._certificate.Notes
		End Get
	End Property

	Public ReadOnly Property CancelledDateText() As String
		Get
			' Produces the same text as CancelledDateSuffixed: month name, ordinal day and year,
			' or empty text when there is no cancelled date.
			If Me._certificate.CancelledDate.HasValue Then
				Dim cancelledDateMonth = Me._certificate.CancelledDate.Value.ToString("MMMM")
				Dim cancelledDateDay = Me._certificate.CancelledDate.Value.Day

				Return String.Format("{0} {1}, {2}", cancelledDateMonth,
					cancelledDateDay.Suffixed, Me._certificate.CancelledDate.Value.Year)
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property CancelledDateSuffixed() As String
		Get
			If Me._certificate.CancelledDate.HasValue Then
				Dim cancelledDateMonth = Me._certificate.CancelledDate.Value.ToString("MMMM")
				Dim cancelledDateDay = Me._certificate.CancelledDate.Value.Day

				Return String.Format("{0} {1}, {2}", cancelledDateMonth,
					cancelledDateDay.Suffixed, Me._certificate.CancelledDate.Value.Year)
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property CancelledByCertificateNumber() As String
		Get
			' Joins the numbers of the certificates this one was transferred to, skipping
			' transfers with no target certificate; targets 101 and 102 give "101, 102", and none
			' gives empty text.
			Dim ret As String = ""
			Dim div As String = ""
			For Each tf In Me._certificate.TransfersTo
				If Not tf.TransferredToCertificate Is Nothing Then
					ret &= div & tf.TransferredToCertificate.Number
					div = ", "
				End If
			Next
			Return ret
		End Get
	End Property

	Public ReadOnly Property Legal() As String
		Get
			Return Me._certificate.LegalDescription
		End Get
	End Property

	Public ReadOnly Property ConsiderationType() As String
		Get
			Return Me._certificate.ConsiderationType
		End Get
	End Property

	Public ReadOnly Property Fieldnames As List(Of String) Implements IReportable.Fieldnames
		Get
			Dim ret As New List(Of String)
			For Each fld In GetType(TorrensReport).GetProperties
				ret.Add(fld.Name)
			Next

			Return ret
		End Get
	End Property


	Protected ReadOnly Property ChildReports As Dictionary(Of String, IReportable) Implements IReportable.ChildReports
		Get
			' Placeholder instances built from Nothing carry the child field names; the keys match
			' the Memorials and Transfers property names, and a new dictionary is built on each
			' read.
			Dim ret As New Dictionary(Of String, IReportable)

			ret.Add("Memorials", New TorrensMemorialReport(Nothing))
			ret.Add("Transfers", New TorrensTransferReport(Nothing))
			Return ret
		End Get
	End Property

#End Region

#Region "Constructors"

	''' <summary>
	''' The certificate must not be Nothing, since its Memorials and TransfersFrom are enumerated at
	''' once; building each TorrensTransferReport may query the repository for that transfer's
	''' source certificate.
	''' </summary>
	Public Sub New(certificate As AutoTorrensModule.Domain.ITorrensCertificate)
		Me._certificate = certificate
		For Each mem In certificate.Memorials
			Me._memorialReports.Add(New TorrensMemorialReport(mem))
		Next

		For Each tf In certificate.TransfersFrom
			Me._transferReports.Add(New TorrensTransferReport(tf))
		Next
	End Sub

#End Region

#Region "Methods"
	Public Shared Function Convert(listOfConvertibles As IEnumerable(Of AutoTorrensModule.Domain.ITorrensCertificate)) As IList
		Dim retVal As New List(Of TorrensReport)

		' An array input is reused as it is; any other sequence is copied once with ToArray before
		' the loop.
		Dim result = TryCast(listOfConvertibles, AutoTorrensModule.Domain.ITorrensCertificate()) 
		If result Is Nothing Then
            result = listOfConvertibles.ToArray()
        End If

        ' Each certificate becomes a report; an empty input gives an empty list.
        For Each cert In result
			retVal.Add(New TorrensReport(cert))
        Next


        Return retVal
    End Function
#End Region

End Class

<Serializable()> _
Public Class TorrensTransferReport
	Implements IReportable

#Region "Fields"

	''' <summary>
	''' Never Nothing after construction; a missing transfer is replaced by an empty
	''' TorrensTransfer.
	''' </summary>
	Private _transfer As AutoTorrensModule.Domain.ITorrensTransfer

#End Region

#Region "Properties"

	Public ReadOnly Property Number() As String
		Get
			' When the source certificate number is null or empty, a fixed message is shown in its
			' place instead of empty text.
			If Not String.IsNullOrEmpty(Me._transfer.TransferredFromCertificateNumber) Then
				Return Me._transfer.TransferredFromCertificateNumber
			Else
				Return "Number for the transferred certificate does not exist."
			End If
		End Get
	End Property

	Public ReadOnly Property OriginDate() As Object
		Get
			' Both branches return strings: a short date in the current culture, or empty text
			' when no origin date can be found.
			Dim origin = originDateForTransfer()
			If origin.HasValue Then
				Return origin.Value.ToShortDateString
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OriginDateSuffixed() As String
		Get
			' Uses the same origin date as OriginDate, written as month name, ordinal day and
			' year.
			Dim originDate = originDateForTransfer()
			If originDate.HasValue Then
				Return String.Format("{0} {1}, {2}", originDate.Value.ToString("MMMM"),
						originDate.Value.Day.Suffixed, originDate.Value.Year)
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property OriginDateDaySuffixed() As String
		Get
			Dim originDate = originDateForTransfer()
			If originDate.HasValue Then
				Return originDate.Value.Day.Suffixed()
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property Volume() As String
		Get
			' A null source book becomes empty text so the report field never receives Nothing.
			If Not String.IsNullOrEmpty(Me._transfer.TransferredFromBook) Then
				Return Me._transfer.TransferredFromBook
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public ReadOnly Property Page() As String
		Get
			If Not String.IsNullOrEmpty(Me._transfer.TransferredFromPage) Then
				Return Me._transfer.TransferredFromPage
			Else
				Return String.Empty
			End If
		End Get
	End Property

    Protected ReadOnly Property ChildReports As Dictionary(Of String, IReportable) Implements IReportable.ChildReports
        Get
            Return Nothing
        End Get
    End Property

	Public ReadOnly Property Fieldnames As List(Of String) Implements IReportable.Fieldnames
		Get
			Dim ret As New List(Of String)
			For Each fld In GetType(TorrensTransferReport).GetProperties
				ret.Add(fld.Name)
			Next

			Return ret
		End Get
	End Property

#End Region

#Region "Constructors"

	Public Sub New(transfer As AutoTorrensModule.Domain.ITorrensTransfer)
		If transfer IsNot Nothing Then
			Me._transfer = transfer
		Else
			Me._transfer = New AutoTorrensModule.Domain.TorrensTransfer
		End If

		' Runs for blank instances too, but only queries the repository when the transfer carries
		' a source certificate number.
		loadTransferredFromCertificate()
	End Sub

#End Region

#Region "Methods"

	Private Sub loadTransferredFromCertificate()

		' Looks the source certificate up by number only when the transfer has a number but no
		' loaded certificate, and writes any match onto the wrapped transfer object itself so
		' originDateForTransfer can fall back to its record date; no match leaves it Nothing.
		If Me._transfer.TransferredFromCertificate Is Nothing AndAlso
				Not String.IsNullOrEmpty(Me._transfer.TransferredFromCertificateNumber) Then
			Dim cert = AutoTorrensModule.Repository.Torrens.GetSingle(Me._transfer.TransferredFromCertificateNumber)
			If Not cert Is Nothing Then
				Me._transfer.TransferredFromCertificate = cert
			End If
		End If
	End Sub

	Private Function originDateForTransfer() As Date?
		' Prefers the transfer's own date, then the source certificate's record date, then
		' Nothing, which the origin properties render as empty text.
		If Me._transfer.TransferDate.HasValue Then
			Return Me._transfer.TransferDate
		Else
			If Me._transfer.TransferredFromCertificate IsNot Nothing AndAlso
		  Me._transfer.TransferredFromCertificate.RecordDate.HasValue Then
				Return Me._transfer.TransferredFromCertificate.RecordDate
			Else
				Return Nothing
			End If
		End If
	End Function

#End Region

End Class
End Namespace
