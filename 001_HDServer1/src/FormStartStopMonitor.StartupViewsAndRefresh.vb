' Runs the monitor form's start-up and periodic refresh against a MySQL server, and holds the
' date-range helpers used by the graph views. On Shown it tests the connection, optionally runs
' the CFR21 login and permission setup, loads the device views, lays out the splitters and starts
' timer1, Timer2 and BackgroundWorker_monitor. timer1 first fires after 100 ms and then every 30
' s. Each tick hashes the infonet_server table to detect a new configuration and restarts the
' worker, which reads the latest data and loads it into the monitor. Date pickers become
' YYMMDDhhmmss strings that feed both the SQL range filters and converti_Data_Ora, while the View*
' methods set which panels show for the monitor, graph and dashboard layouts.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.OleDb
Imports System.Text
Imports DundasWinGauge.Dundas
Imports Dundas
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    'verifico se mostrare il monitor con la vista

    Private Function converti_Data_Ora(dataOra As String) As Double
        ' Parses a 12-character YYMMDDhhmmss string, such as one built by SetDateFromTo, into an
        ' OLE Automation date (days as a Double). Zero is the failure value, so callers cannot
        ' tell a bad input from a real zero date.
        Dim tmp_milli As Double = 0
        Try
            Dim data_ora As String = dataOra.Trim
            ' Only two year digits are stored, so the century is always taken as 20xx. The
            ' "{0:00}" round trip does not change the numbers, because each part is converted back
            ' with CInt below.
            Dim Year As String = "20" + String.Format("{0:00}", CInt(data_ora.Substring(0, 2)))
            Dim month As String = String.Format("{0:00}", CInt(data_ora.Substring(2, 2)))
            Dim day As String = String.Format("{0:00}", CInt(data_ora.Substring(4, 2)))
            Dim hour As String = String.Format("{0:00}", CInt(data_ora.Substring(6, 2)))
            Dim minute As String = String.Format("{0:00}", CInt(data_ora.Substring(8, 2)))
            Dim second As String = String.Format("{0:00}", CInt(data_ora.Substring(10, 2)))


            ' A short string, non-digit characters or an impossible date (month 13, day 31 in a
            ' 30-day month) throws here or in Substring, and the Catch turns that into 0.
            Dim Date_Time As DateTime = New DateTime(CInt(Year), CInt(month), CInt(day), CInt(hour), CInt(minute), CInt(second))
            tmp_milli = Date_Time.ToOADate
        Catch ex As Exception
            tmp_milli = 0
        End Try
        Return tmp_milli
    End Function
    Private Function format_datetime(d As String) As String
        ' Rewrites YYMMDDhhmmss as "20YY/MM/DD hh:mm:ss" with no checks. Input shorter than 12
        ' characters makes Substring throw to the caller.
        Return "20" + d.Substring(0, 2) + "/" + d.Substring(2, 2) + "/" + d.Substring(4, 2) + " " + d.Substring(6, 2) + ":" + d.Substring(8, 2) + ":" + d.Substring(10, 2)
    End Function
    ''' <summary>
    ''' Builds both ends of the query range. The date part comes from pickers 1 and 3 and the time
    ''' part from pickers 2 and 4, so each end combines two controls.
    ''' </summary>
    Private Sub SetDateFromTo()

        Dim data1 As Date = DateTimePicker1.Value
        Dim data2 As Date = DateTimePicker2.Value

        ' The four-digit year is cut to its last two digits, and then month, day, hour, minute and
        ' second are added as two digits each. A time of 8:07:09 therefore ends the string with
        ' "080709".
        Variabili.From_DateMySQL = String.Format("{0:0000}", data1.Year).Substring(2) + String.Format("{0:00}", data1.Month) + String.Format("{0:00}", data1.Day) + String.Format("{0:00}", data2.Hour) + String.Format("{0:00}", data2.Minute) + String.Format("{0:00}", data2.Second)
        ' The numeric twin of the string, stored for comparisons. It is 0 if the string could not
        ' be parsed.
        From_DateMySQL_double = converti_Data_Ora(Variabili.From_DateMySQL)
        ' Human-readable form of the same instant, with the full four-digit year, for display.
        Variabili.From_Date_output = String.Format("{0:0000}", data1.Year) + "/" + String.Format("{0:00}", data1.Month) + "/" + String.Format("{0:00}", data1.Day) + " " + String.Format("{0:00}", data2.Hour) + ":" + String.Format("{0:00}", data2.Minute) + ":" + String.Format("{0:00}", data2.Second)


        Dim data3 As Date = DateTimePicker3.Value
        Dim data4 As Date = DateTimePicker4.Value

        Variabili.To_DateMySQL = String.Format("{0:0000}", data3.Year).Substring(2) + String.Format("{0:00}", data3.Month) + String.Format("{0:00}", data3.Day) + String.Format("{0:00}", data4.Hour) + String.Format("{0:00}", data4.Minute) + String.Format("{0:00}", data4.Second)
        To_DateMySQL_double = converti_Data_Ora(Variabili.To_DateMySQL)
        Variabili.To_Date_output = String.Format("{0:0000}", data3.Year) + "/" + String.Format("{0:00}", data3.Month) + "/" + String.Format("{0:00}", data3.Day) + " " + String.Format("{0:00}", data4.Hour) + ":" + String.Format("{0:00}", data4.Minute) + ":" + String.Format("{0:00}", data4.Second)
    End Sub

    ''' <summary>
    ''' Builds the device views only when the last connection test succeeded. fg_load is cleared on
    ''' both the success and the failure path, so the selection handlers run again afterwards.
    ''' </summary>
    Private Function Load_visualizations() As Boolean
        If Not Variabili.fg_mysql_connected_monitor Then Return False

        Me.Cursor = Cursors.WaitCursor

        If Not LoadViewFrom_infonet_server() Then
            Me.Cursor = Cursors.Default
            fg_load = False
            Return False
        End If
        If ListView_devices.Items.Count > 0 Then
            ' Selecting the first device raises SelectedIndexChanged. That handler exits early
            ' while fg_load is still set, and fg_load is only cleared on the next lines.
            ListView_devices.Items(0).Selected = True
        End If

        Me.Cursor = Cursors.Default
        fg_load = False

        Return True

    End Function

    ''' <summary>
    ''' The whole start-up sequence sits in one Try with an empty Catch. An exception at any step
    ''' silently skips every later step, including the timer and worker start.
    ''' </summary>
    Private Sub FormStartStopMonitor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try

            ' When the test connection fails, the main panel is shown empty and nothing is loaded
            ' or scheduled, so no timer or background refresh runs.
            If Not Start_MySQL_Connection() Then 'avvio connessione mysql
                Panel_main.Visible = True
                Exit Sub
            End If
            ' Forces a repaint so the MySQL status label set by Start_MySQL_Connection is visible
            ' before the modal login dialog blocks.
            Me.Refresh()


            ' CFR21 controls are hidden by default and shown only when the CFR21 Part 11 mode is
            ' active.
            Tb_User.Visible = False
            Tb_AuditTrail.Visible = False
            UtenteToolStripMenuItem.Visible = False
            ToolStripMenuItem_logo_cfr21.Visible = False

            If Variabili.fg_CFR21_part11 Then
                Tb_User.Visible = True
                Tb_AuditTrail.Visible = True
                UtenteToolStripMenuItem.Visible = True
                ToolStripButton2.Visible = True

                ' The modal login sets fg_chiudi_programma when the user gives up. In that case
                ' the form closes before any data is loaded.
                Form_account_user.ShowDialog()
                If Not Variabili.fg_chiudi_programma Then
                    Leggi_abilitazioni_database()
                    UtenteLabelToolStripMenuItem.Text = Variabili.Info_USER.login
                    UtenteLabelToolStripMenuItem.Visible = True
                Else
                    Close()
                    Exit Sub
                End If
                ToolStripMenuItem_logo_cfr21.Visible = True

                If Variabili.fg_kwkey_cfr Then
                    ToolStripMenuItem_logo_cfr21.BackColor = Color.Green
                    ToolStripMenuItem_logo_cfr21.ForeColor = Color.White
                Else
                    ToolStripMenuItem_logo_cfr21.BackColor = Color.Red
                    ToolStripMenuItem_logo_cfr21.ForeColor = Color.White
                End If
                ' Profiles "0", "1" and "2" all follow the same rule: device setup is enabled only
                ' when column n09 of the first dt_admin row equals 1. Any other profile leaves
                ' Ts_DeviceSetup as it was. An empty dt_admin throws and ends start-up through the
                ' outer Catch.
                Select Case Variabili.Info_USER.profile
                    Case "2"
                        If Variabili.dt_admin.Rows(0).Item("n09") = 1 Then
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If
                    Case "1"
                        If (Variabili.dt_admin.Rows(0).Item("n09") = 1) Then
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If

                    Case "0"
                        If (Variabili.dt_admin.Rows(0).Item("n09") = 1) Then
                            Ts_DeviceSetup.Enabled = True
                        Else
                            Ts_DeviceSetup.Enabled = False
                        End If

                End Select
                Variabili.fg_on_cfr = False
            Else
                ' Outside CFR21 mode there is no login, so the close flag is reset to let the
                ' program run.
                Variabili.fg_chiudi_programma = False

            End If

            ' fg_view_monitor is set to 1 and formManager runs only when the views loaded.
            If Load_visualizations() Then
                If Variabili.fg_formManager Then
                    formManager()
                End If
                fg_view_monitor = 1
            End If

            Panel_main.Visible = True
            Panel_main.Focus()

            Me.Focus()
            Me.TopMost = False

            ' These steps run even when Load_visualizations failed, so the dashboard and file
            ' lists are filled from whatever state exists.
            Refresh_dashboard_list()
            Refresh_file_list()
            fg_load = False
            If ListView_devices.Items.Count > 0 Then
                ListView_devices.Items(0).Selected = True
            End If

            ' The splitters are placed at fixed offsets of 336 and 336 + 236 = 572 pixels. Setting
            ' SplitterDistance throws when the value does not fit the current container size, and
            ' that case is ignored so the default layout stays.
            Dim sp As Integer = 336
            Try
                SplitContainer1.SplitterDistance = sp
            Catch ex As Exception

            End Try

            sp = sp + 236
            Try
                SplitContainer2.SplitterDistance = sp
            Catch ex As Exception

            End Try
            Load_VistaMonitor()
            Set_VistaMonitor()
            Seleziona(0)

            ' The short first interval makes timer1 tick almost at once. Timer1_Tick then
            ' stretches it to 30 s after it starts the worker.
            timer1.Interval = 100
            timer1.Enabled = True
            Timer2.Interval = 1000
            Timer2.Enabled = True

            ' A worker that is still running cannot be started again, because RunWorkerAsync
            ' throws while IsBusy.
            If BackgroundWorker_monitor.IsBusy Then
                Exit Sub
            End If
            BackgroundWorker_monitor.RunWorkerAsync()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens a connection with no default database, so that hd35ap_s can be created when missing
    ''' and then selected. Open is outside the Try, so an unreachable server throws to the caller
    ''' instead of returning False.
    ''' </summary>
    Private Function CreoDataBase_abilitazioni_MySQL() As Boolean
        Dim MySQL_Connection_tmp As MySql.Data.MySqlClient.MySqlConnection
        Dim myCmd As MySqlCommand

        If Not Variabili.fg_mysql_connected_monitor Then
            Return False
        End If

        Dim connStr_MySQL_tmp As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
        MySQL_Connection_tmp = New MySql.Data.MySqlClient.MySqlConnection(connStr_MySQL_tmp)
        MySQL_Connection_tmp.Open()

        Try
            Dim db_dati As String = "hd35ap_s"

            myCmd = New MySqlCommand("create database if not exists " + db_dati + ";", MySQL_Connection_tmp)
            myCmd.ExecuteNonQuery()

            myCmd = New MySqlCommand("use " + db_dati + ";", MySQL_Connection_tmp)
            myCmd.ExecuteNonQuery()

        Catch ex As Exception
            MySQL_Connection_tmp.Close()
            Return False
        End Try

        MySQL_Connection_tmp.Close()
        Return True


    End Function
    ''' <summary>
    ''' Used as a reachability test only. The connection is opened, the status label is coloured,
    ''' and the connection is closed again. Later queries open their own connections from the
    ''' connStr_MySQL field, which this local variable of the same name shadows and does not set.
    ''' </summary>
    Private Function Start_MySQL_Connection() As Boolean
        Variabili.fg_mysql_connected_monitor = False

        Try
            Dim connStr_MySQL As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
            MySQL_Connection_monitor = New MySql.Data.MySqlClient.MySqlConnection(connStr_MySQL)
            MySQL_Connection_monitor.Open()

            MySQL_status.Text = "MySQL: " + Variabili.Server_MySQL_Text + ":" + Variabili.Port_MySQL_Text
            MySQL_status.BackColor = Color.Green
            MySQL_status.ForeColor = Color.White
            Variabili.fg_mysql_connected_monitor = True
        Catch ex As Exception
            MySQL_status.Text = "MySQL: NOT connected"
            MySQL_status.BackColor = Color.Red
            MySQL_status.ForeColor = Color.White
            Variabili.fg_mysql_connected_monitor = False
        End Try
        MySQL_Connection_monitor.Close()
        Return Variabili.fg_mysql_connected_monitor
    End Function
    ''' <summary>
    ''' Toggles between a borderless maximised full-screen mode and a normal sizable window. The
    ''' padding keeps content off the screen edges while borderless, and the button icon and text
    ''' always show the action that the next click will take.
    ''' </summary>
    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles ToolStripButton_expand.Click
        If Me.FormBorderStyle = FormBorderStyle.None Then
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.Padding = New Padding(0, 0, 0, 0)
            ToolStripButton_expand.Image = My.Resources.icons8_expand_32
            ToolStripButton_expand.Text = Dizionario.StringaTesto(3762)

        Else
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = FormBorderStyle.None
            Me.Padding = New Padding(5, 5, 5, 10)
            ToolStripButton_expand.Image = My.Resources.icons8_collapse_32
            ToolStripButton_expand.Text = Dizionario.StringaTesto(3763)
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        FormSplashScreen.ShowDialog()
    End Sub

    ''' <summary>
    ''' The list index is used directly as the index into form_graph and form_device, so both arrays
    ''' must hold one entry per device in list order.
    ''' </summary>
    Private Sub ListView_devices_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_devices.SelectedIndexChanged
        If fg_load Then
            Exit Sub
        End If
        ' Layout is suspended while the graph forms and colours change, so the form repaints once
        ' at the end.
        Me.SuspendLayout()
        If ListView_devices.SelectedItems.Count <> 0 Then
            Dim lvt As ListViewItem = ListView_devices.SelectedItems(0)

            CreoListaParameters(Variabili.ds_infonet_server, ListView_devices.SelectedItems(0).Index)

            ' Every graph form is hidden, and then only the selected device's form is shown, and
            ' only if its item is checked.
            For i As Integer = 0 To form_graph.Length - 1
                Variabili.form_graph(i).Visible = False
            Next
            If ListView_devices.SelectedItems(0).Checked Then
                Variabili.form_graph(ListView_devices.SelectedItems(0).Index).Visible = True
                Variabili.form_graph(ListView_devices.SelectedItems(0).Index).Show()
            End If
            Variabili.SelectedGraph_index = ListView_devices.SelectedItems(0).Index

            Dim itm As ListViewItem
            ' Colours mark the selected row, and the matching device form's header turns green
            ' while all others are reset to black.
            For Each itm In ListView_devices.Items
                If itm.Index = Variabili.SelectedGraph_index Then
                    itm.ForeColor = SystemColors.ActiveCaptionText
                    itm.BackColor = SystemColors.ActiveCaption
                Else
                    itm.ForeColor = SystemColors.WindowText
                    itm.BackColor = Color.White
                End If
            Next
            For i As Integer = 0 To Variabili.form_device.Length - 1
                Variabili.form_device(i).Label_header_1.ForeColor = Color.Black
            Next
            Variabili.form_device(Variabili.SelectedGraph_index).Label_header_1.ForeColor = Color.ForestGreen
            lvt = Nothing
        End If
        Me.ResumeLayout()



    End Sub
    ''' <summary>
    ''' Runs on the UI thread. A changed configuration only raises flags for other code to act on
    ''' (fg_new_configuration_arrived, and fg_blink_new_configuration reset to 0).
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick

        If New_HASH_infonet_server() Then
            Variabili.fg_new_configuration_arrived = True
            Variabili.fg_blink_new_configuration = 0
        End If

        ' When the worker is still busy, the interval is not changed, so after a refresh request
        ' the short 100 ms interval keeps retrying until the worker can start.
        If BackgroundWorker_monitor.IsBusy Then
            Exit Sub
        End If
        BackgroundWorker_monitor.RunWorkerAsync()
        timer1.Interval = 30000
    End Sub

    ''' <summary>
    ''' Returns True only when the infonet_server table's contents differ from the stored MD5.
    ''' Connection or query failures and an empty table all return False, so they look the same as
    ''' "no change".
    ''' </summary>
    Private Function New_HASH_infonet_server() As Boolean

        If Not (Variabili.fg_mysql_connected_monitor) Then
            Return False
        End If

        ' A fresh connection is opened on each tick and disposed on every path, so nothing stays
        ' open between ticks.
        Dim SQLc As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(connStr_MySQL)
        Try
            SQLc.Open()
        Catch ex As Exception
            SQLc.Dispose()
            Return False
        End Try

        Dim dt_tmp As DataTable = New DataTable()

        Dim cmd As String = "select * from hd35ap_s.infonet_server;"

        Try
            Dim da_mysql As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(cmd, SQLc)
            Dim mcb As MySqlCommandBuilder = New MySqlCommandBuilder(da_mysql)

            da_mysql.Fill(dt_tmp)
        Catch ex As Exception
            SQLc.Dispose()
            Return False
        End Try

        SQLc.Dispose()

        Try
            ' Every cell of every row is concatenated in row and column order with no separators,
            ' so the hash depends on the table's order as well as its values. ASCII encoding turns
            ' any non-ASCII character into "?".
            Dim s_n As String = ""
            If dt_tmp.Rows.Count > 0 Then
                For i As Integer = 0 To dt_tmp.Rows.Count - 1
                    For j As Integer = 0 To dt_tmp.Columns.Count - 1
                        s_n = s_n + dt_tmp.Rows(i).Item(j).ToString
                    Next
                Next

                Dim s As Byte() = System.Text.Encoding.ASCII.GetBytes(s_n)
                Dim pos As Integer
                Dim hashUguale As Boolean = False
                Dim md5 As New Security.Cryptography.MD5CryptoServiceProvider()
                Dim md5Hash As Byte() = md5.ComputeHash(s)

                ' The first non-empty read only records the hash and reports no change. Later
                ' reads compare against that recorded value, which this method does not replace
                ' afterwards.
                If Variabili.tmpHash.Length > 0 Then
                    If md5Hash.Length = Variabili.tmpHash.Length Then

                        ' Bytes are compared one by one. hashUguale becomes True only when every byte of
                        ' the new MD5 matches the stored one.
                        While (pos < md5Hash.Length AndAlso md5Hash(pos) = Variabili.tmpHash(pos))
                            pos = pos + 1
                        End While
                        If pos = md5Hash.Length Then
                            hashUguale = True
                        End If
                    End If
                    If hashUguale Then ' se sonoa identici
                        Return False
                    Else
                        Return True
                    End If

                Else
                    Variabili.tmpHash = md5Hash
                    Return False
                End If
            End If
        Catch ex As Exception

        End Try
        Return False

    End Function

    ''' <summary>
    ''' Small state machine for blinking the configuration button. The caller stores the returned
    ''' value and passes it back on the next call. Starting from 0, the calls return 1 (blank icon),
    ''' then 0 (info icon), then 1 again, and so on. -2 sets the static icon, disables the button
    ''' and settles at -1, which then stays unchanged. Any other value is returned as is.
    ''' </summary>
    Private Function Set_ToolStripButton_config_Image(blk As Integer) As Integer
        Select Case blk
            Case -2
                blk = -1
                Tb_New_Confoguration.Image = My.Resources.icons8_system_information_32
                Tb_New_Confoguration.Enabled = False
            Case -1

            Case 0
                blk = 1
                Tb_New_Confoguration.Image = My.Resources.blank32_32
                Tb_New_Confoguration.Enabled = True
            Case 1
                blk = 0
                Tb_New_Confoguration.Image = My.Resources.icons8_system_information_32
        End Select
        Return blk
    End Function

    ''' <summary>
    ''' Same blink cycle as Set_ToolStripButton_config_Image, applied to the alarms button with the
    ''' alerts icon.
    ''' </summary>
    Private Function Set_ToolStripButton_alarms_Image(blk As Integer) As Integer
        Select Case blk
            Case -2
                blk = -1
                ToolStripButton_alarms.Image = My.Resources.icons8_google_alerts_32
                ToolStripButton_alarms.Enabled = False
            Case -1

            Case 0
                blk = 1
                ToolStripButton_alarms.Image = My.Resources.blank32_32
                ToolStripButton_alarms.Enabled = True
            Case 1
                blk = 0
                ToolStripButton_alarms.Image = My.Resources.icons8_google_alerts_32
        End Select
        Return blk
    End Function

    ''' <summary>
    ''' Runs on a worker thread. Data are loaded into the monitor only when the database read
    ''' reports success.
    ''' </summary>
    Private Sub BackgroundWorker_monitor_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_monitor.DoWork
        If Read_last_data_from_db() Then
            Load_last_data_to_monitor()
        End If
    End Sub

    Private Sub BackgroundWorker_monitor_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundWorker_monitor.RunWorkerCompleted

    End Sub
    ''' <summary>
    ''' Graph layout: the device graph panel and the device list are shown, while the dashboard
    ''' graph panel and the device tiles are hidden. Auto-scale and average are forced on before the
    ''' interval combo logic is applied.
    ''' </summary>
    Private Sub ViewGraph()
        Label_data_view.Text = ToolStripButton_graphs.Text
        Panel_device.Visible = False
        Panel_graph_view.Visible = True
        Panel_graph_view_2.Visible = True 'graph for device
        Panel_graph_view_3.Visible = False
        Panel_list_view_1.Visible = True
        Panel_list_view_2.Visible = False
        CheckBox_auto_scale.Checked = True
        CheckBox_avg.Checked = True
        Esegui_ComboBox_SelectInterval()
    End Sub

    Private Sub ToolStripButton_graphs_Click(sender As Object, e As EventArgs) Handles ToolStripButton_graphs.Click
        Seleziona(1)
    End Sub
    ''' <summary>
    ''' Monitor layout: only the device panel and the device list are visible.
    ''' </summary>
    Private Sub ViewMonitor()
        Label_data_view.Text = ToolStripButton_monitor1.Text
        Panel_device.Visible = True
        Panel_graph_view.Visible = False
        Panel_list_view_1.Visible = True
        Panel_list_view_2.Visible = False
        fg_view_monitor = 1

    End Sub

    Private Sub ToolStripButton_monitor1_Click(sender As Object, e As EventArgs) Handles ToolStripButton_monitor1.Click
        Seleziona(0)
    End Sub
    ''' <summary>
    ''' Dashboard layout. The forms from the previously shown dashboard are disposed first, and a
    ''' failure on any one of them is ignored so that the rest are still disposed.
    ''' </summary>
    Private Sub ViewDashboardList()

        Try
            treeView_dashboard_saved.Nodes.Clear()
        Catch ex As Exception

        End Try


        If form_device_dashboard.Length > 0 Then
            For ji As Integer = 0 To form_device_dashboard.Length - 1
                Try
                    form_device_dashboard(ji).Dispose()
                Catch ex As Exception

                End Try
            Next
        End If
        If form_graph_dashboard.Length > 0 Then
            For ji As Integer = 0 To form_graph_dashboard.Length - 1
                Try
                    Variabili.form_graph_dashboard(ji).Dispose()
                Catch ex As Exception

                End Try
            Next
        End If

        Label_data_view.Text = ToolStripButton_visualization.Text

        Panel_device.Visible = False
        Panel_graph_view.Visible = True
        Panel_graph_view_2.Visible = False
        Panel_graph_view_3.Visible = True
        Panel_list_view_1.Visible = False
        Panel_list_view_2.Visible = True
        CheckBox_auto_scale.Checked = True
        CheckBox_avg.Checked = True

        ' If no dashboard is selected, the first one is selected, so selectedDashboard always
        ' points at a listed dashboard whenever the list is not empty.
        If ListView_dashboards.Items.Count > 0 Then
            If ListView_dashboards.SelectedItems.Count > 0 Then
                Variabili.selectedDashboard.Text = ListView_dashboards.SelectedItems(0).SubItems(0).Text
                Variabili.selectedDashboard.Name = ListView_dashboards.SelectedItems(0).SubItems(0).Text
                Variabili.selectedDashboard.Tag = ListView_dashboards.SelectedItems(0).Tag.ToString
            Else
                ListView_dashboards.Items(0).Selected = True
                Variabili.selectedDashboard.Text = ListView_dashboards.Items(0).SubItems(0).Text
                Variabili.selectedDashboard.Name = ListView_dashboards.Items(0).SubItems(0).Text
                Variabili.selectedDashboard.Tag = ListView_dashboards.Items(0).Tag.ToString
            End If
        End If


    End Sub

    Private Sub ToolStripButton_visualization_Click(sender As Object, e As EventArgs) Handles ToolStripButton_visualization.Click
        Seleziona(2)
    End Sub
    ''' <summary>
    ''' Does no query itself. It shortens timer1 so the next tick comes within about 100 ms, and
    ''' raises fg_reset_visualizzazioni for the code that rebuilds the views.
    ''' </summary>
    Private Sub RefreshfromDB()
        If Not Variabili.fg_mysql_connected_monitor Then Exit Sub
        timer1.Interval = 100
        Variabili.fg_reset_visualizzazioni = True
    End Sub

    Private Sub ToolStripButton_refresh_Click(sender As Object, e As EventArgs) Handles ToolStripButton_refresh.Click
        RefreshfromDB()
    End Sub

    Private Sub ToolStripButton_show_collapse_Click(sender As Object, e As EventArgs) Handles ToolStripButton_show_collapse.Click

        If SplitContainer2.Panel1Collapsed = True Then

            SplitContainer2.Panel1Collapsed = False
            ToolStripButton_show_collapse.Text = Dizionario.StringaTesto(3790)
            ToolStripButton_show_collapse.Image = My.Resources.icons8_open_pane_32
        Else
            SplitContainer2.Panel1Collapsed = True
            ToolStripButton_show_collapse.Text = Dizionario.StringaTesto(3791)
            ToolStripButton_show_collapse.Image = My.Resources.icons8_close_pane_32
        End If

    End Sub

    ''' <summary>
    ''' fg_View_global 0 or 1 draws the device graphs and 2 draws the dashboard graphs. Any other
    ''' value only toggles the wait cursor.
    ''' </summary>
    Private Sub Exec_graph()
        Me.Cursor = Cursors.WaitCursor

        Select Case Variabili.fg_View_global
            Case 0, 1

                Db_to_graphs_with_aggregateData()
            Case 2

                Db_to_dashboard_graphs_with_aggregateData()
        End Select
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Bt_from_to_Click(sender As Object, e As EventArgs) Handles Bt_from_to.Click
        Exec_graph()
        ToolStrip_fromTo_date.Enabled = True
    End Sub
    ''' <summary>
    ''' Maps a period name to a fixed ComboBox_Scroll position. An unknown name leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub Select_type(type As String)
        Select Case type
            Case "hour"
                ComboBox_Scroll.SelectedIndex = 3
            Case "day"
                ComboBox_Scroll.SelectedIndex = 9
            Case "week"
                ComboBox_Scroll.SelectedIndex = 15
            Case "month"
                ComboBox_Scroll.SelectedIndex = 17
            Case "year"
                ComboBox_Scroll.SelectedIndex = 19
        End Select
    End Sub

    Private Sub Bt_day_Click(sender As Object, e As EventArgs)

        ' The range covers today from 00:00:00 to 23:59:59. The time pickers receive the same
        ' values because SetDateFromTo reads the time part from pickers 2 and 4.
        DateTimePicker1.Value = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
        DateTimePicker2.Value = DateTimePicker1.Value
        DateTimePicker3.Value = New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 59)
        DateTimePicker4.Value = DateTimePicker3.Value

        Select_type("day")

        ' Draws device graphs directly, whatever the current fg_View_global, unlike Exec_graph.
        Db_to_graphs_with_aggregateData()


    End Sub

    ''' <summary>
    ''' Counts the rows of the given table whose date_time lies inside the current From/To range.
    ''' Zero is returned on connection failure, query failure or an empty result.
    ''' </summary>
    Private Function Count_table(table As String) As Integer
        Count_table = 0
        Dim Mydataset As New DataSet()
        Dim SQLc As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(connStr_MySQL)
        Try
            SQLc.Open()
        Catch ex As Exception
            SQLc.Dispose()
            Return 0
        End Try

        ' BETWEEN includes both ends. The parameters are the YYMMDDhhmmss strings from
        ' SetDateFromTo, so the comparison depends on how date_time is stored.
        Dim myCmd As String = String.Format("select count(*) from {0} where date_time between @from_date and @to_date;", table)

        Dim da_mysql As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(myCmd, SQLc)
        da_mysql.SelectCommand.Parameters.AddWithValue("@from_date", Variabili.From_DateMySQL)
        da_mysql.SelectCommand.Parameters.AddWithValue("@to_date", Variabili.To_DateMySQL)
        Dim mcb As MySqlCommandBuilder = New MySqlCommandBuilder(da_mysql)

        Try
            da_mysql.Fill(Mydataset, "resul")

        Catch ex As Exception
            Count_table = 0
        End Try
        SQLc.Dispose()

        Try
            ' If Fill failed, the "resul" table does not exist, so this line throws and the Catch
            ' sets the result to 0.
            If Mydataset.Tables("resul").Rows.Count > 0 Then
                Count_table = CInt(Mydataset.Tables("resul").Rows(0).Item(0).ToString)
            Else
                Count_table = 0
            End If
        Catch ex As Exception
            Count_table = 0
        End Try

    End Function


End Class
