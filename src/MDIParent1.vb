' Menu and toolbar handlers of the main window: Exit and the Open button both end the application,
' while Agenda and New each create and show a new, separate Form1.
Partial Public Class MDIParent1

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub AgendaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgendaToolStripMenuItem.Click
        ' Each click opens one more Form1 and leaves the earlier ones open.
        Dim f As New Form1
        f.Show()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Dim n As New Form1
        n.Show()
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Application.Exit()
    End Sub

End Class
