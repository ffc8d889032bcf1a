' Describes one label file: its name, where the file sits under a resource folder given at
' construction, whether it can be printed, the condition that decides its use, and printer
' settings kept per workstation. Paths are rebuilt from the stored file name on each read, so
' setting FileName alone updates RelativeFilePath, AbsoluteFilePath and the extension-less name.
' Readers of Condition and of the printer-definition dictionary never get Nothing, because empty
' defaults stand in for unset fields.
Imports System.Collections.Generic
Imports System.ComponentModel
Namespace BrateNo
Public Class LabelContract
    Implements INotifyPropertyChanged
    Private _name As String
    Private _fileName As String
    Private _absoluteFilePath As String
    Private _printerDefinition As String
    Private _printerDefinitions As Dictionary(Of String, String)
    Private _isCurrentlySelected As Boolean
    Private _condition As ICondition
    Private _printerType As LabelPrinterType
    Private _batchScanningLabel As Boolean

#Region "Properties"
    Public Property Name() As String
        Set(ByVal value As String)
            _name = value
        End Set
        Get
            Return _name
        End Get
    End Property
    Public Property BatchScanningLabel() As Boolean
        Set(ByVal value As Boolean)
            _batchScanningLabel = value
        End Set
        Get
            Return _batchScanningLabel
        End Get
    End Property

    Public ReadOnly Property RelativeFilePath() As String
        Get
            If Not String.IsNullOrEmpty(_fileName) Then
                Dim tempFileName As String = _fileName
                ' This test must occur for files that were
                ' saved prior to version .90
                If tempFileName.Contains("\") Then
                    ' Keeps only the text after the last backslash, so "a\b.xml" becomes
                    ' "b.xml".
                    tempFileName = tempFileName.Substring(tempFileName.LastIndexOf("\") + 1)
                End If
                ' Returns the bare name with a leading backslash, for example b.xml yields \b.xml;
                ' an empty name gives an empty path instead.
                Return String.Format("\{0}", tempFileName)
            Else
                Return String.Empty
            End If

        End Get
    End Property
    Public ReadOnly Property AbsoluteFilePath() As String
        Get
            ' Joins the resource folder from the constructor with the name exactly as stored, so a
            ' name saved with folders, such as a\b.xml, keeps them, unlike RelativeFilePath.
            If Not String.IsNullOrEmpty(_fileName) Then
                ' OLD: resourcepath\Labels\labelfilename.xml
                ' NEW: resourcepath\labelfilename.xml
                Return String.Format("{0}\{1}", _absoluteFilePath, _fileName)
            Else
                Return String.Empty
            End If
            
        End Get
    End Property
    Public Property FileName() As String
        Set(ByVal value As String)
            _fileName = value
        End Set
        Get
            Return _fileName
        End Get
    End Property
    Public ReadOnly Property FileNameWithoutExstension() As String
        Get
            If Not String.IsNullOrEmpty(_fileName) Then
                ' Cuts at the last dot, so report.v2.xml gives report.v2.
                Return _fileName.Substring(0, _fileName.LastIndexOf("."))
            Else
                Return String.Empty
            End If
            
        End Get
       
    End Property
    Public ReadOnly Property IsPrintable() As Boolean
        Get
            ' A batch scanning label is not printable even when it has a file name.
            If String.IsNullOrEmpty(_fileName) Or BatchScanningLabel Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public Property Condition() As ICondition
        Set(ByVal value As ICondition)
            _condition = value
        End Set
        Get
            ' While no condition is set, a new always-true condition is returned on each read and
            ' the field stays Nothing, so ConditionalExpression is then empty.
            If _condition Is Nothing Then
                Return New AlwaysTrueCondition
            Else
                Return _condition
            End If
        End Get
    End Property
    Public ReadOnly Property ConditionalExpression() As String
        Get
            Return Condition.Expression
        End Get
    End Property
    Public Property PrinterType() As LabelPrinterType
        Set(ByVal value As LabelPrinterType)
            _printerType = value
        End Set
        Get
            Return _printerType
        End Get
    End Property
    Public Property IsCurrentlySelected() As Boolean
        Set(ByVal value As Boolean)
            _isCurrentlySelected = value
        End Set
        Get
            Return _isCurrentlySelected
        End Get
    End Property
#End Region

#Region "Events"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Raises PropertyChanged with the given property name for any bound listeners.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))

    End Sub
#End Region

#Region "Constructors"
    Public Sub New(ByVal labelResourcePath As String)
        _name = String.Empty
        _fileName = String.Empty
        _absoluteFilePath = String.Empty
        _printerDefinition = String.Empty
        ' Stores the resource folder that prefixes AbsoluteFilePath; the string fields start
        ' non-null so the path properties can test and format them.
        _absoluteFilePath = labelResourcePath
 
    End Sub
#End Region

#Region "Printer Definitions"

    Public Property PrinterDefinition() As String
        Set(ByVal value As String)
            _printerDefinition = value
        End Set
        Get
            Return _printerDefinition
        End Get
    End Property
    Public ReadOnly Property PrinterDefintionByWorkstation(ByVal workstation As String) As String
        Get
            ' An unset dictionary and an unknown workstation both yield an empty string rather
            ' than an error.
            If (_printerDefinitions IsNot Nothing) AndAlso (_printerDefinitions.ContainsKey(workstation)) Then
                Return _printerDefinitions(workstation)
            Else
                Return String.Empty
            End If
        End Get

    End Property
    Public ReadOnly Property UserDefinedPrinterDefinitions() As Dictionary(Of String, String)
        Get
            If _printerDefinitions IsNot Nothing Then
                Return _printerDefinitions
            Else
                ' A new empty dictionary is returned while the field is unset, so entries added to
                ' that returned dictionary are not kept by this object.
                Return New Dictionary(Of String, String)
            End If
        End Get
    End Property
#End Region

End Class
End Namespace
