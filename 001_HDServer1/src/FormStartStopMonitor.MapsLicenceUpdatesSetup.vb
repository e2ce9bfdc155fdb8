Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ' Nothing gates the Maps button: it is usable once the window is loaded.
    Private Sub Maps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripButton1.Enabled = True
    End Sub

    Private Sub ToolStripButton1_Maps_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        FormDeviceLayout.Show()
        FormDeviceLayout.BringToFront()
    End Sub

    Private Sub LicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenseToolStripMenuItem.Click
        Using f As New FormLicenza
            f.ShowDialog()
        End Using
    End Sub

    ' No update service is named anywhere: the installed version is shown.
    Private Sub CheckUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckUpdatesToolStripMenuItem.Click
        MessageBox.Show(FormSplashScreen.Versione(), StringaTesto(3946), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        frmServer.Show()
        frmServer.BringToFront()
    End Sub

End Class
