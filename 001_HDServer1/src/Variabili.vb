Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.Net.Sockets

' Program-wide state shared by the forms: settings, flags, lookup lists, data sets and the structures of the device data.
Public Module Variabili

    Public CR As String = vbCr
    ''' <summary>
    ''' Declared with upper bound 23, so it holds 24 bytes.
    ''' </summary>
    Public key(23) As Byte
    ''' <summary>
    ''' Eight bytes, the TripleDES block size; Form_User.cripta uses it as the IV.
    ''' </summary>
    Public iv(7) As Byte
    Public tmpHash() As Byte = {}
    ' activation energy of the mean kinetic temperature in kJ/mol, as FormDeviceGraph's R is in kJ/mol/K (H/R = 10000 K)
    Public delta_H As Double = 83.14472
    ''' <summary>
    ''' Of these fields, CaricaImpostazioni fills only computer, with the machine name, which every
    ''' audit row records.
    ''' </summary>
    Public Info_Activity As struct_Activity
    ''' <summary>
    ''' Set by Form_account_user.Verifica when a login is accepted: profile 3 when no user is
    ''' registered, otherwise the value from members_rev1.
    ''' </summary>
    Public Info_USER As struct_User
    ''' <summary>
    ''' Form_User.Salva reads the minimum-length pair of this structure to check a password.
    ''' </summary>
    Public Info_CFR21 As struct_CFR21
    ''' <summary>
    ''' Also the name of the folder under My Documents that holds the settings files and the data
    ''' directories.
    ''' </summary>
    Public NOME_DELTALOG As String = "HDServer1"
    Public SeparatoreElenco As String
    Public Info_AP As struct_info_AP
    Public fg_en_ViewMac As Boolean = True
    Public IP_server_address As String = "127.0.0.1"
    Public IP_server_port As String = "1"
    Public IP_server_status As String = "0"
    Public IP_server_rate As String = "-1"
    Public _Debug As Boolean
    Public addr_AP As String = "<000>"
    Public alarm_delay As String()
    Public arg_help_view As String
    Public cb As MySqlCommandBuilder
    Public chiudiChildForm As Boolean
    Public cntTimeOut As Integer
    Public da As MySqlDataAdapter
    Public data_datamember_query As String()
    Public data_query As String()
    Public DirectoryDati As String
    Public DirectoryIni As String
    Public ds_dashboard_list As DataSet = New DataSet
    Public ds_data As DataSet = New DataSet
    Public ds_data_aggregate_server As DataSet = New DataSet
    Public ds_data_server As DataSet = New DataSet
    Public ds_infonet_server As DataSet = New DataSet
    Public ds_infonet_server_list As DataSet = New DataSet
    Public dt_admin As DataTable = New DataTable
    Public dt_superuser As DataTable = New DataTable
    Public dt_user As DataTable = New DataTable
    Public durata_password_cfr As Integer
    Public elenco_misure As String()
    Public elenco_misure_aggregate As String()
    Public fg_abort_connection As Boolean
    Public fg_activation As Integer
    Public fg_ap_registrato_cfr21 As Boolean
    Public fg_blink As Integer
    Public fg_blink_new_configuration As Integer
    Public fg_CFR21_part11 As Boolean
    Public fg_change_check_devices As Boolean
    Public fg_CheckBox_approvato As Boolean
    ''' <summary>
    ''' fg_CheckBox_datetime, fg_CheckBox_nome_cognome and fg_CheckBox_username decide which
    ''' optional header parts ITextEvents writes on each PDF page.
    ''' </summary>
    Public fg_CheckBox_datetime As Boolean
    Public fg_CheckBox_nome_cognome As Boolean
    Public fg_CheckBox_redatto As Boolean
    Public fg_CheckBox_sottotitolo As Boolean
    Public fg_CheckBox_stampa_copertina As Boolean
    Public fg_CheckBox_stampa_dati As Boolean
    Public fg_CheckBox_stampa_grafici As Boolean
    Public fg_CheckBox_stampa_statistica As Boolean
    Public fg_CheckBox_testo_note As Boolean
    Public fg_CheckBox_titolo As Boolean
    Public fg_CheckBox_titolo_note As Boolean
    Public fg_CheckBox_username As Boolean
    Public fg_CheckBox_verificato As Boolean
    ''' <summary>
    ''' Set True by Form_account_user on every close that was not an accepted login, and set False
    ''' each time that form is shown.
    ''' </summary>
    Public fg_chiudi_programma As Boolean
    Public fg_close_with_saving As Boolean
    Public fg_closeFrom_FormStartStopMonitor As Boolean
    Public fg_CMD_B_x As Integer
    Public fg_CMD_DG_sC As Integer
    Public fg_CMD_g_2 As Integer
    Public fg_CMD_P1 As Integer
    Public fg_CMD_PC As Integer
    Public fg_CMD_PW As Integer
    Public fg_connect As Boolean
    Public fg_current_CFR As Boolean
    Public fg_disconnessione_volontaria As Boolean
    Public fg_dump_fromAP As Integer
    Public fg_Form_Monitor_Attivo As Boolean
    Public fg_formManager As Boolean
    Public fg_FormSecondario As Boolean
    Public fg_kwkey_cfr As Boolean
    Public fg_load_setupED As Boolean
    Public fg_modifyvalue_ED As Boolean
    Public fg_modifyvalue_ED_error As Boolean
    Public fg_monitor As Boolean
    ''' <summary>
    ''' fg_MySQL_Connect, fg_mysql_connected and fg_mysql_connected_monitor all receive the result
    ''' of the startup connection test; fg_MySQL_Connect decides whether audit rows are written at
    ''' all.
    ''' </summary>
    Public fg_MySQL_Connect As Boolean
    Public fg_mysql_connected As Boolean
    Public fg_mysql_connected_monitor As Boolean
    Public fg_new_command As Boolean
    Public fg_new_configuration_arrived As Boolean
    Public fg_new_mysql_setup As Boolean
    ''' <summary>
    ''' Chooses insert or update in Form_User.Salva, and whether Form_User clears its fields when
    ''' shown.
    ''' </summary>
    Public fg_newUser As Boolean
    Public fg_on_cfr As Boolean
    Public fg_panel_monitor_monitor As Boolean
    Public fg_refresh_AuditTrail As Boolean
    Public fg_reload_value As Boolean
    Public fg_req_AL_group As Integer
    Public fg_req_AL_rf_log_interval As Integer
    Public fg_req_AL_user_code As Integer
    Public fg_req_allED_meas_log As Integer
    Public fg_req_AP_group As Integer
    Public fg_req_AP_user_code As Integer
    Public fg_req_ED_buzzer_test As Integer
    Public fg_req_ED_ch01_userCode As Integer
    Public fg_req_ED_ch02_userCode As Integer
    Public fg_req_ED_ch03_userCode As Integer
    Public fg_req_ED_ch04_userCode As Integer
    Public fg_req_ED_ch05_userCode As Integer
    Public fg_req_ED_ch06_userCode As Integer
    Public fg_req_ED_ch07_userCode As Integer
    Public fg_req_ED_ch08_userCode As Integer
    Public fg_req_ED_ch09_userCode As Integer
    Public fg_req_ED_ch10_userCode As Integer
    Public fg_req_ED_ch11_userCode As Integer
    Public fg_req_ED_ch12_userCode As Integer
    Public fg_req_ED_group As Integer
    Public fg_req_ED_isteresi As Integer
    Public fg_req_ED_isteresi_1 As Boolean
    Public fg_req_ED_isteresi_10 As Boolean
    Public fg_req_ED_isteresi_11 As Boolean
    Public fg_req_ED_isteresi_12 As Boolean
    Public fg_req_ED_isteresi_2 As Boolean
    Public fg_req_ED_isteresi_3 As Boolean
    Public fg_req_ED_isteresi_4 As Boolean
    Public fg_req_ED_isteresi_5 As Boolean
    Public fg_req_ED_isteresi_6 As Boolean
    Public fg_req_ED_isteresi_7 As Boolean
    Public fg_req_ED_isteresi_8 As Boolean
    Public fg_req_ED_isteresi_9 As Boolean
    Public fg_req_ED_meas_interval As Integer
    Public fg_req_ED_rf_log_interval As Integer
    Public fg_req_ED_soglia As Integer
    Public fg_req_ED_soglia_1 As Boolean
    Public fg_req_ED_soglia_10 As Boolean
    Public fg_req_ED_soglia_11 As Boolean
    Public fg_req_ED_soglia_12 As Boolean
    Public fg_req_ED_soglia_2 As Boolean
    Public fg_req_ED_soglia_3 As Boolean
    Public fg_req_ED_soglia_4 As Boolean
    Public fg_req_ED_soglia_5 As Boolean
    Public fg_req_ED_soglia_6 As Boolean
    Public fg_req_ED_soglia_7 As Boolean
    Public fg_req_ED_soglia_8 As Boolean
    Public fg_req_ED_soglia_9 As Boolean
    Public fg_req_ED_thd As Integer
    Public fg_req_ED_thd_1 As Boolean
    Public fg_req_ED_thd_10 As Boolean
    Public fg_req_ED_thd_11 As Boolean
    Public fg_req_ED_thd_12 As Boolean
    Public fg_req_ED_thd_2 As Boolean
    Public fg_req_ED_thd_3 As Boolean
    Public fg_req_ED_thd_4 As Boolean
    Public fg_req_ED_thd_5 As Boolean
    Public fg_req_ED_thd_6 As Boolean
    Public fg_req_ED_thd_7 As Boolean
    Public fg_req_ED_thd_8 As Boolean
    Public fg_req_ED_thd_9 As Boolean
    Public fg_req_ED_thu As Integer
    Public fg_req_ED_thu_1 As Boolean
    Public fg_req_ED_thu_10 As Boolean
    Public fg_req_ED_thu_11 As Boolean
    Public fg_req_ED_thu_12 As Boolean
    Public fg_req_ED_thu_2 As Boolean
    Public fg_req_ED_thu_3 As Boolean
    Public fg_req_ED_thu_4 As Boolean
    Public fg_req_ED_thu_5 As Boolean
    Public fg_req_ED_thu_6 As Boolean
    Public fg_req_ED_thu_7 As Boolean
    Public fg_req_ED_thu_8 As Boolean
    Public fg_req_ED_thu_9 As Boolean
    Public fg_req_ED_user_code As Integer
    Public fg_req_end_monitor As Boolean
    Public fg_req_RE_group As Integer
    Public fg_req_RE_user_code As Integer
    Public fg_reset_visualizzazioni As Boolean
    Public fg_resul_cfr As Integer
    Public fg_set_PW As Integer
    Public fg_stampa_report As Integer
    Public fg_tcp_serial_connect As Integer
    Public fg_tipoDiStampa As Integer
    Public fg_verify_Password As Integer
    Public fg_View_global As Integer
    Public fg_view_groupname As Boolean
    Public fg_view_model As Boolean
    Public fg_view_serialnumber As Boolean
    Public fg_view_usercode As Boolean
    Public fg_viewERR As Boolean
    Public fg_ViewGraphs_monitor As Boolean
    Public FlagTerminatoAggiornamento As Integer
    Public Flash_memory_capacity As Integer
    ''' <summary>
    ''' Empty arrays rather than Nothing, so their Length can be read before any form is added.
    ''' </summary>
    Public form_device As FormDeviceMonitor() = {}
    Public form_device_dashboard As FormDeviceMonitor() = {}
    Public form_graph As FormDeviceGraph() = {}
    Public form_graph_dashboard As FormDeviceGraph() = {}
    Public form_height As Integer = 400
    Public formdevice_height As Integer
    Public formdevice_width As Integer
    Public formdevice_x As Integer
    Public formdevice_y As Integer
    Public From_Date_output As String
    Public From_DateMySQL As String
    Public ipAddr As IPAddress
    Public ipEndPoint(255) As IPEndPoint
    Public Language As String
    Public Lbl_device_parameter As String
    Public Lbl_infonet_server_Tag As String
    Public listStatistics_Measure As New List(Of String)
    Public listStatistics_Query As New List(Of String)
    Public lunghezza_min_password_cfr As Integer
    Public LV_parameters As ListViewItem
    Public monitor_datamember_query As String()
    Public monitor_query As String()
    Public MySQL_Connection As New MySqlConnection
    Public nameSaveAs As String
    Public new_RF_Log_time As Integer
    ''' <summary>
    ''' Filled by Form_User.Salva from the form's fields, then compared field by field with old_user
    ''' for the audit.
    ''' </summary>
    Public new_user As UserDescription
    Public newNameGraph As TreeNode = New TreeNode
    Public newNameGraphMonitor As String
    ''' <summary>
    ''' The before state for Form_User.Salva: its login selects the row to update, and its password
    ''' decides whether date_reg restarts.
    ''' </summary>
    Public old_user As UserDescription
    Public password_database_AP As String
    ' The two passwords of Form_Request_Password: normal access, then the elevated level (Password.txt).
    Public password_accesso() As String
    ''' <summary>
    ''' Password_MySQL_Text, Port_MySQL_Text, Server_MySQL_Text and UserId_MySQL_Text come from the
    ''' four parts of MySQL.txt and build the connection strings of Form_User, Form_account_user and
    ''' this module.
    ''' </summary>
    Public Password_MySQL_Text As String
    Public permission As SocketPermission = New SocketPermission(System.Security.Permissions.PermissionState.Unrestricted)
    Public Port_MySQL_Text As String
    Public resul_cfr As String
    Public selectedDashboard As TreeNode = New TreeNode
    Public selectedDevice As TreeNode = New TreeNode
    Public SelectedGraph_index As Integer
    ''' <summary>
    ''' 256 sockets with indices 0 to 255, the same range as ipEndPoint.
    ''' </summary>
    Public senderSock(255) As Socket
    Public SeparatoreData As String
    ''' <summary>
    ''' Used by AddTo_AuditTrail_MySQL_Connect to replace the culture's decimal separator with a
    ''' dot.
    ''' </summary>
    Public SeparatoreDecimale As String
    Public SeparatoreOre As String
    Public SerialTimeOut As Integer
    Public Server_MySQL_Text As String
    Public SetED_state As Integer
    Public statoConnessione As Integer
    Public statoSetUser As Integer
    Public StringaMisura As String()
    Public table_Logging As String()
    Public table_RFTime As String()
    Public table_RFTime_sec As Integer()
    Public TcpAddress As String
    Public TcpPort As String
    Public template_strCreate_ED As String
    Public tentativi_password_cfr As Integer
    Public TextBox_approvato As String
    ''' <summary>
    ''' TextBox_footer, TextBox_header_1 to 3, TextBox_nome_cognome and TextBox_username are the
    ''' texts ITextEvents prints on each page; an empty or Nothing one is skipped.
    ''' </summary>
    Public TextBox_footer As String
    Public TextBox_header_1 As String
    Public TextBox_header_2 As String
    Public TextBox_header_3 As String
    Public TextBox_nome_cognome As String
    Public TextBox_redatto As String
    Public TextBox_sottotitolo As String
    Public TextBox_testo_note As String
    Public TextBox_titolo As String
    Public TextBox_titolo_note As String
    Public TextBox_username As String
    Public TextBox_verificato As String
    Public TimeoutComandoSeriale As Integer
    Public To_Date_output As String
    Public To_DateMySQL As String
    Public unitMeas As String()
    Public UserId_MySQL_Text As String
    Public value_PW As String
    Public varclientB_x As Integer
    Public viewMonitorSave As String

    Public Structure struct_Activity
        Public dateActivity As DateTime
        Public computer As String
        Public category As String
        Public remark As String
        Public old_data As String
        Public new_data As String
    End Structure

    ''' <summary>
    ''' profile holds the index 0 to 2 of Form_User's profile list, or 3 for a login made while no
    ''' user is registered.
    ''' </summary>
    Public Structure struct_User
        Public login As String
        Public profile As Integer
    End Structure

    Public Structure struct_CFR21
        ''' <summary>
        ''' Each check_ flag switches on the rule whose limit is the value_ field with the same
        ''' suffix.
        ''' </summary>
        Public check_cfr_raccomandazioni As Boolean
        Public check_psw_scadenza As Boolean
        Public check_psw_corretta_tentativi As Boolean
        Public check_psw_lunghezza_minima As Boolean
        Public check_psw_delay_riutilizzo As Boolean
        Public value_psw_scadenza As Integer
        Public value_psw_corretta_tentativi As Integer
        Public value_psw_lunghezza_minima As Integer
        Public value_psw_delay_riutilizzo As Integer
    End Structure

    Public Structure struct_info_AP
        Public InstrModel, InstrType, InstrSN, UserCode, InstrFirmVer, InstrFirmDate, Environment, GroupName, Level, MacAddress As String
    End Structure

    Public Structure struct_channel
        Public fgChPresent, fgTh, fgUserCode As Boolean
        Public fgResolution, fgTipoMeas, fgUnitMeas, UserCode, isteresi_temporale, isteresi_soglia As String
        Public fgViewTipoMeas As Integer
        Public UpTh, DwTh, MinTh, MaxTh, Increment As Double
    End Structure

    Public Structure struct_info_NET
        Public AddrID, MacAddress, InstrModel, InstrType, InstrSN, UserCode, InstrFirmVer, InstrFirmDate, GroupName, RecStruct As String
        Public RF_Log_Time, Meas_Time, NLogPage, LogStatus, LogMode As String
        Public fgViewSN As Integer
        Public fg_presenza_isteresi As Boolean
        ''' <summary>
        ''' Twelve channel slots numbered from 0, while the column names of template_strCreate_ED
        ''' number channels from 1.
        ''' </summary>
        Public ch0, ch1, ch2, ch3, ch4, ch5, ch6, ch7, ch8, ch9, ch10, ch11 As struct_channel
    End Structure

    ' Loads the settings that HDServer1 and the IP scanner share, before their first form is built.
    Public Sub CaricaImpostazioni()
        Dim sep As String = IO.Path.DirectorySeparatorChar
        ' The trailing separator lets file names be appended directly, as LeggiImpostazione does;
        ' this must run before any settings file is read.
        DirectoryIni = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), NOME_DELTALOG) & sep
        DirectoryDati = DirectoryIni & "Dati" & sep
        ' CreateDirectory also creates missing parents, here DirectoryIni and Dati, and does
        ' nothing for a directory that already exists.
        For Each d As String In {DirectoryDati & "PDFs", DirectoryDati & "Excel", DirectoryIni & "resources" & sep & "img"}
            IO.Directory.CreateDirectory(d)
        Next
        ' Taken from the current culture; on a culture with a decimal comma, SeparatoreDecimale is
        ' "," and the audit write replaces it with a dot.
        Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        SeparatoreDecimale = culture.NumberFormat.NumberDecimalSeparator
        SeparatoreData = culture.DateTimeFormat.DateSeparator
        SeparatoreOre = culture.DateTimeFormat.TimeSeparator
        ' Each LeggiImpostazione call writes its file with the default on first start, so a fresh
        ' installation gets every settings file written out.
        Language = LeggiImpostazione("Language.txt", "ENG")
        CaricaLabel_Dizionario()
        ' Four semicolon-separated parts: server, port, user, password. A file with fewer parts
        ' throws on the indexing below, and a semicolon inside the password would split it.
        Dim mysql() As String = LeggiImpostazione("MySQL.txt", "127.0.0.1;3306;hdserver;hdserver").Split(";"c)
        Server_MySQL_Text = mysql(0)
        Port_MySQL_Text = mysql(1)
        UserId_MySQL_Text = mysql(2)
        Password_MySQL_Text = mysql(3)
        ' Only the exact text 1, after trimming, turns the option on; any other content leaves it
        ' off.
        fg_CFR21_part11 = LeggiImpostazione("CFR21.txt", "0") = "1"
        ' Split into the two entries that password_accesso expects.
        password_accesso = LeggiImpostazione("Password.txt", "9876;9999").Split(";"c)
        Info_Activity.computer = Environment.MachineName
        ' The results of these two reads are discarded. The calls only make sure View.txt and
        ' ColorList.txt exist with their defaults, with the colours written as comma-separated
        ' ARGB integers.
        LeggiImpostazione("View.txt", "1;100;1;80;1;80;1;160")
        LeggiImpostazione("ColorList.txt", String.Join(",", {Color.Blue, Color.Red, Color.Green, Color.Orange, Color.Magenta, Color.Brown, Color.DarkCyan, Color.Olive, Color.Purple, Color.Black, Color.Gray, Color.DeepPink}.Select(Function(c) c.ToArgb())))
        StringaMisura = {"Temperature", "Relative humidity", "Dew point", "Pressure", "CO2", "Voltage", "Current", "Light", "Wet bulb", "Absolute humidity", "Mixing ratio", "Enthalpy", "Input"}
        unitMeas = {"°C", "°F", "%RH", "°Ctd", "°Ftd", "hPa", "mbar", "ppm", "V", "mA", "lux", "g/m3", "g/kg", "kJ/kg", ""}
        ' Seconds in increasing order; the labels below are derived from them one to one.
        table_RFTime_sec = {1, 2, 5, 10, 15, 30, 60, 120, 300, 600, 900, 1800, 3600}
        ' Values below 60 are shown in seconds, below 3600 in whole minutes and otherwise in
        ' hours, by integer division: 5 gives 5 s, 120 gives 2 min, 3600 gives 1 h.
        table_RFTime = table_RFTime_sec.Select(Function(t) If(t < 60, t & " s", If(t < 3600, t \ 60 & " min", t \ 3600 & " h"))).ToArray()
        ' A separate array with the same labels, so changing an element of one does not change the
        ' other.
        table_Logging = CType(table_RFTime.Clone(), String())
        alarm_delay = {"0 s", "30 s", "1 min", "2 min", "5 min", "10 min", "15 min", "30 min", "1 h"}
        ' The columns of a per-device data table, without the create table head: date_time, then
        ' for each of the 12 channels 8 measurement columns and 6 pairs of e/max_e counters, 241
        ' columns in all.
        template_strCreate_ED = "date_time datetime not null"
        For n As Integer = 1 To 12
            template_strCreate_ED &= String.Format(", stat_{0} varchar(8), type_{0} int, meas_{0} double, um_{0} int, res_{0} int, min_meas_{0} double, max_meas_{0} double, avg_meas_{0} double", n)
            For k As Integer = 1 To 6
                ' {0:00} pads the channel to two digits, so channel 3 with counter 2 gives e03_2
                ' and max_e03_2, while the measurement columns above use the bare number, as in
                ' meas_3.
                template_strCreate_ED &= String.Format(", e{0:00}_{1} int default 0, max_e{0:00}_{1} int default 0", n, k)
            Next
        Next
        ' The first parenthesis closes the key and the second closes the column list, so the
        ' caller supplies the opening one.
        template_strCreate_ED &= ", primary key (date_time));"
        Try
            ' Opens and at once closes a connection only to test it; any failure, whether bad
            ' settings or an unreachable server, leaves the flags False.
            Using conn As New MySqlConnection(String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text))
                conn.Open()
            End Using
            fg_mysql_connected = True
        Catch ex As Exception
            fg_mysql_connected = False
        End Try
        ' Audit writes depend on fg_MySQL_Connect, so none are attempted when there was no server
        ' at startup.
        fg_MySQL_Connect = fg_mysql_connected
        fg_mysql_connected_monitor = fg_mysql_connected
    End Sub

    ' The text of a settings file in DirectoryIni; the file is written with its default when absent.
    Private Function LeggiImpostazione(ByVal file As String, ByVal predefinito As String) As String
        ' The default is written as given and the read is trimmed, so a newline at the end of a
        ' hand-edited file does not reach the value.
        If Not IO.File.Exists(DirectoryIni & file) Then IO.File.WriteAllText(DirectoryIni & file, predefinito)
        Return IO.File.ReadAllText(DirectoryIni & file).Trim()
    End Function

    ' Writes one audit_trail_rev2 row (_access_point = the access point), creating the database and table first if they are missing.
    Public Sub AddTo_AuditTrail_MySQL_Connect(ByVal _date As DateTime, ByVal _computer As String, ByVal _user As String, ByVal _category As String, ByVal _remark As String, ByVal _old_data As String, ByVal _new_data As String, Optional ByVal _access_point As String = "-")
        ' Declared outside the Try blocks so that the later blocks and the final Close share the
        ' same connection.
        Dim MySQL_AuditTrail_Connection As MySqlConnection

        ' When the startup test failed, nothing is written and fg_refresh_AuditTrail stays
        ' unchanged.
        If Not fg_MySQL_Connect Then Exit Sub

        Dim dbase As String = "hd35ap_s"
        Dim str_cmd As String
        Dim dt_mysql As String
        Dim idx_dta As Double
        Dim idx_dta_mysql As String

        Try

            Dim mysqlConStr As String = String.Format("server={0};port={1};user id={2}; password={3};allow user variables=true", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
            MySQL_AuditTrail_Connection = New MySqlConnection(mysqlConStr)
            MySQL_AuditTrail_Connection.Open()

            ' The database and the table are created on demand, so the first audit entry works on
            ' an empty server.
            str_cmd = "create database if not exists " + dbase + ";"
            Dim cmd_mysql As New MySqlCommand(str_cmd, MySQL_AuditTrail_Connection)
            cmd_mysql.ExecuteNonQuery()

            cmd_mysql = New MySqlCommand("use hd35ap_s;", MySQL_AuditTrail_Connection)
            cmd_mysql.ExecuteNonQuery()

        Catch ex As Exception
            ' If the server or database cannot be reached, the entry is dropped and no refresh is
            ' flagged.
            Exit Sub
        End Try

        Try

            str_cmd = ""
            ' Errors here are ignored, and an existing table with this name is left as it is.
            str_cmd = "create table if not exists " + dbase + ".audit_trail_rev2 (" + vbCrLf
            str_cmd += "date_time datetime," + vbCrLf
            str_cmd += "date_time_double double," + vbCrLf
            str_cmd += "computer varchar(255)," + vbCrLf
            str_cmd += "user varchar(255)," + vbCrLf
            str_cmd += "access_point varchar(10)," + vbCrLf
            str_cmd += "category varchar(255)," + vbCrLf
            str_cmd += "remark varchar(255)," + vbCrLf
            str_cmd += "old_data varchar(255)," + vbCrLf
            str_cmd += "new_data varchar(255)," + vbCrLf
            ' The key is the OLE Automation date alone, so a second entry with the same _date is
            ' rejected, and the insert error is swallowed below.
            str_cmd += "primary key (date_time_double)) " + vbCrLf
            str_cmd += ";"
            Dim cmd_mysql As New MySqlCommand(str_cmd, MySQL_AuditTrail_Connection)
            cmd_mysql.ExecuteNonQuery()

        Catch ex As Exception
        End Try


        dt_mysql = ""
        idx_dta = 0
        idx_dta_mysql = ""

        Try

            ' Two-digit year, then month, day, hour, minute and second: 12 digits, which MySQL
            ' reads as YYMMDDhhmmss. The year is padded to four digits first, so Substring(2)
            ' always keeps the last two.
            dt_mysql = String.Format("{0:0000}", _date.Year).Substring(2) & _
                        String.Format("{0:00}", _date.Month) & _
                        String.Format("{0:00}", _date.Day) & _
                        String.Format("{0:00}", _date.Hour) & _
                        String.Format("{0:00}", _date.Minute) & _
                        String.Format("{0:00}", _date.Second)

            ' Whole days plus the time of day as a fraction: an entry at noon ends in .5, one at
            ' 18:00 in .75.
            idx_dta = _date.ToOADate
            ' ToString follows the current culture, so the decimal mark may be a comma, which is
            ' replaced below.
            idx_dta_mysql = idx_dta.ToString
            'formattazione 

            If SeparatoreDecimale <> "." Then
                ' Example: "1234,75" becomes "1234.75".
                idx_dta_mysql = idx_dta_mysql.Replace(SeparatoreDecimale, ".")
            End If

            Dim str_val As String = " (date_time,date_time_double,computer,user,access_point,category,remark,old_data,new_data) values (" + _
                    "@date_time,@date_time_double,@computer,@user,@access_point,@category,@remark,@old_data,@new_data);"

            str_cmd = "insert into " + dbase + ".audit_trail_rev2" + str_val
            Dim cmd_mysql As New MySqlCommand(str_cmd, MySQL_AuditTrail_Connection)
            ' Passed as the 12-digit text; the datetime column receives it in that form.
            cmd_mysql.Parameters.AddWithValue("@date_time", dt_mysql)
            ' Sent as text with a dot, the form MySQL reads as a number.
            cmd_mysql.Parameters.AddWithValue("@date_time_double", idx_dta_mysql)
            cmd_mysql.Parameters.AddWithValue("@computer", _computer)
            cmd_mysql.Parameters.AddWithValue("@user", _user)
            cmd_mysql.Parameters.AddWithValue("@access_point", _access_point)
            cmd_mysql.Parameters.AddWithValue("@category", _category)
            cmd_mysql.Parameters.AddWithValue("@remark", _remark)
            cmd_mysql.Parameters.AddWithValue("@old_data", _old_data)
            cmd_mysql.Parameters.AddWithValue("@new_data", _new_data)
            cmd_mysql.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        ' Reached whether or not the table creation and the insert succeeded, since their errors
        ' are swallowed.
        MySQL_AuditTrail_Connection.Close()

        ' Set whenever the connection opened, even if the table creation or the insert failed.
        fg_refresh_AuditTrail = True

    End Sub

End Module
