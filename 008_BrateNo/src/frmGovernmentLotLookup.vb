Namespace BrateNo
''' <summary>
''' The government lot lookup the document form keeps beside it: the government lots (lot and
''' description) of the township, range and section entered on the legal tab. The document form
''' hides it when it loses focus.
''' </summary>
Public Class frmGovernmentLotLookup
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvwLots As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}

    Public Sub New()
        Me.ClientSize = New Size(320, 200)
        Me.ShowInTaskbar = False
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        lvwLots.Columns.Add("Lot", 80)
        lvwLots.Columns.Add("Description", 220)
        Me.Controls.Add(lvwLots)
    End Sub

    ''' <summary>Lists the government lots of the township, range and section, by lot.</summary>
    Public Sub ShowLots(ByVal twp As String, ByVal rge As String, ByVal sec As String)
        Me.Text = "Government Lots " & twp & "-" & rge & "-" & sec
        lvwLots.Items.Clear()
        Using db As New ServerDataDC
            For Each lot As GovernmentLot In From g In db.GovernmentLots
                                             Where g.TRS.Township = twp AndAlso g.TRS.Range = rge AndAlso g.TRS.Section = sec
                                             Order By g.Lot
                lvwLots.Items.Add(New ListViewItem({lot.Lot & "", lot.Description & ""}))
            Next
        End Using
    End Sub

End Class
End Namespace
