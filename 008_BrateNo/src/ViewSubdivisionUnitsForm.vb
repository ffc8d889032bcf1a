Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' The window the document form keeps beside it to show a subdivision's units (blocks and lots,
''' whether active, notes); the document form hides it when it loses focus.
''' </summary>
Public Class ViewSubdivisionUnitsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvwUnits As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.ClientSize = New Size(360, 240)
        Me.ShowInTaskbar = False
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        lvwUnits.Columns.Add("Block", 60)
        lvwUnits.Columns.Add("Lot", 60)
        lvwUnits.Columns.Add("Active", 50)
        lvwUnits.Columns.Add("Notes", 170)
        Me.Controls.Add(lvwUnits)
    End Sub

    ''' <summary>Lists the units of the subdivision by block and lot.</summary>
    Public Sub ShowUnits(ByVal subdivisionId As Integer, ByVal subdivisionName As String)
        Me.Text = subdivisionName
        lvwUnits.Items.Clear()
        Using cmd As New OleDbCommand("SELECT Block, Lot, Status, Notes FROM SubdivisionUnits WHERE SubdivisionID = ? ORDER BY Block, Lot", SharedConnection)
            cmd.Parameters.AddWithValue("@SubdivisionID", subdivisionId)
            Using rs As OleDbDataReader = cmd.ExecuteReader
                Do While rs.Read
                    Dim active As Boolean = rs("Status") & "" = SQL_TRUE Or rs("Status") & "" = "True"
                    lvwUnits.Items.Add(New ListViewItem({rs("Block") & "", rs("Lot") & "", If(active, "Yes", "No"), rs("Notes") & ""}))
                Loop
            End Using
        End Using
    End Sub

End Class
End Namespace
