' Describes one field on a request form's PDF: its name, its data type, an optional link to a
' MelriBex field and an optional option set of allowed values. Settable values pass through
' backing fields, and their setters raise PropertyChanged with the property name, the same pattern
' the form entity uses. PDFFieldId, ERequestFormId, PDFFileDataType and the linked entity objects
' are auto-properties that raise nothing. Each id and its entity object are separate properties,
' and nothing here keeps them in step.
Imports System.ComponentModel
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Entities
Public Class ERequestPDFFieldEntity
	Implements INotifyPropertyChanged
	Public Property PDFFieldId As Integer
	Public Property ERequestFormId As Integer
	Public Property ERequestFormEntity As ERequestFormEntity
	Private _fieldName As String

	Public Property FieldName As String
		Get
			Return _fieldName
		End Get
		Set(ByVal value As String)
			_fieldName = value
			NotifyPropertyChanged("FieldName")
		End Set
	End Property

	''' <summary>
	''' A plain string beside the numeric DataTypeId; setting it raises no change event.
	''' </summary>
	Public Property PDFFileDataType As String
	''' <summary>
	''' Nullable, so the field may carry no MelriBexFieldId. Check HasValue before reading Value.
	''' </summary>
	Private _melriBexFieldId As Integer?

	Public Property MelriBexFieldId As Integer?
		Get
			Return _melriBexFieldId
		End Get
		Set(ByVal value As Integer?)
			_melriBexFieldId = value
			NotifyPropertyChanged("MelriBexFieldId")
		End Set
	End Property

	Public Property MelriBexFieldEntity As MelriBexFieldEntity
	''' <summary>
	''' Nullable, so a field need not name an option set; check HasValue before reading Value.
	''' </summary>
	Private _eRequestFieldValueOptionSetId As Integer?

	Public Property ERequestFieldValueOptionSetId As Integer?
		Get
			Return _eRequestFieldValueOptionSetId
		End Get
		Set(ByVal value As Integer?)
			_eRequestFieldValueOptionSetId = value
			NotifyPropertyChanged("ERequestFieldValueOptionSetId")
		End Set
	End Property

	Public Property ERequestFieldValueOptionSetEntity As ERequestFieldValueOptionSetEntity
	Private _dataTypeId As Integer

	Public Property DataTypeId As Integer
		Get
			Return _dataTypeId
		End Get
		Set(ByVal value As Integer)
			_dataTypeId = value
			NotifyPropertyChanged("DataTypeId")
		End Set
	End Property

	Public Property DataTypeEntity As DataTypeEntity
	Private _autoLookup As Boolean

	Public Property AutoLookup As Boolean
		Get
			Return _autoLookup
		End Get
		Set(ByVal value As Boolean)
			_autoLookup = value
			NotifyPropertyChanged("AutoLookup")
		End Set
	End Property

	Private _isRequired As Boolean

	Public Property IsRequired As Boolean
		Get
			Return _isRequired
		End Get
		Set(ByVal value As Boolean)
			_isRequired = value
			NotifyPropertyChanged("IsRequired")
		End Set
	End Property

	Private _displayText As String

	Public Property DisplayText As String
		Get
			Return _displayText
		End Get
		Set(ByVal value As String)
			_displayText = value
			NotifyPropertyChanged("DisplayText")
		End Set
	End Property

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	''' <summary>
	''' Raises on every set, even when the value is unchanged; the string must equal the property
	''' name for bound listeners to pick it up.
	''' </summary>
	Private Sub NotifyPropertyChanged(info As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
	End Sub
End Class
End Namespace
