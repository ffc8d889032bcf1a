Namespace BrateNo.Forms.CitySubdivision
''' <summary>
''' The subdivisions on their own, without their cities: name and code a line (lvwSubdivs), as the
''' subdivision editor opened from it checks a new name and code against them.
''' </summary>
Public Class frmSubdivisions
    Inherits Form

    Friend ReadOnly lvwSubdivs As New ListView With {.Name = "lvwSubdivs", .Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}

    Public Sub New()
        Text = "Subdivisions"
        ClientSize = New Size(420, 400)
        lvwSubdivs.Columns.Add("Subdivision", 280)
        lvwSubdivs.Columns.Add("Code", 100)
        Controls.Add(lvwSubdivs)
    End Sub

    Private Sub frmSubdivisions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lvwSubdivs.Items.Clear()
        Using cn As New OleDb.OleDbConnection(DBConStr), cmd As New OleDb.OleDbCommand("SELECT SubdivisionName, SubCode FROM Subdivisions ORDER BY SubdivisionName", cn)
            cn.Open()
            Using rdr = cmd.ExecuteReader()
                While rdr.Read()
                    lvwSubdivs.Items.Add(New ListViewItem({rdr("SubdivisionName") & "", rdr("SubCode") & ""}))
                End While
            End Using
        End Using
    End Sub
End Class
End Namespace
