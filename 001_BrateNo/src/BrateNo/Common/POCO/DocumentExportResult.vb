' Holds one recorded document's data for export and turns it into pipe-delimited text records.
' Each field is wrapped in double quotes, and each record starts with the platform newline rather
' than ending with one. The constructor fills every collection so the record builders can loop
' without Nothing checks. Single-record properties cover the return address, the notes and the
' main document data, while list properties emit one record per party, related-to document,
' assessor and image. Records are rebuilt from the current field values on each read, so fields
' must be filled before the line properties are read.
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync

Namespace BrateNo.Common.POCO
    Public Class DocumentExportResult

        ''' <summary>
        ''' Starts every list and the custom field set empty, so a fresh instance exports zero child
        ''' records instead of failing on Nothing in the For Each loops below.
        ''' </summary>
        Public Sub New()
            RelatedToDocuments = New List(Of RelatedToDocument)
            RelatedFromDocuments = New List(Of RelatedFromDocument)
            DALDADEXParties = New List(Of DALDADEXParty)
            Images = New List(Of DocumentImage)
            Parties = New List(Of DocumentParty)
            Legals = New List(Of DocumentLegal)
            Assessors = New List(Of DocumentAssessor)
            Collaterals = New List(Of DocumentCollateral)
            Classes = New List(Of DocumentClass)
            Fees = New List(Of DocumentFees)
            CustomFields = New DocumentCustomFields
        End Sub
        ''' <summary>
        ''' Builds the return-to record from the document number, addressee, two address lines, a
        ''' combined city/state/zip field and the returned date as yyyyMMdd, which is left empty
        ''' when DateReturned has no value.
        ''' </summary>
        Public ReadOnly Property FidlarDocumentReturnToLine As String
            Get
                ' City, state and zip are joined as City, State Zip with no Truncate limit. When
                ' all three are empty, the field becomes a comma followed by two spaces.
                Dim result As String = String.Format("{0}""{1}""|""{2}""|""{3}""|""{4}""|""{5}""|""{6}""",
                                                     Environment.NewLine,
                                                     DocumentNumber.Truncate(20),
                                                     ReturnTo.Truncate(100),
                                                     ReturnAddressLine1.Truncate(100),
                                                     ReturnAddressLine2.Truncate(100),
                                                     String.Format("{0}, {1} {2}", ReturnCity, ReturnState, ReturnZip),
                                                     If(DateReturned.HasValue, DateReturned.Value.ToString("yyyyMMdd"), String.Empty))
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Notes get a limit of 4000 here, while the main document record carries them again
        ''' through Truncate with a limit of only 50.
        ''' </summary>
        Public ReadOnly Property FidlarDocumentNotesLine As String
            Get
                Dim result As String = String.Format("{0}""{1}""|""{2}""",
                         Environment.NewLine,
                         DocumentNumber.Truncate(20),
                         Notes.Truncate(4000))
                Return result
            End Get
        End Property
        Public ReadOnly Property FidlarDocumentFileLine As String
            Get
                ' Ten quoted fields follow the newline. RecordDateTime feeds two of them, the date
                ' as yyyyMMdd and the 24-hour time as HHmmss, and both are empty when it has no
                ' value. Consideration is turned into text with the current culture before
                ' truncation, so its decimal separator follows the running thread. Only Book is
                ' swapped for an empty string when Nothing before Truncate.
                Dim result As String = String.Format("{0}""{1}""|""{2}""|""{3}""|""{4}""|""{5}""|""{6}""|""{7}""|""{8}""|""{9}""|""{10}""",
                                                     Environment.NewLine,
                                                     DocumentNumber.Truncate(20),
                                                     InstrumentCode.Truncate(50),
                                                     InstrumentName.Truncate(100),
                                                     If(RecordDateTime.HasValue, RecordDateTime.Value.ToString("yyyyMMdd"), String.Empty),
                                                     If(RecordDateTime.HasValue, RecordDateTime.Value.ToString("HHmmss"), String.Empty),
                                                     If(DocumentDate.HasValue, DocumentDate.Value.ToString("yyyyMMdd"), String.Empty),
                                                     Consideration.ToString.Truncate(20),
                                                     If(Book, String.Empty).Truncate(50),
                                                     Page.Truncate(50),
                                                     Notes.Truncate(50))
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Emits one record per party in list order: the document number, the Type value as text,
        ''' the same value converted to PartyTypes and rendered by name with limit 25, an
        ''' always-empty field, and the party name with limit 500.
        ''' </summary>
        Public ReadOnly Property FidlarPartyFileLines As List(Of String)
            Get
                Dim result As New List(Of String)
                For Each party As DocumentParty In Parties
                    Dim pl As String = String.Format("{0}""{1}""|""{2}""|""{3}""|""{4}""|""{5}""",
                                                     Environment.NewLine,
                                                     DocumentNumber.Truncate(20),
                                                     party.Type.ToString,
                                                     CType(party.Type, PartyTypes).ToString.Truncate(25),
                                                     String.Empty,
                                                     party.PartyName.Truncate(500))
                    result.Add(pl)
                Next
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Only RelatedToDocuments feed these records, and RelatedFromDocuments are not read here.
        ''' The related document number is written in full, with no Truncate limit, unless the
        ''' owning document number is limited to 20.
        ''' </summary>
        Public ReadOnly Property FidlarAssociatedDocumentLines As List(Of String)
            Get
                Dim result As New List(Of String)
                For Each AssociatedDocument As RelatedToDocument In RelatedToDocuments
                    Dim ad As String = String.Format("{0}""{1}""|""{2}""",
                         Environment.NewLine,
                         DocumentNumber.Truncate(20),
                         AssociatedDocument.DocumentNumber)
                    result.Add(ad)
                Next
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Emits one record per assessor, carrying only AssessorNumber1 with limit 50. An empty
        ''' Assessors list gives an empty result, so no parcel records are written.
        ''' </summary>
        Public ReadOnly Property FidlarParcelNumberLines As List(Of String)
            Get
                Dim result As New List(Of String)
                For Each assessor As DocumentAssessor In Assessors
                    Dim pl As String = String.Format("{0}""{1}""|""{2}""",
                                                     Environment.NewLine,
                                                     DocumentNumber.Truncate(20),
                                                     assessor.AssessorNumber1.Truncate(50))
                    result.Add(pl)
                Next
                Return result
            End Get
        End Property
        ''' <summary>
        ''' Emits one record per image: the page number converted to text with limit 5, then the
        ''' file name with limit 200. For example, page 3 of scan.tif becomes the fields 3 and
        ''' scan.tif after the document number.
        ''' </summary>
        Public ReadOnly Property FidlarImageFileLines As List(Of String)
            Get
                    Dim result As New List(Of String)
                    For Each image As DocumentImage In Images
                        Dim fl As String = String.Format("{0}""{1}""|""{2}""|""{3}""",
                                         Environment.NewLine,
                                         DocumentNumber.Truncate(20),
                                         image.PageNumber.ToString.Truncate(5),
                                         image.FileName.Truncate(200))
                        result.Add(fl)
                    Next
                    Return result
            End Get
        End Property
        ''' <summary>
        ''' Written first in every export record with limit 20, so it is the value that ties party,
        ''' parcel, image, note and related records back to their document.
        ''' </summary>
        Public Property DocumentNumber As String
        Public Property DocumentId As Integer
        Public Property Pages As Integer
        Public Property CreateDateTime As Date?
        Public Property Book As String
        Public Property Page As String
        Public Property VolCert As String
        Public Property InstrumentName As String
        Public Property RelatedToDocuments As List(Of RelatedToDocument)
        Public Property RelatedFromDocuments As List(Of RelatedFromDocument)
        Public Property Images As List(Of DocumentImage)
        Public Property IsRestricted As Boolean
        Public Property RecordDateTime As Date?
        Public Property DocumentDate As Date?
        Public Property ReturnTo As String
        Public Property ReturnAddressLine1 As String
        Public Property ReturnAddressLine2 As String
        Public Property ReturnCity As String
        Public Property ReturnState As String
        Public Property ReturnZip As String
        Public Property DateReturned As Date?
        Public Property FileNumber As String
        Public Property UCCDescription As String
        ''' <summary>
        ''' Being a plain Decimal, an unset consideration exports as 0 rather than as an empty
        ''' field.
        ''' </summary>
        Public Property Consideration As Decimal
        Public Property Notes As String
        Public Property ValidatedDate As Date?
        Public Property ReleasedBy As String
        Public Property ExpirationDate As Date?
        Public Property MortgageAmount As Decimal
        Public Property InstrumentId As Integer
        Public Property BookTypeName As String
        Public Property DepartmentName As String
        Public Property Parties As List(Of DocumentParty)
        Public Property Legals As List(Of DocumentLegal)
        Public Property Assessors As List(Of DocumentAssessor)
        Public Property Collaterals As List(Of DocumentCollateral)
        Public Property FieldGroupID As Integer
        Public Property CustomFields As DocumentCustomFields
        Public Property Classes As List(Of DocumentClass)
        Public Property Fees As List(Of DocumentFees)
        Public Property DocumentNumberPadded As String
        Public Property DALDADEXParties As List(Of DALDADEXParty)
        Public Property InstrumentCode As String
    End Class
End Namespace
