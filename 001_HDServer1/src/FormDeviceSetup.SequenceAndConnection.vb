' Runs a tick-by-tick setup sequence with a networked device over TCP and keeps a MySQL table of
' instruments for cfr21 handling. ImpostazioniED dispatches on SetED_state: state 0 opens the
' socket, later states each call a step method, and state 99 closes the socket and reloads the
' device rows and form fields. Each step method queues one command text in ListBox_SerCmd, counts
' down the shared cntTimeOut, and, depending on its own flag, moves SetED_state on. The flags
' share one pattern: -1 skip ahead, 0 queue and arm the timeout, 1 wait, and higher values act on
' a reply, which nothing in these methods sets. Device address, serial and MAC come from row itm
' of the first table of ds_infonet_server, which read_infonet_server fills.
Imports System.Net
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rereads the form fields through AggiornaCampi with fg_load_setupED held True only for that
    ''' call, and keeps Button_Reload disabled until the end so a second reload can't start; Apply
    ''' is left disabled afterwards.
    ''' </summary>
    Private Sub Reload_all()

        Button_Reload.Enabled = False
        Cursor = Cursors.WaitCursor
        fg_load_setupED = True

        AggiornaCampi()

        Button_Apply.Enabled = False
        fg_load_setupED = False
        Cursor = Cursors.Default

        Button_Reload.Enabled = True

    End Sub

    ''' <summary>
    ''' Each call runs one step method through ImpostazioniED, so the sequence advances only as
    ''' often as this is called.
    ''' </summary>
    Private Sub AP_operazioni()

        '*********************
        ImpostazioniED()
        '*********************

    End Sub

    Private Sub setTextFlag(ste As Integer, flg As Integer)

    End Sub

    Private Sub ImpostazioniED()
        '**************************
        ' determino le richieste
        '**************************
        Label4.Visible = True
        If SetED_state >= 0 Then
            Label5.Visible = True
        Else
            Label5.Visible = True
        End If

        ' SetED_state picks the step: -1 idle, 0 connect, 99 teardown, other Case values are
        ' device commands. A value with no Case here, such as 9 or 40, does nothing and leaves the
        ' state unchanged, so the sequence stays there.
        Select Case SetED_state

            Case -1
                'non ci sono richieste
                Label5.Text = " - "
                Command1.Text = ""
                Command2.Text = ""
                Exit Sub

            Case 0

                ' On success the state becomes 1 so the next call sends g2; only the g2 and DGsC
                ' flags are reset to 0 here, so other step flags keep whatever value a previous
                ' run left.
                If Connecting_TCP_Client() Then
                    statoConnessione = 2
                    fg_new_command = True
                    SetED_state = 1
                    fg_CMD_g_2 = 0
                    fg_CMD_DG_sC = 0
                    '
                    PictureBox_OFF_line.Visible = False
                    PictureBox_ON_line.Visible = True

                    Command1.Text = ""
                    Command2.Text = ""

                Else
                    'errore di connessione l'annullo
                    statoConnessione = 0
                    PictureBox_OFF_line.Visible = True
                    PictureBox_ON_line.Visible = False

                    Command1.Text = ""
                    Command2.Text = ""
                    Cursor = Cursors.Default
                    ' A failed connection returns the sequence to idle; Connecting_TCP_Client has
                    ' already reset the connection flags.
                    SetED_state = -1
                End If
                ' Repaints at once so the online/offline picture change shows before the next
                ' call.
                Refresh()
                Exit Sub

            Case 1
                ' The step methods set SetED_state themselves; the Case only picks which one runs
                ' on this call.
                setED_g2()
                setTextFlag(SetED_state, fg_CMD_g_2)
            Case 2
                getCMD_P1()
            Case 3
                GetCMD_PC()
            Case 4
                setED_Password()
                setTextFlag(SetED_state, fg_CMD_PW)
            Case 5
                SetED_UserCode()
                setTextFlag(SetED_state, fg_req_ED_user_code)
            Case 6
                setED_Group()
                setTextFlag(SetED_state, fg_req_ED_group)
            Case 7
                setED_RfLogTime()
                setTextFlag(SetED_state, fg_req_ED_rf_log_interval)
            Case 8
                setED_MeasTime()
                setTextFlag(SetED_state, fg_req_ED_meas_interval)
            Case 11
                setED_MeasThd()
                setTextFlag(SetED_state, fg_req_ED_thd)
            Case 12
                SetED_MeasThu()
                setTextFlag(SetED_state, fg_req_ED_thu)
            Case 19
                setED_ch01_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch01_userCode)
            Case 20
                setED_ch02_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch02_userCode)
            Case 21
                setED_ch03_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch03_userCode)
            Case 22
                setED_ch04_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch04_userCode)
            Case 23
                setED_ch05_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch05_userCode)
            Case 24
                setED_ch06_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch06_userCode)
            Case 25
                setED_ch07_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch07_userCode)
            Case 26
                setED_ch08_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch08_userCode)
            Case 27
                setED_ch09_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch09_userCode)
            Case 28
                setED_ch10_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch10_userCode)
            Case 29
                setED_ch11_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch11_userCode)
            Case 30
                setED_ch12_userCode()
                setTextFlag(SetED_state, fg_req_ED_ch12_userCode)
            Case 54
                setED_soglia()
                setTextFlag(SetED_state, fg_req_ED_soglia)
            Case 55
                setED_isteresi()
                setTextFlag(SetED_state, fg_req_ED_isteresi)
            Case 56
                setED_CMD_B_x()
            Case 98
                setED_DGsC()
            Case 99

                ' Teardown: the socket is disposed with any error ignored, the device table is
                ' read again for the selected device name, and the form fields are reloaded before
                ' the sequence goes idle.
                Try
                    senderSock(0).Dispose()
                Catch ex As Exception
                End Try

                read_infonet_server(selectedDevice.Name)

                ' codice di setup 
                Reload_all()
                SetED_state = -1
                Cursor = Cursors.Default
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Does nothing unless fg_MySQL_Connect is set; otherwise it makes sure the schema exists and
    ''' inserts a row, ignoring both results.
    ''' </summary>
    Private Sub registra_cfr21()

        If Not fg_MySQL_Connect Then Exit Sub

        creoDataBase_Instrument_cfr21_MySQL()
        salva_Instrument_cfr21_database()

    End Sub

    ''' <summary>
    ''' Returns False without inserting when a row with an empty mac already exists, so once such a
    ''' row is there later calls add no other; if that check throws, the error is ignored and the
    ''' insert is still tried.
    ''' </summary>
    Private Function salva_Instrument_cfr21_database() As Boolean

        ' verifico se i dati da registrare non sono gia presenti
        If Not fg_MySQL_Connect Then Return False
        Dim mysqlConStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim mysql_connection = New MySqlConnection(mysqlConStr)
        Dim str_cmd As String
        ' Opened outside the Try blocks, so a failed connect throws to the caller instead of
        ' returning False.
        mysql_connection.Open()

        Dim dTable As New DataTable

        Try

            Dim _sql As New MySqlDataAdapter("select * from hd35ap_s.ap_cfr21 where mac = '';", mysql_connection)
            Dim commandBuilder As New MySqlCommandBuilder(_sql)
            _sql.Fill(dTable)
            If dTable.Rows.Count > 0 Then
                mysql_connection.Close()
                Return False
            End If

        Catch ex As Exception
        End Try

        Try

            Dim dta As DateTime = Now
            ' Builds a 14-digit stamp: four-digit year, then two digits each for month, day, hour,
            ' minute and second; a time of 9:05:07 ends the string with 090507.
            Dim dt_time As String = String.Format("{0:00}", dta.Year) & _
                                    String.Format("{0:00}", dta.Month) & _
                                    String.Format("{0:00}", dta.Day) & _
                                    String.Format("{0:00}", dta.Hour) & _
                                    String.Format("{0:00}", dta.Minute) & _
                                    String.Format("{0:00}", dta.Second)


            ' Every value but date_reg is an empty string, which the not null text columns accept.
            str_cmd = "insert into hd35ap_s.ap_cfr21(date_reg,model,mac,serial,password"
            str_cmd += ") values("
            str_cmd += "'" + dt_time + "',"
            str_cmd += "'" + "" + "',"
            str_cmd += "'" + "" + "',"
            str_cmd += "'" + "" + "',"
            str_cmd += "'" + "" + "'"
            str_cmd += ");"

            Dim cmd_mysql As New MySqlCommand(str_cmd, mysql_connection)
            cmd_mysql.ExecuteNonQuery()

        Catch ex As Exception
            mysql_connection.Close()
            Return False
        End Try

        mysql_connection.Close()
        Return True

    End Function

    ''' <summary>
    ''' index is used as the table name, with backticks doubled so it stays one quoted identifier:
    ''' a`b becomes `a``b`. Tables.Clear runs first, so after a successful fill Tables(0) is the new
    ''' infonet_server table that other methods index by itm; on a query error the DataSet is left
    ''' empty.
    ''' </summary>
    Private Sub read_infonet_server(ByVal index As String)

        Dim mysqlConStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim mysql_connection = New MySqlConnection(mysqlConStr)
        ' Opened outside the Try, so a failed connect throws to the caller.
        mysql_connection.Open()
        ds_infonet_server.Tables.Clear()
        Dim str_cmd As String
        str_cmd = String.Format("select * from hd35ap_s.`{0}`;", Replace(index, "`", "``"))
        Try
            Dim _sql As New MySqlDataAdapter(str_cmd, mysql_connection)
            Dim commandBuilder As New MySqlCommandBuilder(_sql)
            _sql.Fill(ds_infonet_server, "infonet_server")
        Catch ex As Exception
            mysql_connection.Dispose()
            Exit Sub
        End Try
        mysql_connection.Dispose()
    End Sub

    Private Sub StartReadTimer()

    End Sub

    Private Sub StopReadTimer()

    End Sub

    Private Sub StrumentoNonConnesso()

    End Sub

    Private Sub StrumentoInConnessione()

    End Sub

    Private Sub StrumentoConnesso()

    End Sub

    Private Sub enableTasti(ByVal stato As Integer)

    End Sub

    ''' <summary>
    ''' Runs the handler for states 0, 1 and 2; enableTasti is called for every value, including -1
    ''' and values with no Case.
    ''' </summary>
    Public Sub StatoDellaConnessione()

        Select Case statoConnessione
            Case 0
                StrumentoNonConnesso()
            Case 1
                StrumentoInConnessione()
            Case 2
                StrumentoConnesso()
            Case -1
                Exit Select
        End Select

        enableTasti(statoConnessione)

    End Sub

    ''' <summary>
    ''' Returns True once the socket is connected, leaving statoConnessione at 1 for the caller to
    ''' move to 2. On failure it resets the connection flags, clears the receive box and returns
    ''' False.
    ''' </summary>
    Private Function Connecting_TCP_Client() As Boolean

        ' A failed Connect jumps back to Retry while times is above 0, giving up to four attempts
        ' with 3, 2, 1 and 0 retries left; each retry rereads the address and builds a new socket.
        Dim times As Integer = 3
Retry:

        Try
            ' Any exception here, including a missing row or column or an address that isn't a
            ' literal IP, falls through to the host-name lookup below.
            TcpAddress = ds_infonet_server.Tables(0).Rows(itm)("ipaddress").ToString
            ' The port is not read from the device row: it comes from tcpclientport.txt (5100 when unset).
            If TcpPort = "" Then TcpPort = "5100"
            ipAddr = System.Net.IPAddress.Parse(TcpAddress)
        Catch ex As Exception
            Try
                ' Takes the first address the DNS lookup returns; if the lookup fails too, the
                ' message shown comes from the first exception.
                ipAddr = System.Net.Dns.GetHostEntry(TcpAddress).AddressList(0)
            Catch ex1 As Exception
                MessageBox.Show(ex.Message, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StopReadTimer()
                statoConnessione = 0
                fg_connect = True
                StatoDellaConnessione()
                fg_tcp_serial_connect = -1
                m_hexEditReceive.Text = ""
                fg_new_command = False
                fg_viewERR = False
                '*********************************************
                Return False
                '*********************************************
            End Try

        End Try

        'End Point 
        ReDim ipEndPoint(0)
        ' Convert.ToInt32 throws on a non-numeric TcpPort, and this call is outside any Try.
        ipEndPoint(0) = New IPEndPoint(ipAddr, System.Convert.ToInt32(TcpPort))

        ' Create a socket and connect it to the end point. 
        ' The SocketPermission class controls access to network sockets. 
        '-------------------------------------------------------------

        ReDim senderSock(0)
        ' The socket family follows the resolved address, so an IPv6 address gets an IPv6 socket.
        senderSock(0) = New Socket(ipAddr.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
        ' Demand runs before Connect; a denial throws out of this function.
        permission.Demand()

        ' NoDelay False leaves Nagle's algorithm on, so small sends may be combined.
        senderSock(0).NoDelay = False
        Try
            senderSock(0).Connect(ipEndPoint(0))
        Catch ex As Exception
            If times > 0 Then
                times -= 1
                GoTo Retry
            End If
            StopReadTimer()
            statoConnessione = 0
            fg_connect = True
            StatoDellaConnessione()
            fg_tcp_serial_connect = -1
            m_hexEditReceive.Text = ""
            fg_new_command = False
            fg_viewERR = False
            senderSock(0).Dispose()
            Return False
        End Try

        '
        fg_connect = False
        statoConnessione = 1
        ' The outgoing command list starts empty on each new connection, so queued texts belong
        ' only to this session.
        Me.ListBox_SerCmd.Items.Clear()
        '***********************************************
        Return True
        '***********************************************

    End Function

    Public Sub AddTo_AuditTrail_MySQL(ByVal _date As DateTime, _
                                      ByVal _computer As String, _
                                      ByVal _user As String, _
                                      ByVal _category As String, _
                                      ByVal _remark As String, _
                                      ByVal _old_data As String, _
                                      ByVal _new_data As String)
        ' Tags the audit entry with instrtype and macaddress of row itm joined by an underscore:
        ' instrtype A and macaddress B give A_B.
        AddTo_AuditTrail_MySQL_Connect(_date, _computer, _user, _category, _remark, _old_data, _new_data, ds_infonet_server.Tables(0).Rows(itm)("instrtype").ToString & "_" & ds_infonet_server.Tables(0).Rows(itm)("macaddress").ToString)
    End Sub

    ''' <summary>
    ''' Queues P1 once and waits; on timeout it gives up rather than resending. Flag 8 handles the
    ''' reply: when fg_CFR21_part11 is set it looks up the stored cfr21 password for this serial and
    ''' arms the PC step with fg_CMD_PC = 0. Every handled value other than 0 and 1 moves to state
    ''' 3.
    ''' </summary>
    Private Sub getCMD_P1()

        Const ste As Integer = 3

        Select Case fg_CMD_P1
            Case -1
                SetED_state = ste '****************
                Exit Sub

            Case 0
                fg_CMD_P1 = 1
                Me.ListBox_SerCmd.Items.Add("<000>P1")
                cntTimeOut = 3000
                Exit Sub

            Case 1

                ' cntTimeOut drops by one per call while waiting; from 3000 it reaches 1 after
                ' 2999 calls, which is when the step times out.
                If cntTimeOut > 0 Then cntTimeOut -= 1
                If cntTimeOut = 1 Then
                    ' P1 doesn't resend: the flag becomes 3 and the next call advances to state 3.
                    fg_CMD_P1 = 3
                End If
                Exit Sub

            Case 3
                SetED_state = ste '****************
                fg_CMD_P1 = -1
                cntTimeOut = 3000
                Exit Sub

            Case 6
                SetED_state = ste '****************
                fg_CMD_P1 = -1
                cntTimeOut = 3000
                Exit Sub

            Case 8


                If fg_CFR21_part11 Then

                    ' Forcing -1 to 0 makes the PC step send its command even if an earlier run
                    ' had skipped it.
                    If fg_CMD_PC = -1 Then fg_CMD_PC = 0

                    Dim dTable As New DataTable

                    ' If the database or table cannot be created, the step ends with no stored
                    ' password, as when the lookup finds no row.
                    If creoDataBase_Instrument_cfr21_MySQL() Then
                        '***********************************************************************
                        Dim mysqlConStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
                        Dim mysql_connection = New MySqlConnection(mysqlConStr)
                        mysql_connection.Open()

                        Try
                            Dim _sql As New MySqlDataAdapter("select * from hd35ap_s.ap_cfr21 where serial = @serial;", mysql_connection)
                            ' InstrSN is passed as a parameter, with Nothing replaced by an empty
                            ' string.
                            _sql.SelectCommand.Parameters.AddWithValue("@serial", If(Info_AP.InstrSN, ""))
                            Dim commandBuilder As New MySqlCommandBuilder(_sql)
                            _sql.Fill(dTable)
                        Catch ex As Exception
                            ' A query error sets the step-complete values here and then carries on
                            ' below, so it ends the same way as a lookup that found no row.
                            mysql_connection.Dispose()
                            SetED_state = ste '****************
                            fg_CMD_P1 = -1
                            cntTimeOut = 3000
                        End Try
                        mysql_connection.Dispose()
                        password_database_AP = ""
                        If dTable.Rows.Count > 0 Then
                            ' Only the first matching row is used; its password is sent with the
                            ' PC command in GetCMD_PC.
                            password_database_AP = dTable.Rows(0)("password")
                            fg_ap_registrato_cfr21 = True
                        Else
                            fg_ap_registrato_cfr21 = False
                        End If

                        fg_CMD_PC = 0
                        SetED_state = ste '****************
                        fg_CMD_P1 = -1
                        cntTimeOut = 3000

                    Else
                        password_database_AP = ""
                        SetED_state = ste '****************
                        fg_CMD_P1 = -1
                        cntTimeOut = 3000
                    End If

                Else
                    SetED_state = ste '****************
                    fg_CMD_P1 = -1
                    cntTimeOut = 3000

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Makes sure the hd35ap_s database and the ap_cfr21 table exist. Returns False if the
    ''' connection or either statement fails.
    ''' </summary>
    Private Function creoDataBase_Instrument_cfr21_MySQL() As Boolean

        ' verifico se esiste il database hd35ap_s con 
        ' la relativa tabella cfr21 se no lo creo
        '*************************************************
        If Not fg_MySQL_Connect Then Return False
        Dim mysqlConStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim mysql_connection = New MySqlConnection(mysqlConStr)

        '**************
        Try
            mysql_connection.Open()
            Dim cmd_mysql As New MySqlCommand("create database if not exists hd35ap_s;", mysql_connection)
            cmd_mysql.ExecuteNonQuery()

            cmd_mysql = New MySqlCommand("use hd35ap_s;", mysql_connection)
            cmd_mysql.ExecuteNonQuery()
        Catch ex As Exception
            mysql_connection.Dispose()
            Return False
        End Try
        Try
            Dim str_cmd As String = ""
            ' date_reg is datetime, model, mac and serial are text not null, and password may be
            ' null.
            str_cmd += "create table if not exists hd35ap_s.ap_cfr21 (" + vbCrLf
            str_cmd += "date_reg datetime," + vbCrLf
            str_cmd += "model text not null," + vbCrLf
            str_cmd += "mac text not null," + vbCrLf
            str_cmd += "serial text not null," + vbCrLf
            str_cmd += "password text)" + vbCrLf
            str_cmd += ";"
            Dim cmd_mysql As New MySqlCommand(str_cmd, mysql_connection)
            cmd_mysql.ExecuteNonQuery()
        Catch ex As Exception
            mysql_connection.Dispose()
            Return False
        End Try
        mysql_connection.Dispose()
        Return True

    End Function

    ''' <summary>
    ''' Sends addr_AP, then PC; and the password read in getCMD_P1, which is empty when none was
    ''' found; a timeout resends. Flag 2 branches on fg_activation: 0 aborts the connection and
    ''' warns, 1 warns, and 2 marks the session receive-only through fg_current_CFR. Each of these
    ''' goes on to state 4, and 1 and 2 also set fg_CMD_P1 to -1.
    ''' </summary>
    Private Sub GetCMD_PC()

        Const ste As Integer = 4

        Select Case fg_CMD_PC
            Case -1
                SetED_state = ste
                Exit Sub

            Case 0
                fg_CMD_PC = 1
                ' fg_current_CFR starts False on every send and becomes True only for
                ' fg_activation 2.
                fg_current_CFR = False

                Dim s As String = addr_AP & "PC;" & password_database_AP

                Me.ListBox_SerCmd.Items.Add(s)

                cntTimeOut = 3000
                Exit Sub

            Case 1

                If cntTimeOut > 0 Then cntTimeOut -= 1
                '*****************************************************
                If cntTimeOut = 1 Then
                    '******************************************************
                    fg_CMD_PC = 0
                End If
                Exit Sub

            Case 2

                '
                Select Case fg_activation

                    Case 0
                        '             
                        fg_CMD_PC = -1
                        SetED_state = ste
                        resul_cfr = ""
                        fg_resul_cfr = -1
                        ' These abort flags are set only in this branch; the sequence still moves
                        ' to state 4.
                        fg_abort_connection = True
                        fg_disconnessione_volontaria = True
                        Try

                        Catch ex As Exception
                        End Try
                        MessageBox.Show(StringaTesto(3493), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Select
                    Case 1
                        fg_CMD_PC = -1
                        fg_CMD_P1 = -1
                        SetED_state = ste
                        MessageBox.Show(String.Format(StringaTesto(3966), "HDServer1"), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Case 2  'L app cfr21 e solo in ricezione
                        fg_CMD_PC = -1
                        fg_CMD_P1 = -1
                        SetED_state = ste
                        fg_current_CFR = True
                        Exit Select

                End Select
                '
                cntTimeOut = 3000
                Exit Sub

            Case 3
                SetED_state = ste
                fg_CMD_PC = -1
                fg_CMD_P1 = -1
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Queues a fixed PW command and moves to state 5 on reply value 2 or 3; a timeout resends.
    ''' </summary>
    Private Sub setED_Password()

        Const ste As Integer = 5

        Select Case fg_CMD_PW
            Case -1
                SetED_state = ste
                Exit Sub

            Case 0
                fg_CMD_PW = 1
                cntTimeOut = 3000
                Dim s As String = "<000>PW;9876"
                Me.ListBox_SerCmd.Items.Add(s)
                Exit Sub

            Case 1

                If cntTimeOut > 0 Then cntTimeOut -= 1
                If cntTimeOut = 1 Then
                    fg_CMD_PW = 0
                End If
                Exit Sub

            Case 2
                fg_CMD_PW = -1
                SetED_state = ste
                cntTimeOut = 3000
                Exit Sub
            Case 3
                fg_CMD_PW = -1
                SetED_state = ste
                cntTimeOut = 3000
                Exit Sub

        End Select


    End Sub

    ''' <summary>
    ''' Sends g2 with the device's addrid and instrsn from row itm: addrid 7 and instrsn 123 give
    ''' &lt;000&gt;g2;7;123. Reply 2 continues to state 2 (P1); reply 3 jumps to 99, which closes
    ''' the socket and reloads, so no further steps run.
    ''' </summary>
    Private Sub setED_g2()

        Const ste As Integer = 2

        Select Case fg_CMD_g_2
            Case -1
                SetED_state = ste
                Exit Sub

            Case 0
                fg_CMD_g_2 = 1
                cntTimeOut = 3000
                Me.ListBox_SerCmd.Items.Add("<000>g2;" + ds_infonet_server.Tables(0).Rows(itm)("addrid").ToString + ";" + ds_infonet_server.Tables(0).Rows(itm)("instrsn").ToString)
                Exit Sub

            Case 1

                If cntTimeOut > 0 Then cntTimeOut -= 1
                ' Reaching 1, not 0, triggers the resend: the flag returns to 0 and the next call
                ' queues the command again with a fresh 3000.
                If cntTimeOut = 1 Then
                    fg_CMD_g_2 = 0
                End If
                Exit Sub

            Case 2
                fg_CMD_g_2 = -1
                SetED_state = ste
                cntTimeOut = 3000
                Exit Sub

            Case 3
                fg_CMD_g_2 = -1
                SetED_state = 99
                cntTimeOut = 3000
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Every exit of this step, whether skipped or after reply 2 or 3, goes to state 99.
    ''' </summary>
    Private Sub setED_DGsC()

        Const ste As Integer = 99

        Select Case fg_CMD_DG_sC
            Case -1
                SetED_state = ste
                Exit Sub

            Case 0
                fg_CMD_DG_sC = 1
                cntTimeOut = 3000
                Me.ListBox_SerCmd.Items.Add("<000>DGsC")
                Exit Sub

            Case 1

                If cntTimeOut > 0 Then cntTimeOut -= 1
                If cntTimeOut = 1 Then
                    fg_CMD_DG_sC = 0
                End If
                Exit Sub

            Case 2
                fg_CMD_DG_sC = -1
                SetED_state = ste
                cntTimeOut = 3000
                Exit Sub

            Case 3
                fg_CMD_DG_sC = -1
                SetED_state = ste
                cntTimeOut = 3000
                Exit Sub

        End Select

    End Sub

End Class
