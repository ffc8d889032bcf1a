Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Data.OleDb

''' <summary>
''' LINQ to SQL view of the BrateNo tables the DALDADEX export reads: documents with their
''' department, primary instrument, parties, legals, related documents and images, and the event
''' log that marks documents as changed. Built on the exporter's connection string.
''' </summary>
<Database(Name:="brateno")>
Public Class BrateNoDataDC
    Inherits DataContext

    ''' <summary>
    ''' One mapping source is shared by every context built here, so the Table and Column attributes
    ''' on the entity classes below are turned into a mapping once and then reused.
    ''' </summary>
    Private Shared ReadOnly mappingSource As MappingSource = New AttributeMappingSource

    Public Sub New(ByVal connection As String)
        ' The string is wrapped in an OleDbConnection and handed, with the shared mapping, to
        ' DataContext, which opens the connection itself when a query runs.
        MyBase.New(New OleDbConnection(connection), mappingSource)
    End Sub

    ''' <summary>
    ''' Each table property asks GetTable for its typed table. Queries composed on it reach the
    ''' database only when they are enumerated, as Exporter does with ToList.
    ''' </summary>
    Public ReadOnly Property Documents As Table(Of Document)
        Get
            Return Me.GetTable(Of Document)()
        End Get
    End Property

    Public ReadOnly Property Departments As Table(Of Department)
        Get
            Return Me.GetTable(Of Department)()
        End Get
    End Property

    Public ReadOnly Property EventLogs As Table(Of EventLogEntry)
        Get
            Return Me.GetTable(Of EventLogEntry)()
        End Get
    End Property

    ''' <summary>
    ''' One row per document and instrument pair. Exporter joins it to Instruments on InstrumentID
    ''' and keeps only rows flagged IsPrimary.
    ''' </summary>
    Public ReadOnly Property DocInstruments As Table(Of DocInstrument)
        Get
            Return Me.GetTable(Of DocInstrument)()
        End Get
    End Property

    Public ReadOnly Property Instruments As Table(Of Instrument)
        Get
            Return Me.GetTable(Of Instrument)()
        End Get
    End Property

    Public ReadOnly Property Parties As Table(Of Party)
        Get
            Return Me.GetTable(Of Party)()
        End Get
    End Property

    Public ReadOnly Property Legals As Table(Of Legal)
        Get
            Return Me.GetTable(Of Legal)()
        End Get
    End Property

    Public ReadOnly Property RelatedDocs As Table(Of RelatedDoc)
        Get
            Return Me.GetTable(Of RelatedDoc)()
        End Get
    End Property

    ''' <summary>
    ''' The property is named Images, but its rows are DocImage objects mapped to dbo.Images.
    ''' </summary>
    Public ReadOnly Property Images As Table(Of DocImage)
        Get
            Return Me.GetTable(Of DocImage)()
        End Get
    End Property

End Class

''' <summary>
''' Most columns are nullable types, so a NULL in the database reads as Nothing. Exporter appends ""
''' to these values to write empty attributes instead.
''' </summary>
<Table(Name:="dbo.Documents")>
Public Class Document
    <Column(IsPrimaryKey:=True)> Public Property DocID As Integer
    <Column> Public Property DocNumber As String
    ''' <summary>
    ''' When this is Nothing, Exporter's department lookup matches no row and the Department
    ''' attribute comes out empty.
    ''' </summary>
    <Column> Public Property DepartmentID As Integer?
    <Column> Public Property RecordDateTime As Date?
    <Column> Public Property CreateDateTime As Date?
    <Column> Public Property LastModDateTime As Date?
    <Column> Public Property Pages As Integer?
    <Column> Public Property Notes As String
End Class

<Table(Name:="dbo.Departments")>
Public Class Department
    <Column(IsPrimaryKey:=True)> Public Property DeptID As Integer
    <Column> Public Property DeptName As String
    <Column> Public Property ExportToDALDADEX As Boolean?
End Class

''' <summary>
''' No column is marked IsPrimaryKey, so LINQ to SQL can query this table but does not track its
''' rows for update or delete.
''' </summary>
<Table(Name:="dbo.EventLog")>
Public Class EventLogEntry
    <Column> Public Property ItemID As Integer?
    <Column> Public Property ItemType As Integer?
    <Column> Public Property EventDateTime As Date?
End Class

''' <summary>
''' The key is the pair DocID and InstrumentID, so one document can carry several instruments. A
''' NULL IsPrimary fails Exporter's IsPrimary = True test, the same as False.
''' </summary>
<Table(Name:="dbo.DocInstruments")>
Public Class DocInstrument
    <Column(IsPrimaryKey:=True)> Public Property DocID As Integer
    <Column(IsPrimaryKey:=True)> Public Property InstrumentID As Integer
    <Column> Public Property Book As String
    <Column> Public Property Page As String
    <Column> Public Property IsPrimary As Boolean?
End Class

<Table(Name:="dbo.Instruments")>
Public Class Instrument
    <Column(IsPrimaryKey:=True)> Public Property InstrumentID As Integer
    <Column> Public Property Name As String
End Class

<Table(Name:="dbo.Parties")>
Public Class Party
    <Column(IsPrimaryKey:=True)> Public Property PartyID As Integer
    <Column> Public Property DocID As Integer?
    <Column> Public Property PartyName As String
    <Column> Public Property PartyType As Integer?
    <Column> Public Property SortOrder As Integer?
End Class

<Table(Name:="dbo.Legals")>
Public Class Legal
    <Column(IsPrimaryKey:=True)> Public Property LegalID As Integer
    <Column> Public Property DocID As Integer?
    <Column> Public Property Block As String
    <Column> Public Property Lot As String
    <Column> Public Property Sec As String
    <Column> Public Property Twp As String
    <Column> Public Property Rge As String
    ''' <summary>
    ''' The property is mapped to the column named Legal, and Exporter writes it back out under that
    ''' name as the Legal attribute.
    ''' </summary>
    <Column(Name:="Legal")> Public Property LegalText As String
End Class

<Table(Name:="dbo.RelatedDocs")>
Public Class RelatedDoc
    ''' <summary>
    ''' The key is the pair DocID and RelatedDocID. The related number, book and page are stored on
    ''' this row, so Exporter needs no second lookup.
    ''' </summary>
    <Column(IsPrimaryKey:=True)> Public Property DocID As Integer
    <Column(IsPrimaryKey:=True)> Public Property RelatedDocID As Integer
    <Column> Public Property RelatedDocNumber As String
    <Column> Public Property RelatedBook As String
    <Column> Public Property RelatedPage As String
End Class

''' <summary>
''' This table has no key either. PageNumber sets the order of the images and goes into the name of
''' each copied image file.
''' </summary>
<Table(Name:="dbo.Images")>
Public Class DocImage
    <Column> Public Property DocID As Integer?
    <Column> Public Property RelativePath As String
    <Column> Public Property Filename As String
    <Column> Public Property PageNumber As Integer?
End Class
