Namespace BrateNo
    ''' <summary>
    ''' The main window: the MDI parent of every form the program opens, with the start page
    ''' (fStart) behind them.
    ''' </summary>
    Public Class frmMain

        ''' <summary>
        ''' Created once in frmMain_Load and kept here so that StartPageMenuItem can bring the same
        ''' start page back.
        ''' </summary>
        Public fStart As frmStartPage
        ''' <summary>Where the eRecording controllers send their package notifications.</summary>
        Public ReadOnly Property NotificationConnector As New BrateNoNotificationModule.NotificationConnector

        Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' The caption combines the connection name, the user's current department and the
            ' user's full name.
            Me.Text = String.Format("BrateNo - {0} ({1}) - {2}", CurrentConnectionInfo.Name, CurrentUser.CurrentDept, CurrentUser.FullName)
            UserStatusLabel.Text = CurrentUser.UserName
            DatabaseStatusLabel.Text = CurrentConnectionInfo.Database

            ' The start page is made an MDI child before it is shown, and is maximized after it is
            ' shown.
            fStart = New frmStartPage With {.MdiParent = Me}
            fStart.Show()
            fStart.WindowState = FormWindowState.Maximized
        End Sub

        Private Sub StartPageMenuItem_Click(sender As Object, e As EventArgs) Handles StartPageMenuItem.Click
            ' Show brings the page back if it was hidden. Activate then puts it in front of the
            ' other child windows.
            fStart.Show()
            fStart.Activate()
        End Sub

        Private Sub ExitMenuItem_Click(sender As Object, e As EventArgs) Handles ExitMenuItem.Click
            Me.Close()
        End Sub

        Private Sub CascadeMenuItem_Click(sender As Object, e As EventArgs) Handles CascadeMenuItem.Click
            Me.LayoutMdi(MdiLayout.Cascade)
        End Sub

        Private Sub TileMenuItem_Click(sender As Object, e As EventArgs) Handles TileMenuItem.Click
            ' TileVertical sets the child windows side by side.
            Me.LayoutMdi(MdiLayout.TileVertical)
        End Sub

        Private Sub AboutMenuItem_Click(sender As Object, e As EventArgs) Handles AboutMenuItem.Click
            MessageBox.Show("BrateNo " & Application.ProductVersion, "About BrateNo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

    End Class
End Namespace
