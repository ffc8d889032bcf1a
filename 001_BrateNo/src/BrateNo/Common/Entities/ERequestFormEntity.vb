' Describes a request form and the PDF fields it carries, and reports edits to its bindable values
' through INotifyPropertyChanged. The ids and the name are stored in backing fields, and each
' setter raises PropertyChanged with the property's name. ERequestFormId, ProductId, PDFPath, the
' linked entity objects and FormFields are plain auto-properties and raise nothing. Each linked
' entity sits beside its id, and nothing here keeps the two in step.
Imports System.ComponentModel
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Entities
Public Class ERequestFormEntity
	Implements INotifyPropertyChanged
	Public Property ERequestFormId As Integer
	Private _eRequestTypeId As Integer

	Public Property ERequestTypeId As Integer
		Get
			Return _eRequestTypeId
		End Get
		Set(ByVal value As Integer)
			_eRequestTypeId = value
			NotifyPropertyChanged("ERequestTypeId")
		End Set
	End Property

	''' <summary>
	''' Starts as an empty string rather than Nothing.
	''' </summary>
	Public Property ProductId As String = String.Empty
	Public Property PDFPath As String

	Private _receiptInstrumentId As Integer

	Public Property ReceiptInstrumentId As Integer
		Get
			Return _receiptInstrumentId
		End Get
		Set(ByVal value As Integer)
			_receiptInstrumentId = value
			NotifyPropertyChanged("ReceiptInstrumentId")
		End Set
	End Property

	Private _defaultSourceId As Integer

	Public Property DefaultSourceId As Integer
		Get
			Return _defaultSourceId
		End Get
		Set(ByVal value As Integer)
			_defaultSourceId = value
			NotifyPropertyChanged("DefaultSourceId")
		End Set
	End Property

	Public Property ReceiptInstrumentEntity As InstrumentEntity
	Public Property SourceEntity As SourceEntity
	Private _receiptDepartmentId As Integer

	Public Property ReceiptDepartmentId As Integer
		Get
			Return _receiptDepartmentId
		End Get
		Set(ByVal value As Integer)
			_receiptDepartmentId = value
			NotifyPropertyChanged("ReceiptDepartmentId")
		End Set
	End Property

	Private _name As String

	Public Property Name As String
		Get
			Return _name
		End Get
		Set(ByVal value As String)
			_name = value
			NotifyPropertyChanged("Name")
		End Set
	End Property

	Public Property ReceiptDepartmentEntity As DepartmentEntity
	Public Property ERequestTypeEntity As ERequestTypeEntity

	''' <summary>
	''' Starts as an empty list, so fields can be added without a Nothing check; assigning a new
	''' list raises no event.
	''' </summary>
	Public Property FormFields As List(Of ERequestPDFFieldEntity) = New List(Of ERequestPDFFieldEntity)

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	''' <summary>
	''' The string must match the property name exactly for bound listeners to react; setters call
	''' this even when the value is unchanged.
	''' </summary>
	Private Sub NotifyPropertyChanged(info As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
	End Sub
End Class
End Namespace
