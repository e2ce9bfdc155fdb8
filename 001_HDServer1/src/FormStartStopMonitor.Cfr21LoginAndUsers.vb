Partial Public Class FormStartStopMonitor

    ' Part 11 on or off after an administrator or superuser login (profile 3: no user registered yet); switching on runs the key check.
    Private Sub ToolStripMenuItem_CFR21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_CFR21.Click
        ' Keeps the user who was logged in before the dialog, so that a login ending with profile
        ' 0 can restore it unchanged.
        Dim utente As struct_User = Info_USER
        If Form_account_user.ShowDialog() <> DialogResult.OK Then Return
        ' Profile 0 means the login gave no rights. The previous user is restored, a warning is
        ' shown, and the mode stays as it was.
        If Info_USER.profile = 0 Then
            Info_USER = utente
            MessageBox.Show(StringaTesto(3450), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        UtenteLabelToolStripMenuItem.Text = Info_USER.login
        ' Only the switch from off to on does two things: it writes a default key client file when
        ' none exists, and it runs the key check form.
        If Not fg_CFR21_part11 Then
            If Not IO.File.Exists(DirectoryIni & "TCPClient_key.txt") Then IO.File.WriteAllText(DirectoryIni & "TCPClient_key.txt", "127.0.0.1;5")
            Form_Sok.ShowDialog()
        End If
        fg_CFR21_part11 = Not fg_CFR21_part11
        ' The new state is saved as 1 or 0. Texts, data and permissions are then reloaded for it.
        IO.File.WriteAllText(DirectoryIni & "CFR21.txt", If(fg_CFR21_part11, "1", "0"))
        CaricaStringhe_FormStartStopMonitor()
        RefreshfromDB()
        For Each c As ToolStripItem In {Tb_User, Tb_AuditTrail, UtenteToolStripMenuItem, UtenteLabelToolStripMenuItem, ToolStripMenuItem_logo_cfr21}
            c.Visible = fg_CFR21_part11
        Next
        ' The logo is green when fg_kwkey_cfr is set and red otherwise.
        ToolStripMenuItem_logo_cfr21.BackColor = If(fg_kwkey_cfr, Color.Green, Color.Red)
        ToolStripMenuItem_logo_cfr21.ForeColor = Color.White
        Leggi_abilitazioni_database()
    End Sub

    Private Sub UtenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtenteToolStripMenuItem.Click
        ' A cancelled login changes nothing. Otherwise permissions are reloaded before
        ' User_management runs.
        If Form_account_user.ShowDialog() <> DialogResult.OK Then Return
        Leggi_abilitazioni_database()
        User_management()
        UtenteLabelToolStripMenuItem.Text = Info_USER.login
        UtenteLabelToolStripMenuItem.Visible = True
    End Sub

    Private Sub Tb_User_Click(sender As Object, e As EventArgs) Handles Tb_User.Click
        Using f As New FormUserManagement
            f.ShowDialog()
        End Using
    End Sub

    Private Sub Tb_AuditTrail_Click(sender As Object, e As EventArgs) Handles Tb_AuditTrail.Click
        FormAuditTrail.Show()
        FormAuditTrail.BringToFront()
    End Sub

End Class
