''' <summary>
''' Tests user accounts, login rules, role privileges, the audit trail, the alarm trail and the key
''' server check against the MySQL tables that the forms themselves create. Private form methods are
''' called through Chiama, and their results are message strings in which "" means success. Prepara
''' drops and recreates the user and CFR21 tables and resets Info_CFR21 and Info_USER.login, so each
''' test that calls it starts from empty tables. Where a test turns fg_CFR21_part11 on, a Finally
''' sets it back to False.
''' </summary>
Public Class UsersTests

    Private Sub Prepara()
        TestDb.Avvia()
        ' The tables are dropped and then rebuilt by FormUserManagement's own create code, so no
        ' user, privilege, audit or alarm rows carry over from an earlier test.
        For Each t In {"members_rev1", "cfr21", "cfr21_en_admin", "cfr21_en_superuser", "cfr21_en_user", "audit_trail_rev2", "alarms_trail"}
            Esegui("drop table if exists hd35ap_s." & t)
        Next
        Using um As New FormUserManagement
            um.creoDataBase_InfoUSER_MySQL()
        End Using
        Info_CFR21 = New struct_CFR21
        Info_USER.login = "admin"
    End Sub

    ' A user added through Form_User, as FormUserManagement's Add shows it.
    Private Sub NuovoUtente(ByVal login As String, ByVal password As String, ByVal profilo As Integer)
        fg_newUser = True
        Using f As New Form_User
            f.TextBox_Login.Text = login
            f.TextBox_Password.Text = password
            f.TextBox_ConfirmPassword.Text = password
            f.TextBox_profile.SelectedIndex = profilo
            f.ComboBox_stato.SelectedIndex = 0
            f.Label15.Text = StringaTesto(3387)
            ' Salva must return "", since any other text is the message it would show instead of
            ' saving.
            Assert.Equal("", Chiama(f, "Salva"))
        End Using
    End Sub

    Private Function Login(ByVal utente As String, ByVal password As String) As String
        Using f As New Form_account_user
            ' Verifica returns "" when the login succeeds, otherwise the message it would show.
            Return Chiama(f, "Verifica", utente, password)
        End Using
    End Function

    <Fact>
    Public Sub LoginAcceptedOrRefusedByThePasswordRules()
        Prepara()
        fg_CFR21_part11 = False
        ' With CFR21 off, any name with no password is accepted and gets profile 3.
        Assert.Equal("", Login("anyone", ""))
        Assert.Equal(3, Info_USER.profile)
        NuovoUtente("admin", "Secret123", 2)
        Using um As New FormUserManagement
            ' The stored password, decrypted with the form's own decripta and with padding zeros
            ' stripped, must equal the one typed.
            Assert.Equal("Secret123", um.decripta(Leggi("select password from hd35ap_s.members_rev1").Rows(0)(0)).Replace(Chr(0), ""))
            Chiama(um, "CreoDataBase_InfoCfr21_MySQL")
            um.check_psw_corretta_tentativi.Checked = True
            ' Two failed attempts are allowed. A wrong name gets message 2742 with no count, and
            ' each wrong password for admin adds the running count in brackets. After the second
            ' failure, the right password gets 3401 until inactive is reset to 0.
            um.NumericUpDown_value_psw_corretta_tentativi.Value = 2
            Chiama(um, "Scrivi_database_parametri_cfr21")
        End Using
        Assert.Equal(StringaTesto(2742), Login("nobody", "Secret123"))
        Assert.Equal(StringaTesto(2742) & " (1)", Login("admin", "wrong"))
        Assert.Equal(StringaTesto(2742) & " (2)", Login("admin", "wrong"))
        Assert.Equal(StringaTesto(3401), Login("admin", "Secret123"))
        Esegui("update hd35ap_s.members_rev1 set inactive = 0")
        Assert.Equal("", Login("admin", "Secret123"))
        Assert.Equal(2, Info_USER.profile)
        File.WriteAllText(DirectoryIni & "Password.txt", "4321;8765") ' the access passwords are a setting
        CaricaImpostazioni()
        Try
            Using pin As New Form_Request_Password
                pin.TextBox1.Text = "4321"
                ' VerificaPsw sets fg_verify_Password to 0 for a password listed in the file and
                ' to -1 for any other.
                Chiama(pin, "VerificaPsw")
                Assert.Equal(0, fg_verify_Password)
                pin.TextBox1.Text = "9876"
                Chiama(pin, "VerificaPsw")
                Assert.Equal(-1, fg_verify_Password)
            End Using
        Finally
            ' The file is removed and the settings reloaded, so later tests run without the access
            ' passwords.
            File.Delete(DirectoryIni & "Password.txt")
            CaricaImpostazioni()
        End Try
    End Sub

    <Fact>
    Public Sub PrivilegesObeyedAndChangesInTheAuditTrail()
        Prepara()
        NuovoUtente("anna", "Anna1234", 0)
        NuovoUtente("admin", "Secret123", 2)
        Using p As New Form_privileges
            ConDialoghi(AddressOf p.Show, Messaggio(Sub(d) d.Close())) ' its Load saves the roles that have no row
            ' This change is saved below and is expected to reach cfr21_en_user as n15 = 1, which
            ' is checked after the second Load.
            p.dataGridView1.Rows(14).Cells(4).Value = True
            Threading.Thread.Sleep(1100) ' the newest row by date_reg (seconds) is the one in force
            ' ConDialoghi runs the save and closes the message box it shows.
            ConDialoghi(Sub() Chiama(p, "Aggiorna_privilegi_utenti"), Messaggio(Sub(d) d.Close()))
        End Using
        Esegui("delete from hd35ap_s.cfr21_en_superuser") ' one role with no saved row: only its defaults are saved
        Using p As New Form_privileges
            ConDialoghi(AddressOf p.Show, Messaggio(Sub(d) d.Close()))
        End Using
        ' The newest cfr21_en_user row must still show n09 off and n15 on after the second Load
        ' has filled in the superuser defaults.
        Assert.Equal("0 1", Leggi("select concat(n09 + 0, ' ', n15 + 0) from hd35ap_s.cfr21_en_user order by id desc limit 1").Rows(0)(0))
        fg_CFR21_part11 = True
        Dim m As New FormStartStopMonitor
        Try
            ' The profile 0 user gets the user button but not device setup, while the profile 2
            ' admin gets both, each after reloading the privileges.
            Assert.Equal("", Login("anna", "Anna1234"))
            Chiama(m, "Leggi_abilitazioni_database")
            m.User_management()
            Assert.False(m.Ts_DeviceSetup.Enabled)
            Assert.True(m.Tb_User.Enabled)
            Assert.Equal("", Login("admin", "Secret123"))
            Chiama(m, "Leggi_abilitazioni_database")
            m.User_management()
            Assert.True(m.Ts_DeviceSetup.Enabled)
            Assert.True(m.Tb_User.Enabled)
        Finally
            fg_CFR21_part11 = False
            m.Dispose()
        End Try
        Using a As New FormAuditTrail
            a.Show()
            ' Each audit row is reduced to "column 5|column 7", so the entry for the added user
            ' can be looked up as one string.
            Dim righe = a.ListViewAuditTrail.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(5).Text & "|" & i.SubItems(7).Text).ToList
            Assert.Contains(StringaTesto(3387) & "|anna (" & StringaTesto(3404) & ")", righe)
        End Using
        Esegui("update hd35ap_s.members_rev1 set date_reg = '2026-01-01 08:00:00'") ' both registered in the same second
        Using um As New FormUserManagement
            um.Show()
            ' Selecting admin and answering Yes to the confirmation must delete admin alone,
            ' leaving exactly one member.
            um.dataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Col_Login").Value = "admin").Selected = True
            ConDialoghi(Sub() Chiama(um, "Button3_Click", Nothing, EventArgs.Empty), Messaggio(Sub(d) d.DialogResult = DialogResult.Yes))
        End Using
        Assert.Equal("anna", Leggi("select login from hd35ap_s.members_rev1").Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub RoleWithNoSavedPrivilegesGetsThoseFromN04On()
        Prepara()
        fg_CFR21_part11 = True
        ' After Prepara no role has a saved privilege row, so profile 0 must get the default
        ' privileges.
        Info_USER.profile = 0
        Dim m As New FormStartStopMonitor
        Try
            Chiama(m, "Leggi_abilitazioni_database")
            m.User_management()
            Assert.True(m.Ts_DeviceSetup.Enabled) ' n09
            Assert.False(m.ToolStripButton_min_max.Enabled) ' n02
        Finally
            fg_CFR21_part11 = False
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AlarmMarkedViewedThenDeleted()
        Prepara()
        Using f As New FormAlarmTrail
            ' A first view is opened and discarded before the alarm row is inserted.
            Chiama(f, "viewAlarmTrail")
        End Using
        Esegui("insert into hd35ap_s.alarms_trail (date_time, date_time_double, ap_name, al_text, al_marker) values (now(), 45000.5, 'AP1', 'High temperature', '0')")
        Using f As New FormAlarmTrail
            Chiama(f, "viewAlarmTrail")
            Assert.Equal("High temperature", f.ListView_alarms.Items(0).SubItems(3).Text)
            ' Checking the row and saving sets al_marker to "1". Deleting then empties both the
            ' table and the list.
            f.ListView_alarms.Items(0).Checked = True
            Chiama(f, "saveAlarmTrail")
            Assert.Equal("1", Leggi("select al_marker from hd35ap_s.alarms_trail").Rows(0)(0))
            Chiama(f, "deleteAlarmTrail")
            Assert.Equal(0, Leggi("select * from hd35ap_s.alarms_trail").Rows.Count)
            Assert.Equal(0, f.ListView_alarms.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub KeyCheckRefusedByTheKeyServer()
        TestDb.Avvia()
        ' The key server process runs for the length of the test, and its refusal must fail the
        ' connect.
        Using server = StandIn("KeyServerStandIn", "15151 30")
            Try
                fg_kwkey_cfr = True
                Using f As New Form_Sok
                    f.TextBox1B_1.Text = "127.0.0.1"
                    Chiama(f, "Button_Connect_Click", Nothing, EventArgs.Empty)
                    Assert.Equal("ERROR!!!", f.ToolStripStatusLabel1.Text)
                End Using
                Assert.False(fg_kwkey_cfr)
                ' The refusal clears fg_kwkey_cfr and turns the logo item of the default
                ' FormStartStopMonitor instance red.
                Assert.Equal(Color.Red, HDServer1.My.MyProject.Forms.FormStartStopMonitor.ToolStripMenuItem_logo_cfr21.BackColor)
            Finally
                ' Setting the default instance to Nothing disposes the one this check created, so
                ' later code gets a fresh instance.
                HDServer1.My.MyProject.Forms.FormStartStopMonitor = Nothing
                If Not server.HasExited Then server.Kill()
            End Try
        End Using
    End Sub

End Class
