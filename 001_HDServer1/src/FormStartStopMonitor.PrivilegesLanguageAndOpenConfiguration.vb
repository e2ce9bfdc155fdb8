' Reads role privilege rows from MySQL and applies them to this form's controls, switches the
' interface language, and opens or deletes saved monitor configurations.
' Leggi_abilitazioni_database fills dt_admin, dt_superuser and dt_user. User_management, run on
' every Timer2 tick, reads the table for Info_USER.profile and enables or disables controls on
' this form and on frmServer. Timer2_Tick also serves reconnect requests and reloads the views
' when Variabili.fg_reset_visualizzazioni is raised. Opening a configuration turns its name into
' an id through infonet_server_list, loads the infonet_server_{id} table into ds_infonet_server
' and passes it to CreoListaDevices and CreoFormMonitor; deleteFile drops that table and its list
' row.
Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False and leaves the three role tables as they are when the MySQL flag is off or
    ''' CreoDataBase_abilitazioni_MySQL fails. Otherwise it makes sure the tables exist, reloads
    ''' them, and returns True with at least one row in each. myConnS.Open runs outside any Try, so
    ''' a failed connection throws to the caller.
    ''' </summary>
    Private Function Leggi_abilitazioni_database() As Boolean

        If Variabili.fg_MySQL_Connect = False Then
            Return False
        End If

        If CreoDataBase_abilitazioni_MySQL() = False Then
            Return False
        End If

        ' No database is named in the connection string, so every table below is qualified with
        ' the hd35ap_s schema.
        Dim connStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True",
                                              Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)

        Dim myConnS As New MySqlConnection(connStr)
        myConnS.Open()

        Try
            ' strCrt is the shared column list appended after each "create table ... (" prefix. It
            ' gives id as ordinal 0, date_reg as 1, and n01 to n21 as ordinals 2 to 22. The
            ' ordinal test in the fallback row further down depends on this order.
            Dim strCrt As String = ""
            strCrt = strCrt & "id int not null auto_increment," & vbCrLf
            strCrt = strCrt & "date_reg datetime," & vbCrLf
            strCrt = strCrt & "n01 bit," & vbCrLf
            strCrt = strCrt & "n02 bit," & vbCrLf
            strCrt = strCrt & "n03 bit," & vbCrLf
            strCrt = strCrt & "n04 bit," & vbCrLf
            strCrt = strCrt & "n05 bit," & vbCrLf
            strCrt = strCrt & "n06 bit," & vbCrLf
            strCrt = strCrt & "n07 bit," & vbCrLf
            strCrt = strCrt & "n08 bit," & vbCrLf
            strCrt = strCrt & "n09 bit," & vbCrLf
            strCrt = strCrt & "n10 bit," & vbCrLf
            strCrt = strCrt & "n11 bit," & vbCrLf
            strCrt = strCrt & "n12 bit," & vbCrLf
            strCrt = strCrt & "n13 bit," & vbCrLf
            strCrt = strCrt & "n14 bit," & vbCrLf
            strCrt = strCrt & "n15 bit," & vbCrLf
            strCrt = strCrt & "n16 bit," & vbCrLf
            strCrt = strCrt & "n17 bit," & vbCrLf
            strCrt = strCrt & "n18 bit," & vbCrLf
            strCrt = strCrt & "n19 bit," & vbCrLf
            strCrt = strCrt & "n20 bit," & vbCrLf
            strCrt = strCrt & "n21 bit," & vbCrLf

            strCrt = strCrt & "primary key (id)) " & vbCrLf
            strCrt = strCrt & ";"


            Dim myCmd As MySqlCommand
            Dim strCk As String = ""
            ' "if not exists" leaves an existing table and its rows alone, so calling this method
            ' again never resets saved privileges. The three tables get identical columns.
            strCk = "create table if not exists hd35ap_s.cfr21_en_admin (" & vbCrLf
            myCmd = New MySqlCommand(strCk & strCrt, myConnS)
            myCmd.ExecuteNonQuery()
            strCk = "create table if not exists hd35ap_s.cfr21_en_superuser (" & vbCrLf
            myCmd = New MySqlCommand(strCk & strCrt, myConnS)
            myCmd.ExecuteNonQuery()
            strCk = "create table if not exists hd35ap_s.cfr21_en_user (" & vbCrLf
            myCmd = New MySqlCommand(strCk & strCrt, myConnS)
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' Fill appends to a DataTable that already has rows, so the tables are emptied first; each
        ' then holds the single row selected by LIMIT 1.
        dt_admin.Clear()
        dt_superuser.Clear()
        dt_user.Clear()
        ' Each role table is read newest first with LIMIT 1, so only the most recent registration
        ' by date_reg, then by id, is in effect. Older rows stay in the table and are ignored here.
        Dim strUser = "select * from hd35ap_s.cfr21_en_admin order by date_reg desc, id desc limit 1"

        Dim adapter_admin = New MySqlDataAdapter(strUser, myConnS)
        Dim commandBuilder_admin = New MySqlCommandBuilder(adapter_admin)
        adapter_admin.Fill(dt_admin)

        strUser = "select * from hd35ap_s.cfr21_en_superuser order by date_reg desc, id desc limit 1"

        Dim adapter_superuser = New MySqlDataAdapter(strUser, myConnS)
        Dim commandBuilder_superuser = New MySqlCommandBuilder(adapter_superuser)
        adapter_superuser.Fill(dt_superuser)

        strUser = "select * from hd35ap_s.cfr21_en_user order by date_reg desc, id desc limit 1"

        Dim adapter_user = New MySqlDataAdapter(strUser, myConnS)
        Dim commandBuilder_user = New MySqlCommandBuilder(adapter_user)
        adapter_user.Fill(dt_user)
        ' A role with no saved row yet gets the privileges from index 5 on, as User_management's own
        ' fallback gives; n01 to n03 are 0, not null, for its "= 1" checks.
        For Each dt As DataTable In {dt_admin, dt_superuser, dt_user}
            ' Worked through the ordinals: id (0) and date_reg (1) are left null, n01 to n03 (2 to
            ' 4) get 0, and n04 to n21 (5 to 22) get 1. The values are ULong because the adapter
            ' fills MySQL bit columns as UInt64.
            If dt.Rows.Count = 0 Then dt.Rows.Add(dt.Columns.Cast(Of DataColumn).Select(Function(c) If(c.Ordinal < 2, Nothing, CObj(If(c.Ordinal < 5, 0UL, 1UL)))).ToArray())
        Next

        myConnS.Dispose()

        Return True
    End Function




    ''' <summary>
    ''' Acts only when Variabili.fg_CFR21_part11 is True, but sets fg_on_cfr on every call. Profile
    ''' 3 enables only Tb_User and Tb_AuditTrail and leaves every other control in its current
    ''' state. Profiles 0, 1 and 2 read row 0 of dt_user, dt_superuser and dt_admin. This is the
    ''' same order used in the guard's array, so the two mappings must change together.
    ''' </summary>
    Public Sub User_management()
        'gestione del login, interfaccia legata al profilo

        Variabili.fg_on_cfr = True


        If Variabili.fg_CFR21_part11 = True Then

            If Info_USER.profile = 3 Then

                Tb_User.Enabled = True
                Tb_AuditTrail.Enabled = True

            Else
                ' Form_privileges refills the role tables while this runs every second: wait for the rows.
                If Info_USER.profile >= 0 AndAlso Info_USER.profile <= 2 AndAlso {dt_user, dt_superuser, dt_admin}(Info_USER.profile).Rows.Count = 0 Then Exit Sub
                ' These two are switched off first and switched back on only by n15 and n14 below.
                ' A profile outside 0 to 3 matches no Case, so both stay disabled and nothing else
                ' changes.
                Tb_User.Enabled = False
                Tb_AuditTrail.Enabled = False

                Dim dv_permessi As New DataTable
                ' All three branches apply the same mapping. n02 drives the dashboard, save-as and
                ' delete group, n15 drives Tb_User, n14 drives Tb_AuditTrail and n09 drives
                ' Ts_DeviceSetup. n16 drives frmServer's panels, text input and device grid
                ' together with the setup, CFR21 and update menu items. A change to one branch
                ' must be repeated in the other two.
                Select Case Info_USER.profile
                    Case "0"
                        dv_permessi = dt_user

                        If dt_user.Rows(0).Item("n02") = 1 Then
                            ToolStripButton_min_max.Enabled = True
                            SaveAsToolStripMenuItem.Enabled = True
                            DeleteToolStripMenuItem.Enabled = True
                            ContextMenuStrip2.Enabled = True
                            ToolStripButton_SaveAs.Enabled = True
                            ToolStrip_dashboard.Enabled = True
                            Button3.Enabled = True
                            Tb_SaveDash.Enabled = True
                        Else
                            ToolStripButton_min_max.Enabled = False
                            SaveAsToolStripMenuItem.Enabled = False
                            DeleteToolStripMenuItem.Enabled = False
                            ContextMenuStrip2.Enabled = False
                            ToolStripButton_SaveAs.Enabled = False
                            ToolStrip_dashboard.Enabled = False
                            Button3.Enabled = False
                            Tb_SaveDash.Enabled = False
                        End If

                        If dt_user.Rows(0).Item("n15") = 1 Then
                            'modifica credenziali
                            Tb_User.Enabled = True
                        Else
                            Tb_User.Enabled = False
                        End If
                        If dt_user.Rows(0).Item("n14") = 1 Then
                            'visualizza storico
                            Tb_AuditTrail.Enabled = True
                        Else
                            Tb_AuditTrail.Enabled = False
                        End If
                        If dt_user.Rows(0).Item("n09") = 1 Then
                            'modifica configrazione dispositivi
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If

                        ' A single n16 flag gates controls on both frmServer and this form, so the
                        ' two forms always agree on it.
                        Dim fg_banner As Boolean = False
                        If dt_user.Rows(0).Item("n16") = 1 Then
                            'configurazione comunicazioni
                            fg_banner = True
                        End If
                        With frmServer
                            .Panel1.Enabled = fg_banner
                            .Panel2.Enabled = fg_banner
                            .Panel3.Enabled = fg_banner
                            .gbTextInput.Enabled = fg_banner
                            .DataGridView_InfoDevices.Enabled = fg_banner
                        End With
                        SetupToolStripMenuItem.Enabled = fg_banner
                        ToolStripMenuItem_CFR21.Enabled = fg_banner
                        CheckUpdatesToolStripMenuItem.Enabled = fg_banner

                    ' Same flag-to-control mapping as profile 0, read from dt_superuser.
                    Case "1"
                        dv_permessi = dt_superuser
                        If dt_superuser.Rows(0).Item("n02") = 1 Then
                            ToolStripButton_min_max.Enabled = True
                            SaveAsToolStripMenuItem.Enabled = True
                            DeleteToolStripMenuItem.Enabled = True
                            ContextMenuStrip2.Enabled = True
                            ToolStripButton_SaveAs.Enabled = True
                            ToolStrip_dashboard.Enabled = True
                            Button3.Enabled = True
                            Tb_SaveDash.Enabled = True
                        Else
                            ToolStripButton_min_max.Enabled = False
                            SaveAsToolStripMenuItem.Enabled = False
                            DeleteToolStripMenuItem.Enabled = False
                            ContextMenuStrip2.Enabled = False
                            ToolStripButton_SaveAs.Enabled = False
                            ToolStrip_dashboard.Enabled = False
                            Button3.Enabled = False
                            Tb_SaveDash.Enabled = False
                        End If
                        If dt_superuser.Rows(0).Item("n15") = 1 Then
                            'modifica credenziali
                            Tb_User.Enabled = True
                        Else
                            Tb_User.Enabled = False
                        End If
                        If dt_superuser.Rows(0).Item("n14") = 1 Then
                            'visualizza storico
                            Tb_AuditTrail.Enabled = True
                        Else
                            Tb_AuditTrail.Enabled = False
                        End If
                        If dt_superuser.Rows(0).Item("n09") = 1 Then
                            'modifica configrazione dispositivi
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If

                        Dim fg_banner As Boolean = False
                        If dt_superuser.Rows(0).Item("n16") = 1 Then
                            'configurazione comunicazioni
                            fg_banner = True
                        End If
                        With frmServer
                            .Panel1.Enabled = fg_banner
                            .Panel2.Enabled = fg_banner
                            .Panel3.Enabled = fg_banner
                            .gbTextInput.Enabled = fg_banner
                            .DataGridView_InfoDevices.Enabled = fg_banner
                        End With
                        SetupToolStripMenuItem.Enabled = fg_banner
                        ToolStripMenuItem_CFR21.Enabled = fg_banner
                        CheckUpdatesToolStripMenuItem.Enabled = fg_banner

                    ' Same flag-to-control mapping as profile 0, read from dt_admin.
                    Case "2"
                        dv_permessi = dt_admin
                        If dt_admin.Rows(0).Item("n02") = 1 Then
                            ToolStripButton_min_max.Enabled = True
                            SaveAsToolStripMenuItem.Enabled = True
                            DeleteToolStripMenuItem.Enabled = True
                            ContextMenuStrip2.Enabled = True
                            ToolStripButton_SaveAs.Enabled = True
                            ToolStrip_dashboard.Enabled = True
                            Button3.Enabled = True
                            Tb_SaveDash.Enabled = True
                        Else
                            ToolStripButton_min_max.Enabled = False
                            SaveAsToolStripMenuItem.Enabled = False
                            DeleteToolStripMenuItem.Enabled = False
                            ContextMenuStrip2.Enabled = False
                            ToolStripButton_SaveAs.Enabled = False
                            ToolStrip_dashboard.Enabled = False
                            Button3.Enabled = False
                            Tb_SaveDash.Enabled = False
                        End If
                        If dt_admin.Rows(0).Item("n15") = 1 Then
                            'modifica credenziali
                            Tb_User.Enabled = True
                        Else
                            Tb_User.Enabled = False
                        End If
                        If dt_admin.Rows(0).Item("n14") = 1 Then
                            'visualizza storico
                            Tb_AuditTrail.Enabled = True
                        Else
                            Tb_AuditTrail.Enabled = False
                        End If
                        If dt_admin.Rows(0).Item("n09") = 1 Then
                            'modifica configrazione dispositivi
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If

                        Dim fg_banner As Boolean = False
                        If dt_admin.Rows(0).Item("n16") = 1 Then
                            'configurazione comunicazioni
                            fg_banner = True
                        End If
                        With frmServer
                            .Panel1.Enabled = fg_banner
                            .Panel2.Enabled = fg_banner
                            .Panel3.Enabled = fg_banner
                            .gbTextInput.Enabled = fg_banner
                            .DataGridView_InfoDevices.Enabled = fg_banner
                        End With

                        SetupToolStripMenuItem.Enabled = fg_banner
                        ToolStripMenuItem_CFR21.Enabled = fg_banner
                        CheckUpdatesToolStripMenuItem.Enabled = fg_banner
                End Select

                If dv_permessi.Rows.Count = 0 Then
                    dv_permessi.Rows.Add()
                    For i = 5 To dv_permessi.Columns.Count - 1
                        dv_permessi.Rows(0).Item(i) = "1"
                    Next
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Running User_management on every tick means privilege rows reloaded elsewhere take effect
    ''' within one tick, without a new login. The reconnect check comes before the reload check, so
    ''' a successful reconnect causes a reload in the same tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        User_management()

        'verifica modifica configurazione dispositivi
        View_new_configuration()

        'segnalazione allarmi campionamento
        Variabili.fg_blink = Set_ToolStripButton_alarms_Image(Variabili.fg_blink)

        'richiesta di stabilire una nuova connessione MySQL
        If Variabili.fg_new_mysql_setup = True Then
            ' The request flag is cleared before the attempt, so a failed connection is not
            ' retried on later ticks until something raises the flag again.
            Variabili.fg_new_mysql_setup = False
            If Start_MySQL_Connection() = True Then
                Variabili.fg_reset_visualizzazioni = True
            End If
        End If

        'ricarica vista com'era al modificarsi dei settings
        If Variabili.fg_reset_visualizzazioni = True Then
            ' The flag is cleared first, so the reload runs once for each request even if it takes
            ' several steps.
            Variabili.fg_reset_visualizzazioni = False

            ' The lists are hidden and the form repainted before the rebuild, so the half-built
            ' lists are never drawn; they are shown and repainted again at the end.
            ListView_devices.Visible = False
            ListView_parameters.Visible = False
            Me.Refresh()

            ' fg_load stays True for the whole reload and is set back to False as the last step,
            ' the same way openConfiguration brackets its own rebuild.
            fg_load = True

            Load_visualizations()

            ResizeGraph()

            Esegui_ComboBox_SelectInterval()

            Load_VistaMonitor()
            Set_VistaMonitor()

            ListView_devices.Visible = True
            ListView_parameters.Visible = True
            Me.Refresh()

            ' The same timer1 interval that Load_Monitor sets after it loads a configuration.
            timer1.Interval = 100

            tmpHash = New Byte() {}
            Tb_New_Confoguration.Image = My.Resources.icons8_system_information_32 'cambio immagine
            Tb_New_Confoguration.Enabled = False

            fg_load = False
        End If
    End Sub
    Private Sub Bt_alarms_Click(sender As Object, e As EventArgs) Handles ToolStripButton_alarms.Click
        FormAlarmTrail.Show()
    End Sub

    ''' <summary>
    ''' The six language handlers differ only in the language code and flag icon. Each sets
    ''' Variabili.Language first, then reloads the dictionary and the strings of both forms. It then
    ''' refreshes from the database, and finally writes the code to Language.txt.
    ''' </summary>
    Private Sub ItalianToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItalianToolStripMenuItem.Click
        Variabili.Language = "ITA"
        ToolStripMenuItem2.Image = My.Resources.flag_italy

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        ' Sets Selected again on the first selected device, if there is one; with nothing selected
        ' this step is skipped.
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        ' The file is overwritten with the code followed by Variabili.CR in ASCII. The path is
        ' plain concatenation, so DirectoryIni must end with a separator.
        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)

    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        Variabili.Language = "ENG"
        ToolStripMenuItem2.Image = My.Resources.flag_great_britain

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)

    End Sub

    Private Sub DeutchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeutchToolStripMenuItem.Click
        Variabili.Language = "TED"
        ToolStripMenuItem2.Image = My.Resources.flag_germany2

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)
    End Sub

    Private Sub FrenchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FrenchToolStripMenuItem.Click
        Variabili.Language = "FRA"
        ToolStripMenuItem2.Image = My.Resources.flag_france

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)
    End Sub

    Private Sub SpanishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpanishToolStripMenuItem.Click
        Variabili.Language = "ESP"
        ToolStripMenuItem2.Image = My.Resources.flag_spain

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)
    End Sub

    Private Sub JapanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JapanToolStripMenuItem.Click
        Variabili.Language = "JAP"
        ToolStripMenuItem2.Image = My.Resources.flag_japan2

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)
    End Sub

    Private Sub UserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserToolStripMenuItem.Click
        ' "USER" is handled like the other codes; only its icon is a text glyph rather than a
        ' flag.
        Variabili.Language = "USER"
        ToolStripMenuItem2.Image = My.Resources.text_underlined3

        Call CaricaLabel_Dizionario()

        CaricaStringhe_FormStartStopMonitor()

        frmServer.CaricaStringhe_frmserver()
        RefreshfromDB()
        If ListView_devices.SelectedItems.Count > 0 Then ListView_devices.SelectedItems(0).Selected = True

        System.IO.File.WriteAllText(Variabili.DirectoryIni + "Language.txt", Variabili.Language & Variabili.CR, System.Text.Encoding.ASCII)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Variabili.arg_help_view = "Home.htm"

        ' Each click creates a separate FormHelpView, so repeated clicks open several help
        ' windows, all on the page named in arg_help_view.
        Dim f_help_view As New FormHelpView

        f_help_view.Show()


    End Sub

    Private Sub CheckBox_alarm_thresholds_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_alarm_thresholds.CheckedChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With SplitContainer3
            ' Each click flips the collapsed state of the left panel, so two clicks restore the
            ' original layout.
            .Panel1Collapsed = Not .Panel1Collapsed
        End With


    End Sub

    ''' <summary>
    ''' Hides the device panel and both lists, loads the named configuration, then rebuilds and
    ''' shows them again inside one SuspendLayout/ResumeLayout pair. Exceptions from
    ''' openConfiguration and the interval setup are swallowed. A configuration that fails to open
    ''' still leads to the view rebuild, using whatever ds_infonet_server already holds.
    ''' </summary>
    Private Sub Load_Monitor(list As String)

        Me.SuspendLayout()

        Panel_device.Visible = False

        ListView_devices.Visible = False


        'Grafico
        ListView_parameters.Visible = False

        Try
            openConfiguration(list)
            Esegui_ComboBox_SelectInterval()
        Catch ex As Exception

        End Try


        Load_VistaMonitor()
        Set_VistaMonitor()


        ListView_devices.Visible = True

        ListView_parameters.Visible = True

        timer1.Interval = 100

        Panel_device.Visible = True

        ' Reapplies the view stored in fg_View_global once the lists are visible again.
        Seleziona(fg_View_global)

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Handles both the double click on the list and the Open menu. The password is checked before
    ''' the selected item is read; with no item selected nothing happens.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListView_files.DoubleClick, OpenToolStripMenuItem.Click
        If ListView_files.SelectedItems.Count = 0 Then Exit Sub

        'richiesta password
        If verificaPassword() = False Then
            Exit Sub
        End If

        ' The item text is the configuration name that openConfiguration looks up in
        ' infonet_server_list.
        Load_Monitor(ListView_files.SelectedItems(0).Text)

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        'richiesta password
        If verificaPassword() = False Then
            Exit Sub
        End If

        Try

            ' DeleteConfiguration runs only after the password check passes, and any exception it
            ' throws is swallowed here.
            DeleteConfiguration()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Returns False when the monitor connection flag is off, the name is not in
    ''' infonet_server_list, or a query throws; each of these paths disposes the connection first.
    ''' After loading, it returns True whether CreoFormMonitor succeeds or not. ListView_devices
    ''' must have a selected item at that point, because both outcomes read SelectedItems(0).
    ''' </summary>
    Public Function openConfiguration(selectedItem As String) As Boolean
        'apertura configurazione dal database
        openConfiguration = False
        Dim nameFile As String = selectedItem
        Dim id_TableName As String = ""
        If Variabili.fg_mysql_connected_monitor = False Then
            Return False
        End If

        Dim myConnS As New MySqlConnection(connStr_MySQL)
        myConnS.Open()

        Dim strCk As String = ""
        ' The name "infonet_server" is special: it reads the base table straight into
        ' ds_infonet_server after clearing its tables, with no lookup in the list.
        If nameFile = "infonet_server" Then

            ds_infonet_server.Tables.Clear()
            strCk = "select * from hd35ap_s.infonet_server;"
            id_TableName = "1"

            Try
                Dim commandDatabase = New MySqlDataAdapter(strCk, myConnS)
                Dim commandBuilder = New MySqlCommandBuilder(commandDatabase)
                commandDatabase.Fill(ds_infonet_server, "infonet_server")

            Catch ex As Exception
                myConnS.Dispose()
                Return False
            End Try
            myConnS.Dispose()

        Else
            'recupero id della tabella "infonet_server_x"
            strCk = "select id from hd35ap_s.infonet_server_list where name = @name;"
            Dim ds_temp As New DataSet
            Try
                Dim commandDatabase = New MySqlDataAdapter(strCk, myConnS)
                ' The name is passed as a parameter, while the id read back is used as text to
                ' build the table name.
                commandDatabase.SelectCommand.Parameters.AddWithValue("@name", nameFile)
                Dim commandBuilder = New MySqlCommandBuilder(commandDatabase)
                commandDatabase.Fill(ds_temp, "temp")
                If ds_temp.Tables("temp").Rows.Count > 0 Then
                    id_TableName = ds_temp.Tables("temp").Rows(0).Item("id").ToString
                Else
                    myConnS.Dispose()
                    Return False
                End If
            Catch ex As Exception
                myConnS.Dispose()
                Return False
            End Try
            ' ds_temp is emptied and reused, so the table filled next under "infonet_server" can
            ' be swapped in as ds_infonet_server.
            ds_temp.Tables.Clear()


            ' Table names cannot be query parameters, so the id is interpolated. For example, id 7
            ' gives hd35ap_s.infonet_server_7.
            strCk = $"select * from hd35ap_s.infonet_server_{id_TableName};"
            Try
                Dim commandDatabase = New MySqlDataAdapter(strCk, myConnS)
                Dim commandBuilder = New MySqlCommandBuilder(commandDatabase)
                commandDatabase.Fill(ds_temp, "infonet_server")
                If ds_temp.Tables("infonet_server").Rows.Count > 0 Then
                    ' Only a non-empty result replaces ds_infonet_server. For an empty table the
                    ' rebuild below runs on the data already loaded, while the label still takes
                    ' the new name.
                    ds_infonet_server = ds_temp
                End If
            Catch ex As Exception
                myConnS.Dispose()
                Return False
            End Try
            myConnS.Dispose()
        End If

        ' fg_load is held True across CreoListaDevices and CreoFormMonitor and is set back to
        ' False in both outcomes before the device selection is touched.
        fg_load = True
        CreoListaDevices(ds_infonet_server)

        If CreoFormMonitor(ds_infonet_server) = True Then
            Label_device_list.Text = nameFile
            ' The Tag holds the table name, for example "infonet_server_7", or just
            ' "infonet_server" for the base configuration.
            Label_device_list.Tag = "infonet_server_" + id_TableName
            If nameFile = "infonet_server" Then
                Label_device_list.Tag = "infonet_server"
            End If
            ' viewMonitorSave joins the table name and the display name with a semicolon, for
            ' example "infonet_server_7;cfgA".
            viewMonitorSave = Label_device_list.Tag.ToString + ";" + Label_device_list.Text
            fg_load = False
            ListView_devices.SelectedItems(0).Selected = True
            If nameFile = "infonet_server" Then
                ' Only the base configuration is followed by ResizeAllMonitor.
                ResizeAllMonitor()
            End If

            Return True

        Else
            fg_load = False
            ListView_devices.SelectedItems(0).Selected = True
            Return True
        End If

    End Function
    ''' <summary>
    ''' nameFile is a configuration name; id_TableName starts as that name and is replaced by the id
    ''' found in infonet_server_list. An unknown name or a failed lookup returns with nothing
    ''' dropped.
    ''' </summary>
    Private Sub deleteFile(nameFile As String)
        Dim id_TableName As String = nameFile

        If Variabili.fg_mysql_connected_monitor = False Then
            Exit Sub
        End If

        Dim myConnS As New MySqlConnection(connStr_MySQL)
        myConnS.Open()


        Dim strCk As String
        strCk = "select id from hd35ap_s.infonet_server_list where name = @name;"
        Dim ds_temp As New DataSet
        Try
            Dim commandDatabase = New MySqlDataAdapter(strCk, myConnS)
            commandDatabase.SelectCommand.Parameters.AddWithValue("@name", id_TableName)
            Dim commandBuilder = New MySqlCommandBuilder(commandDatabase)
            commandDatabase.Fill(ds_temp, "temp")
            If ds_temp.Tables("temp").Rows.Count > 0 Then
                id_TableName = ds_temp.Tables("temp").Rows(0).Item("id").ToString
            Else
                myConnS.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            myConnS.Dispose()
            Exit Sub
        End Try

        ' The table is dropped before its list row is removed. If the drop throws, the method
        ' returns and the list entry remains.
        strCk = $"drop table if exists hd35ap_s.infonet_server_{id_TableName};"
        Try
            Dim myCmd As New MySqlCommand(strCk, myConnS)
            ' A CommandTimeout of 0 removes the time limit, so dropping a large table is not cut
            ' short.
            myCmd.CommandTimeout = 0
            myCmd.ExecuteNonQuery()

        Catch ex As Exception
            myConnS.Dispose()
            Exit Sub
        End Try
        strCk = "delete from hd35ap_s.infonet_server_list where id = @id;"
        Try
            Dim myCmd As New MySqlCommand(strCk, myConnS)
            myCmd.Parameters.AddWithValue("@id", id_TableName)
            myCmd.CommandTimeout = 0
            ' A failure here is ignored, and the steps below still run.
            myCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' When the deleted configuration is the one on screen, the first entry of ListView_files
        ' is opened in its place. This requires the list to have at least one item, and
        ' SelectedItems(0) requires a selected one.
        If nameFile.Trim = Label_device_list.Text.Trim Then
            openConfiguration(ListView_files.Items(0).Text)
            ListView_files.SelectedItems(0).Selected = True
        End If
        RefreshfromDB()
        myConnS.Dispose()
    End Sub

End Class
