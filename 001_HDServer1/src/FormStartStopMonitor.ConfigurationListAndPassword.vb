Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ''' <summary>
    ''' Lists the saved configurations (name, last date) from infonet_server_list, creating the
    ''' table on first use with the base configuration "infonet_server" as id 1.
    ''' </summary>
    Private Sub Refresh_file_list()
        Leggi_elenco(ListView_files, ds_infonet_server_list, "infonet_server_list", "insert ignore into hd35ap_s.infonet_server_list (id, name, last_date) values (1, 'infonet_server', now());", "id")
    End Sub

    Private Sub DeleteConfiguration()
        deleteFile(ListView_files.SelectedItems(0).Text)
        Refresh_file_list()
    End Sub

    ''' <summary>
    ''' In 21 CFR Part 11 mode asks the user's password (Form_Request_Password); otherwise passes.
    ''' </summary>
    Private Function verificaPassword() As Boolean
        If Not fg_CFR21_part11 Then Return True
        fg_verify_Password = -2
        Form_Request_Password.ShowDialog()
        If fg_verify_Password = 0 Then Return True
        If fg_verify_Password <> -2 Then MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' Saves the layout into the open configuration without asking; the reserved base
    ''' configuration goes through Save as.
    ''' </summary>
    Private Sub ToolStripButton_save_Click(sender As Object, e As EventArgs) Handles ToolStripButton_save.Click
        If verificaPassword() = False Then Exit Sub
        saveconfigAs(If(Label_device_list.Text = "infonet_server", "", Label_device_list.Text))
    End Sub

End Class
