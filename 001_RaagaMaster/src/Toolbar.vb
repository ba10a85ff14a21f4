''' <summary>
''' Small toolbar window that drives the Main form instead of holding its own playback state: play
''' and stop call Main's handlers, and the pitch list is copied from Main on load and back to Main
''' on each change. Closing this window closes Main, and its hide button shows Main again. A timer
''' passes this form to Main.getwindow on every tick.
''' </summary>
Public Class Toolbar

    Private Sub Toolbar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Main.Close()
    End Sub

    Private Sub Toolbar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tbpitch.SelectedIndex = Main.pitch.SelectedIndex

    End Sub


    Private Sub Toolbar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Moves the form's top-left corner to the cursor's screen position when the mouse is
        ' pressed.
        Me.Top = MousePosition.Y
        Me.Left = MousePosition.X
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Hide()
        Main.Show()
        Main.Focus()

    End Sub

    Private Sub tbplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbplay.Click
        ' The toolbar button is passed as sender.
        Main.play_Click(tbplay, EventArgs.Empty)
    End Sub

    Private Sub tbstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbstop.Click
        Main.stp_Click(tbstop, EventArgs.Empty)
    End Sub

    Private Sub tbpitch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbpitch.SelectedIndexChanged
        Main.pitch.SelectedIndex = tbpitch.SelectedIndex
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Main.getwindow(Me)

    End Sub
End Class
