Namespace BrateNo
''' <summary>
''' The export window's class filter: only documents of the classes ticked here are
''' exported. ClassFilterList holds their ids, comma separated.
''' </summary>
Public Class frmExportClassFilter
    Inherits frmExportDeptFilter

    Public Sub New()
        MyBase.New("Filter by Class", "SELECT ClassID, ClassName FROM Classes ORDER BY ClassName")
    End Sub

    Public Property ClassFilterList As String
        Get
            Return FilterList
        End Get
        Set(value As String)
            FilterList = value
        End Set
    End Property
End Class
End Namespace
