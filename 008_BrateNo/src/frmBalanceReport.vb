Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' The conversion review's Counts: the Record Balancing entries of the conversion log, each
''' section's count in the original data beside its count converted.
''' </summary>
Public Class frmBalanceReport
    Inherits BratenoFormTemplate

    Friend ReadOnly gridCounts As New DataGridView With {.Name = "gridCounts", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                         .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "Conversion Counts"
        Size = New Size(640, 360)
        Controls.Add(gridCounts)
    End Sub

    Private Sub frmBalanceReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim counts As New DataTable
        Using da As New OleDbDataAdapter("SELECT ConversionSection AS Section, Comment, OriginalValue AS [Original Data], NewValue AS [Converted], EventTime AS [Time] " &
                                         "FROM ConversionLog WHERE Type = 'Record Balancing' ORDER BY LogId", SharedConnection)
            da.Fill(counts)
        End Using
        gridCounts.DataSource = counts
    End Sub

End Class
End Namespace
