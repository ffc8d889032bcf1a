Namespace AlbeTec.Interfaces
''' <summary>
''' Describes one document search row. The ids are plain Integer, while RecordedDate and
''' ValidationDate are Date?, so a missing date is Nothing instead of a placeholder value.
''' DocumentNumber and DocumentNumberPadded are separate strings that implementations must keep
''' consistent. Member names such as AssesorNumbers are used exactly as declared.
''' </summary>
Public Interface IDocumentSearchResult

	''' <summary>
	''' Get or set the document id.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property DocumentId As Integer

	''' <summary>
	''' Creator id.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property CreatorId() As Integer

	''' <summary>
	''' Get or set the department id.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property DepartmentId() As Integer

	''' <summary>
	''' Get or set the document number.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property DocumentNumber() As String

	''' <summary>
	''' Get or set the file number.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property FileNumber() As String

	''' <summary>
	''' Get or set the instrument code.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property InstrumentCode() As String

	''' <summary>
	''' Get or set the instrument group ids.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property InstrumentGroupIds() As List(Of Integer)

	''' <summary>
	''' Get or set the recorded date.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property RecordedDate() As Date?

	''' <summary>
	''' Get or set whether the instrument can be shared.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property RestrictedInstrument() As Boolean

	''' <summary>
	''' Get or set the validation date.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property ValidationDate() As Date?

	''' <summary>
	''' Get or set the document number padded.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property DocumentNumberPadded As String

	''' <summary>
	''' Get or set the assessor numbers.
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Property AssesorNumbers As List(Of String)

End Interface
End Namespace
