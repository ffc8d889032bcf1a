' Exposes a business registration report item to the report designer through IReportable. Its
' field names come from reflecting over the item type's public properties, and its ChildReports
' returns Nothing.
Imports BrateNo.Domain
Imports GrapeCity.ActiveReports
Namespace BrateNo.ReportDesigner 
<Serializable()> _
Public Class BusinessRegistrationReport
    Implements IReportable

#Region "Fields"

    Private _registration As BrateNo.Common.Reports.POCO.BusinessRegistrationReportItem

#End Region

#Region "Properties"

    Protected ReadOnly Property ChildReports As Dictionary(Of String, IReportable) Implements IReportable.ChildReports
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Fieldnames As List(Of String) Implements IReportable.Fieldnames
        Get
            Dim ret As New List(Of String)
            ' Names come from BusinessRegistrationReportItem rather than from this class, so
            ' adding a public property there adds a designer field here.
            For Each fld In GetType(BrateNo.Common.Reports.POCO.BusinessRegistrationReportItem).GetProperties
                ret.Add(fld.Name)
            Next

            Return ret
        End Get
    End Property


#End Region

#Region "Constructors"

#End Region

#Region "Methods"

#End Region

End Class
End Namespace
