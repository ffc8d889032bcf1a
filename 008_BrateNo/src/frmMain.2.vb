Imports BrateNo.Common.Enums

Namespace BrateNo
    Partial Public Class frmMain

        ''' <summary>
        ''' Opens what a menu item stands for (its Tag is the MenuItems value): a window of the main
        ''' window, or a dialog it owns.
        ''' </summary>
        Private Sub FormMenuItem_Click(sender As Object, e As EventArgs) Handles InstrumentListReportMenuItem.Click
            Select Case CType(CType(sender, ToolStripMenuItem).Tag, MenuItems)
                Case MenuItems.InstrumentListReport
                    Using dialog As New frmInstrumentList
                        dialog.ShowDialog(Me)
                    End Using
            End Select
        End Sub

    End Class
End Namespace
