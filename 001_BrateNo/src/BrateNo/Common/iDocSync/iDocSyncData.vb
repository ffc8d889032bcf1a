' Defines the shapes that XmlSerializer maps a document record onto: a root Document whose
' repeated child elements become lists and whose scalar data travels as string attributes, plus
' nested assessor, class, custom-field and fee types. Dates, amounts and counts stay raw strings,
' so any parsing falls to the code that consumes them. Properties marked XmlIgnore are neither
' read nor written by the serializer, so ids and flags must be set in code after deserialization.
' Several properties also implement interface members, so one object can be handed to code that
' works through those interfaces.
Imports BrateNo.Common.Interfaces
Imports System.Xml.Serialization

Namespace BrateNo.Common.iDocSync

	Public Class Document
		Implements IProtectedDocument
		Implements IProtectedDocumentInstrument

		''' <summary>
		''' XmlElement on a list makes each repeated Party element a direct child of Document with
		''' no wrapping element; the other list properties below follow the same pattern.
		''' </summary>
		<XmlElement("Party")>
		Public Property Parties As List(Of DocumentParty)
		<XmlElement("Legal")>
		Public Property Legals As List(Of DocumentLegal)
		<XmlElement("RelatedDocument")>
		Public Property RelatedDocuments As List(Of DocumentRelatedDocument)
		<XmlElement("Assessor")>
		Public Property Assessors As List(Of DocumentAssessor)
		<XmlElement("Collateral")>
		Public Property Collaterals As List(Of DocumentCollateral)
		''' <summary>
		''' With no attribute, this maps to a single child element named CustomFields; Fees below
		''' maps the same way.
		''' </summary>
		Public Property CustomFields As DocumentCustomFields
		<XmlElement("Class")>
		Public Property Classes As List(Of DocumentClass)
		Public Property Fees As DocumentFees
		<XmlElement("Image")>
		Public Property Images As List(Of DocumentImage)
		<XmlAttribute>
		Public Property Number As String
		<XmlAttribute>
		Public Property RecordDateTime As String
		<XmlAttribute>
		Public Property Type As String
		<XmlAttribute>
		Public Property Pages As String
		<XmlAttribute>
		Public Property Department As String
		<XmlAttribute>
		Public Property ReleasedBy As String
		<XmlAttribute>
		Public Property BookType As String
		<XmlAttribute>
		Public Property Book As String Implements IProtectedDocumentInstrument.Book
		<XmlAttribute>
		Public Property Page As String Implements IProtectedDocumentInstrument.Page
		<XmlAttribute>
		Public Property VolCert As String Implements IProtectedDocumentInstrument.VolCert
		<XmlAttribute>
		Public Property DocumentDate As String
		<XmlAttribute>
		Public Property ReturnTo As String
		<XmlAttribute>
		Public Property ReturnToAddress1 As String
		<XmlAttribute>
		Public Property ReturnToAddress2 As String
		<XmlAttribute>
		Public Property ReturnCity As String Implements IProtectedDocument.ReturnCity
		<XmlAttribute>
		Public Property ReturnState As String Implements IProtectedDocument.ReturnState
		<XmlAttribute>
		Public Property ReturnZip As String Implements IProtectedDocument.ReturnZip
		<XmlAttribute>
		Public Property ReturnDate As String
		<XmlAttribute>
		Public Property ValidatedDate As String
		<XmlAttribute>
		Public Property Notes As String
		<XmlAttribute>
		Public Property Consideration As String Implements IProtectedDocument.Consideration
		<XmlAttribute>
		Public Property Description As String
		<XmlAttribute>
		Public Property FileNumber As String Implements IProtectedDocument.FileNumber
		<XmlAttribute>
		Public Property Restricted As String
		<XmlAttribute>
		Public Property MortgageAmount As String Implements IProtectedDocument.MortgageAmount
		<XmlAttribute>
		Public Property ExpirationDate As String

		''' <summary>
		''' Everything marked XmlIgnore is skipped in both directions, so these keep their defaults
		''' (0, Nothing, False) until code assigns them.
		''' </summary>
		<XmlIgnore> Public Property InstrumentId As Integer
		<XmlIgnore> Public Property InstrumentName As String
		<XmlIgnore> Public Property IsInstrumentRestricted As Boolean
		<XmlIgnore> Public Property DocumentId As Integer
		''' <summary>
		''' Implements an interface member but never comes from XML, so it only holds a value once
		''' code sets it.
		''' </summary>
		<XmlIgnore> Public Property ConsiderationMortgage As String Implements IProtectedDocument.ConsiderationMortgage
		<XmlIgnore> Public Property IsProtectedDocument As Boolean
	End Class

	''' <summary>
	''' AnonymousType marks the type as having no named type of its own in a generated schema; its
	''' element name comes from the XmlElement on the property that uses it.
	''' </summary>
	<XmlType(AnonymousType:=True)>
	Public Class DocumentAssessor
		Implements IProtectedAssessorNumber

		<XmlAttribute>
		Public Property AssessorNumber1 As String Implements IProtectedAssessorNumber.AssessorNumber1

		<XmlAttribute>
		Public Property Sort As String

		<XmlIgnore> Public Property DocumentId As Integer
		<XmlIgnore> Public Property AssessorId As Integer
	End Class

	<XmlType(AnonymousType:=True)>
	Public Class DocumentClass
		Implements IProtectedDocumentClass

		<XmlAttribute>
		Public Property ClassName As String Implements IProtectedDocumentClass.ClassName
		<XmlIgnore> Public Property DocumentId As Integer
		<XmlIgnore> Public Property ClassId As Integer
	End Class

	<XmlType(AnonymousType:=True)>
	Public Class DocumentCustomFields
		''' <summary>
		''' Each Field element under CustomFields becomes one entry.
		''' </summary>
		<XmlElement("Field")>
		Public Property Fields As List(Of DocumentCustomFieldsField)

		<XmlAttribute>
		Public Property GroupName As String

		<XmlAttribute>
		Public Property TabName As String
	End Class

	<XmlType(AnonymousType:=True)>
	Public Class DocumentCustomFieldsField
		Implements IProtectedCustomField

		<XmlAttribute>
		Public Property Name As String

		<XmlAttribute>
		Public Property Type As String

		<XmlAttribute>
		Public Property Max As String

		<XmlAttribute>
		Public Property List As String

		<XmlAttribute>
		Public Property Sort As String

		''' <summary>
		''' The XML attribute is named Value, but in code it is read and written as FieldValue.
		''' </summary>
		<XmlAttribute("Value")>
		Public Property FieldValue As String Implements IProtectedCustomField.FieldValue

		<XmlIgnore> Public Property DocumentId As Integer
		<XmlIgnore> Public Property FieldGroupId As Integer
		<XmlIgnore> Public Property CustomFieldId As Integer

	End Class

	<XmlType(AnonymousType:=True)>
	Public Class DocumentFees
		''' <summary>
		''' The total stays a string, so it is not checked as a number during deserialization.
		''' </summary>
		<XmlAttribute>
		Public Property Total As String
		<XmlIgnore> Public Property DocumentId As Integer
	End Class

End Namespace
