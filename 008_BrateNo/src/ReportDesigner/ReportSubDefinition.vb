' Wraps one stored report sub-definition row, keeping its layout as XML text and converting it to
' and from an ActiveReports SectionReport. Open loads the row by ID through ServerDataDC and
' rebuilds Report from the stored layout. Save serializes the current Report back into layout
' text, then updates or inserts the row and keeps the resulting ID. Reading LayoutData
' re-serializes from Report first, while LayoutValue returns the held text as it is.
Imports GrapeCity.ActiveReports
Imports BrateNo
Imports BrateNo.Classes
Imports BrateNo.Classes.ReportDesigner

Namespace BrateNo.ReportDesigner 
Public Class ReportSubDefinition
	Implements IDefintion
	Public Property SubDefinitionId As Integer

    Public Property ReportDefinitionID As Integer
        Get
            Return _ReportDefinitionID
        End Get
        Set(value As Integer)
            _ReportDefinitionID = value
        End Set
    End Property
    Private _ReportDefinitionID As Integer

    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String

    Public Property Report As SectionReport Implements IDefintion.Report
        Get
            Return _Report
        End Get
        Set(value As SectionReport)
            _Report = value
        End Set
    End Property
    Private _Report As SectionReport

    Public Property LayoutData As String Implements IDefintion.LayoutData
        Get
            ' Re-serializing on every read makes the getter reflect edits made to Report since
            ' loading; it needs Report to be assigned, because FromReport calls SaveLayout on it.
            Call FromReport(Me._Report)
            Return _LayoutData
        End Get
        Set(value As String)
            _LayoutData = value
        End Set
    End Property
    Private _LayoutData As String
	''' <summary>
	''' Unlike LayoutData, this does not touch Report, so it is readable when no Report is assigned
	''' and shows the text as last loaded or serialized.
	''' </summary>
	Public ReadOnly Property LayoutValue As String
        Get
            Return _LayoutData
        End Get
    End Property

    ''' <summary>
    ''' Fields are copied before ToReport runs because ToReport parses the copied layout text;
    ''' swapping the order would parse stale or null text.
    ''' </summary>
    Private Sub LoadDefinition(def As BrateNo.ReportSubDefinition)
        With def
            Me._Name = .Name
            Me.SubDefinitionId = .ReportSubDefinitionID
            Me._ReportDefinitionID = .ReportDefinitionID
            Me._LayoutData = .LayoutData
        End With

        Me._Report = ToReport()

    End Sub

    Public Function Open(ByVal id As Integer) As Boolean
        Using dc As New ServerDataDC
            Dim d As BrateNo.ReportSubDefinition = (From i In dc.ReportSubDefinitions Where i.ReportSubDefinitionID = id).FirstOrDefault()
            ' An unknown ID leaves every field of this object as it was.
            If d Is Nothing Then Return False

            LoadDefinition(d)
        End Using

        Return True
    End Function

    Public Function Save() As Boolean

        Using db As New ServerDataDC

            ' The current Report is serialized before saving; the held layout text is saved as it
            ' is only when no Report is assigned.
            If Me._Report IsNot Nothing Then FromReport(Me._Report)

            Dim o As BrateNo.ReportSubDefinition
            ' A nonzero ID updates the existing row, and if that row no longer exists nothing is
            ' written and False is returned; an ID of zero inserts a new row.
            If Me.SubDefinitionId <> 0 Then
                Dim ol = (From i In db.ReportSubDefinitions Where i.ReportSubDefinitionID = Me.SubDefinitionId).FirstOrDefault
                If ol Is Nothing Then Return False
                o = ol
            Else
                o = New BrateNo.ReportSubDefinition
                db.ReportSubDefinitions.InsertOnSubmit(o)
            End If
            With o
                .Name = Me._Name
                .ReportDefinitionID = Me._ReportDefinitionID
                .LayoutData = Me._LayoutData
            End With

            db.SubmitChanges()
            ' Reading the ID back after SubmitChanges means a later Save on this object updates
            ' the same row instead of inserting another.
            Me.SubDefinitionId = o.ReportSubDefinitionID

        End Using

        Return True
    End Function

    Public Function ToReport() As SectionReport Implements IDefintion.ToReport
        Dim ret As New SectionReport

        ' Parses the held layout XML into a fresh SectionReport each call, so callers get separate
        ' instances; a null layout text makes the StringReader constructor throw.
        Dim reader As New IO.StringReader(Me._LayoutData)
        Using rdr = Xml.XmlReader.Create(reader)
            ret.LoadLayout(rdr)
        End Using
        reader.Dispose()
        Return ret
    End Function

    Public Sub FromReport(ByVal report As SectionReport) Implements IDefintion.FromReport
        Dim sBuilder As New System.Text.StringBuilder
        ' The writer is disposed before reading the builder because disposing flushes the
        ' remaining layout XML into it.
        Using wr = System.Xml.XmlWriter.Create(sBuilder)
            report.SaveLayout(wr)
        End Using
        Me._LayoutData = sBuilder.ToString()
    End Sub

    Public ReadOnly Property DefinitionType As ReportTypes Implements IDefintion.DefinitionType
        Get
            Return ReportTypes.SubDefinition
        End Get
    End Property


End Class
End Namespace
