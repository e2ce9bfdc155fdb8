Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Runtime.Remoting.Messaging
Imports DocumentFormat
Imports TcpComm

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies one instrument's current row from hd35ap_s.infonet_server into every configuration
    ''' table hd35ap_s.infonet_server_&lt;id&gt; that already holds a row for the same instrsn. The
    ''' ids come from infonet_server_list, and id "1" is skipped. The result is False when MySQL is
    ''' not connected or either lookup query fails, and also when any single REPLACE fails. The loop
    ''' still goes on to the other tables, so a False result can follow partial writes. When there
    ''' is no source row or no list row, nothing is written and True is returned.
    ''' </summary>
    Private Function save_from_to_dbtable(ByVal sn As String) As Boolean
        ' The schema and source table names are fixed here, but the list and target queries below
        ' repeat hd35ap_s literally, so renaming the schema means editing those strings too.
        Dim Database As String = "hd35ap_s"
        Dim table_name As String = "infonet_server"
        Dim cmd As String
        Dim id_configurazione As String = ""
        ' dtconfig holds the live row, dt_server_list the configuration ids, and dt_viw_conf the
        ' current target's row, which is replaced on each loop pass.
        Dim dtconfig As New DataTable
        Dim dt_server_list As New DataTable
        Dim dt_viw_conf As New DataTable
        ' fg_saved starts True and only a failed REPLACE clears it, so a run that finds nothing to
        ' copy still reports success.
        Dim fg_saved As Boolean = True
        ' This is checked before any connection is built, so no statement runs while the shared
        ' connection flag is False.
        If fg_mysql_connected = False Then
            Return False
        End If

        ' Server, port, user and password come from the global MySQL settings. The string names no
        ' database, which is why every query below qualifies its tables with the hd35ap_s schema.
        Dim conn As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim conn_to As New MySqlConnection(conn)
        ' This one connection serves every query and REPLACE below. Each Return after this point
        ' disposes it first.
        conn_to.Open()
        ' The serial number goes in as the @sn parameter, while the schema and table names are
        ' formatted into the text, because names cannot be passed as parameters.
        cmd = String.Format("select * from {0}.{1} where instrsn = @sn;", Database, table_name)
        Dim dataAdp1 As New MySqlDataAdapter(cmd, conn_to)
        dataAdp1.SelectCommand.Parameters.AddWithValue("@sn", sn)
        Dim comm1 As New MySqlCommandBuilder(dataAdp1)
        Try
            ' A failed read disposes the connection and returns False before anything has been
            ' written.
            dataAdp1.Fill(dtconfig)
        Catch ex As Exception
            conn_to.Dispose()
            Return False
        End Try
        ' With no matching row in infonet_server there is nothing to copy, and the function falls
        ' through to return True.
        If dtconfig.Rows.Count > 0 Then
            ' escape_table_strings rewrites the table in place, so it runs once here, before the
            ' loop. The same escaped values are reused for every target, and escaping them again
            ' would double the escape characters.
            escape_table_strings(dtconfig)
            ' Each id in infonet_server_list names a table infonet_server_<id>. Only the first
            ' column of each row is read.
            cmd = "select id from hd35ap_s.infonet_server_list"
            dataAdp1 = New MySqlDataAdapter(cmd, conn_to)
            comm1 = New MySqlCommandBuilder(dataAdp1)
            Try
                ' As with the first read, a failure here disposes the connection and returns False
                ' with nothing written.
                dataAdp1.Fill(dt_server_list)
            Catch ex As Exception
                conn_to.Dispose()
                Return False
            End Try
            ' An empty list also leaves fg_saved True and writes nothing.
            If dt_server_list.Rows.Count > 0 Then
                ' rectoreplace holds the column list and the opening "values (" shared by every
                ' target. The values appended below must follow it in the same order and number,
                ' 231 columns in all, so adding or moving a column means editing both places.
                Dim rectoreplace As String = " (macaddress,apmacaddress,fgviewsn,instrsn,addrid,instrtype,instrmodel,groupname,usercode,instrfirmver,instrfirmdate,recstruct,fgtype_1,type_1,text_1,um_1,al_low_1,al_high_1,min_y_1,max_y_1,color_1,res_1,fgtype_2,type_2,text_2,um_2,al_low_2,al_high_2,min_y_2,max_y_2,color_2,res_2,fgtype_3,type_3,text_3,um_3,al_low_3,al_high_3,min_y_3,max_y_3,color_3,res_3,fgtype_4,type_4,text_4,um_4,al_low_4,al_high_4,min_y_4,max_y_4,color_4,res_4,fgtype_5,type_5,text_5,um_5,al_low_5,al_high_5,min_y_5,max_y_5,color_5,res_5,fgtype_6,type_6,text_6,um_6,al_low_6,al_high_6,min_y_6,max_y_6,color_6,res_6,fgtype_7,type_7,text_7,um_7,al_low_7,al_high_7,min_y_7,max_y_7,color_7,res_7,fgtype_8,type_8,text_8,um_8,al_low_8,al_high_8,min_y_8,max_y_8,color_8,res_8,fgtype_9,type_9,text_9,um_9,al_low_9,al_high_9,min_y_9,max_y_9,color_9,res_9,fgtype_10,type_10,text_10,um_10,al_low_10,al_high_10,min_y_10,max_y_10,color_10,res_10,fgtype_11,type_11,text_11,um_11,al_low_11,al_high_11,min_y_11,max_y_11,color_11,res_11,fgtype_12,type_12,text_12,um_12,al_low_12,al_high_12,min_y_12,max_y_12,color_12,res_12,x_form,y_form,w_form,h_form,ipaddress,x_graph,y_graph,w_graph,h_graph,ch0_fgchpresent,ch1_fgchpresent,ch2_fgchpresent,ch3_fgchpresent,ch4_fgchpresent,ch5_fgchpresent,ch6_fgchpresent,ch7_fgchpresent,ch8_fgchpresent,ch9_fgchpresent,ch10_fgchpresent,ch11_fgchpresent,ch0_maxth,ch1_maxth,ch2_maxth,ch3_maxth,ch4_maxth,ch5_maxth,ch6_maxth,ch7_maxth,ch8_maxth,ch9_maxth,ch10_maxth,ch11_maxth,ch0_minth,ch1_minth,ch2_minth,ch3_minth,ch4_minth,ch5_minth,ch6_minth,ch7_minth,ch8_minth,ch9_minth,ch10_minth,ch11_minth,ch0_increment,ch1_increment,ch2_increment,ch3_increment,ch4_increment,ch5_increment,ch6_increment,ch7_increment,ch8_increment,ch9_increment,ch10_increment,ch11_increment,ch0_isteresi_soglia,ch1_isteresi_soglia,ch2_isteresi_soglia,ch3_isteresi_soglia,ch4_isteresi_soglia,ch5_isteresi_soglia,ch6_isteresi_soglia,ch7_isteresi_soglia,ch8_isteresi_soglia,ch9_isteresi_soglia,ch10_isteresi_soglia,ch11_isteresi_soglia,ch0_isteresi_temporale,ch1_isteresi_temporale,ch2_isteresi_temporale,ch3_isteresi_temporale,ch4_isteresi_temporale,ch5_isteresi_temporale,ch6_isteresi_temporale,ch7_isteresi_temporale,ch8_isteresi_temporale,ch9_isteresi_temporale,ch10_isteresi_temporale,ch11_isteresi_temporale,rf_log_time,meas_time,logmode,logstatus,nlog_page,fg_presenza_isteresi,ch0_fgmeasname_config,ch1_fgmeasname_config,ch2_fgmeasname_config,ch3_fgmeasname_config,ch4_fgmeasname_config,ch5_fgmeasname_config,ch6_fgmeasname_config,ch7_fgmeasname_config,ch8_fgmeasname_config,ch9_fgmeasname_config,ch10_fgmeasname_config,ch11_fgmeasname_config) values ("
                For r = 0 To dt_server_list.Rows.Count - 1
                    ' The id is compared after trimming, so " 1 " is skipped as well. For example,
                    ' ids 1, 3 and 5 lead to writes into infonet_server_3 and infonet_server_5
                    ' only.
                    If dt_server_list.Rows(r).Item(0).ToString.Trim <> "1" Then
                        id_configurazione = dt_server_list.Rows(r).Item(0).ToString.Trim
                    Else
                        Continue For
                    End If

                    ' The trimmed id text becomes part of the table name, while sn stays a
                    ' parameter.
                    cmd = String.Format("select * from hd35ap_s.infonet_server_{0} where instrsn = @sn;", id_configurazione)
                    dataAdp1 = New MySqlDataAdapter(cmd, conn_to)
                    dataAdp1.SelectCommand.Parameters.AddWithValue("@sn", sn)
                    comm1 = New MySqlCommandBuilder(dataAdp1)
                    ' A fresh DataTable on each pass keeps a row read for an earlier configuration
                    ' from being seen as this one's.
                    dt_viw_conf = New DataTable
                    Try
                        ' A failed read leaves the table empty, so this configuration is skipped
                        ' without changing fg_saved.
                        dataAdp1.Fill(dt_viw_conf)
                    Catch ex As Exception
                    End Try
                    ' Only configurations that already hold a row for this instrument are written.
                    ' A configuration without one never gets the instrument added by this method.
                    If dt_viw_conf.Rows.Count > 0 Then
                        ' The target row is escaped too, because some of its fields go into the
                        ' statement.
                        escape_table_strings(dt_viw_conf)
                        ' rec restarts from the shared prefix on every pass, so values built for
                        ' an earlier configuration never carry over.
                        Dim rec As String = rectoreplace
                        ' Every value is wrapped in single quotes, numbers included, and only
                        ' Rows(0) of each table is read. A NULL field gives DBNull, whose ToString
                        ' is empty, so it is written as '' rather than NULL.
                        rec = rec & "'" & dtconfig.Rows(0)("macaddress").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("apmacaddress").ToString & "',"
                        ' fgviewsn comes from the target configuration, not from the live row, so
                        ' each configuration keeps its own value. The same holds for each
                        ' channel's fgtype, type and um and for the form and graph position
                        ' fields. Every other value comes from infonet_server.
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgviewsn").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("instrsn").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("addrid").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("instrtype").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("instrmodel").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("groupname").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("usercode").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("instrfirmver").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("instrfirmdate").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("recstruct").ToString & "',"
                        ' Each channel block has ten values in a fixed order: fgtype, type, text,
                        ' um, al_low, al_high, min_y, max_y, color and res. This is channel 1 with
                        ' suffix _1, and the blocks run up to _12.
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_1").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_1").ToString & "',"
                        ' The channel text, alarm limits, axis range, colour and res come from the
                        ' live row, so a configuration's own values for these are overwritten.
                        rec = rec & "'" & dtconfig.Rows(0)("text_1").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_1").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_1").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_2").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_2").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_2").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_2").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_3").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_3").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_3").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_3").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_4").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_4").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_4").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_4").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_5").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_5").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_5").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_5").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_6").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_6").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_6").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_6").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_7").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_7").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_7").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_7").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_8").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_8").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_8").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_8").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_9").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_9").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_9").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_9").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_10").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("type_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("text_10").ToString & "',"
                        rec = rec & "'" & dt_viw_conf.Rows(0)("um_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_high_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("min_y_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("max_y_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("color_10").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("res_10").ToString & "',"
                        ' From here on, the separator is written as "','" at the end of one piece,
                        ' instead of "'," followed by a leading "'". Both build the same text, but
                        ' any edited line must keep its quotes balanced with its neighbours.
                        rec = rec & "'" & dt_viw_conf.Rows(0)("fgtype_11").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("type_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("text_11").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("um_11").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("al_high_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("min_y_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("max_y_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("color_11").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("res_11").ToString & "','"
                        ' Channel 12 is the last suffixed block, and it is followed directly by
                        ' the position fields.
                        rec = rec & dt_viw_conf.Rows(0)("fgtype_12").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("type_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("text_12").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("um_12").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("al_low_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("al_high_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("min_y_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("max_y_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("color_12").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("res_12").ToString & "','"
                        ' x_form, y_form, w_form and h_form come from the target, so the
                        ' configuration keeps its own window position and size. The ipaddress that
                        ' follows comes from the live row.
                        rec = rec & dt_viw_conf.Rows(0)("x_form").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("y_form").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("w_form").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("h_form").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ipaddress").ToString & "','"
                        ' The four graph position fields likewise come from the target
                        ' configuration.
                        rec = rec & dt_viw_conf.Rows(0)("x_graph").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("y_graph").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("w_graph").ToString & "','"
                        rec = rec & dt_viw_conf.Rows(0)("h_graph").ToString & "','"
                        ' From here on, per-channel columns use the suffixes ch0 to ch11 instead
                        ' of _1 to _12. Both cover twelve channels, in six blocks of twelve:
                        ' fgchpresent, maxth, minth, increment, isteresi_soglia and
                        ' isteresi_temporale.
                        rec = rec & dtconfig.Rows(0)("ch0_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_fgchpresent").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_fgchpresent").ToString & "',"
                        ' Each block ends with "'," and the next one opens with a leading "'".
                        ' This keeps the quote pairs intact across block boundaries.
                        rec = rec & "'" & dtconfig.Rows(0)("ch0_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_maxth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_maxth").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("ch0_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_minth").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_minth").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("ch0_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_increment").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_increment").ToString & "',"
                        ' The hysteresis threshold and time blocks, like the other ch-suffixed
                        ' blocks, come entirely from the live row.
                        rec = rec & "'" & dtconfig.Rows(0)("ch0_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_isteresi_soglia").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_isteresi_soglia").ToString & "',"
                        rec = rec & "'" & dtconfig.Rows(0)("ch0_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_isteresi_temporale").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch11_isteresi_temporale").ToString & "',"
                        ' The six instrument-wide settings from rf_log_time to
                        ' fg_presenza_isteresi, and the twelve fgmeasname_config flags after them,
                        ' all come from the live row.
                        rec = rec & "'" & dtconfig.Rows(0)("rf_log_time").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("meas_time").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("logmode").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("logstatus").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("nlog_page").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("fg_presenza_isteresi").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch0_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch1_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch2_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch3_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch4_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch5_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch6_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch7_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch8_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch9_fgmeasname_config").ToString & "','"
                        rec = rec & dtconfig.Rows(0)("ch10_fgmeasname_config").ToString & "','"
                        ' The last value closes with a bare quote and no comma, because a comma
                        ' before ")" would make the statement invalid.
                        rec = rec & dtconfig.Rows(0)("ch11_fgmeasname_config").ToString & "'"
                        rec = rec & ");"

                        ' MySQL REPLACE deletes any existing row whose primary or unique key
                        ' matches the new row and then inserts the new row. Any column missing
                        ' from the list would take its default instead of keeping its old value.
                        Dim cmdreplace As String = "replace into hd35ap_s.infonet_server_" & id_configurazione & " " & rec

                        ' A failed REPLACE clears fg_saved but the loop goes on. For example, with
                        ' targets 3 and 5, a failure on 5 returns False even though 3 was already
                        ' replaced, and that earlier write stays in place.
                        Try
                            Dim mycmd_to = New MySqlCommand(cmdreplace, conn_to)
                            mycmd_to.ExecuteNonQuery()

                        Catch ex As Exception
                            fg_saved = False
                        End Try
                    End If
                Next
            End If
        End If
        ' Disposing closes the connection on the normal path. The early Returns above dispose it
        ' themselves.
        conn_to.Dispose()
        Return fg_saved
    End Function

    ''' <summary>
    ''' Replaces, in place, every non-null String field of every row with the result of
    ''' MySqlHelper.EscapeString, which puts a backslash before quote and backslash characters. For
    ''' example, it's becomes it\'s, so the value can sit between single quotes in the hand-built
    ''' SQL. The table is changed rather than copied, so after this call it no longer holds the raw
    ''' database text.
    ''' </summary>
    Private Sub escape_table_strings(ByVal dt As DataTable)
        For Each row As DataRow In dt.Rows
            For Each col As DataColumn In dt.Columns
                ' Numeric and date columns are left untouched, and NULL fields are skipped so they
                ' stay DBNull and are later written as empty quotes.
                If col.DataType Is GetType(String) AndAlso Not row.IsNull(col) Then
                    row(col) = MySqlHelper.EscapeString(row(col).ToString)
                End If
            Next
        Next
    End Sub

End Class
