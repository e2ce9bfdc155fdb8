' Saves one access point and its end devices to MySQL in two places: one row per device in the
' shared table hd35ap_s.infonet_server, and a database named after the access point's MAC address.
' That database holds an infonet table and one table per device. save_infonet_ToDB opens its own
' connection, writes every device row to the shared table, then creates and selects the per-AP
' database and its infonet table. It then writes the AP row and each device row, and finally
' creates the ed_ tables from template_strCreate_ED. No transaction wraps these steps, so rows
' written before a failing step are not undone by this method. QuoteIdentifier backquotes every
' name built from a MAC address, while data values are bound through numbered @p parameters.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' temp_net must hold at least num entries, each with channels ch0 to ch11. The result is False
    ''' when the shared connected flag is off, when num is zero or negative, or when any SQL step
    ''' fails. A failure to open the connection or to read ColorList.txt is thrown instead.
    ''' </summary>
    Private Function save_infonet_ToDB(ByVal temp_ap As struct_info_AP, ByVal temp_net() As struct_info_NET, ByVal num As Integer, ByVal ipaddress As String) As Boolean
        ' This check runs before any connection is opened, so there is nothing to dispose on this
        ' path.
        If fg_mysql_connected = False Then
            Return False
        End If
        ' The connection string names no database, so every statement below qualifies its table
        ' with a schema name. Allow User Variables=True makes the connector accept @-names that
        ' are not command parameters.
        Dim connStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim ms_conn As New MySql.Data.MySqlClient.MySqlConnection(connStr)
        ' Open sits outside any Try, so a connection failure throws to the caller instead of
        ' returning False.
        ms_conn.Open()
        ' num is checked only after Open, which is why this path must dispose the connection
        ' before returning.
        If num <= 0 Then
            ms_conn.Dispose()
            Return False
        End If

        Dim text_file As String
        Try
            ' The colour list is read with ASCII encoding from DirectoryIni. On a read failure the
            ' connection is disposed and the exception is rethrown, so a missing file reaches the
            ' caller as an exception, not as False.
            text_file = File.ReadAllText(DirectoryIni & "ColorList.txt", System.Text.Encoding.ASCII)
        Catch
            ms_conn.Dispose()
            Throw
        End Try
        ' The split keeps surrounding whitespace, so "a, b" yields "a" and " b". At least 12
        ' entries are needed, because indexes 0 to 11 are read for every device.
        Dim arr_string() As String = text_file.Split(","c)
        ' n is reset to zero for each device, so channel k of every device gets colour entry k and
        ' all devices share the same 12 colours.
        Dim n As Integer = 0
        ' This runs once before the loop, ahead of any write to infonet_server.
        creaTabella_infonet_server()


        For i As Integer = 0 To num - 1
            ' Increment is turned into text and the locale decimal separator is swapped for a dot.
            ' With a comma separator, 0,5 becomes "0.5", so MySQL receives dot-decimal text
            ' whatever the culture.
            Dim fgCh0Increment As String = (temp_net(i).ch0.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh1Increment As String = (temp_net(i).ch1.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh2Increment As String = (temp_net(i).ch2.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh3Increment As String = (temp_net(i).ch3.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh4Increment As String = (temp_net(i).ch4.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh5Increment As String = (temp_net(i).ch5.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh6Increment As String = (temp_net(i).ch6.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh7Increment As String = (temp_net(i).ch7.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh8Increment As String = (temp_net(i).ch8.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh9Increment As String = (temp_net(i).ch9.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh10Increment As String = (temp_net(i).ch10.Increment).ToString.Replace(SeparatoreDecimale, ".")
            Dim fgCh11Increment As String = (temp_net(i).ch11.Increment).ToString.Replace(SeparatoreDecimale, ".")

            ' n must stay 0 here, because the colour indexes below are offsets n to n+11 from it.
            n = 0
            ' The order must match the column list below one to one, 231 values in all. First come
            ' 12 device fields. Then each channel gets a block of 10: fgtype, type, text, um,
            ' al_low, al_high, min_y, max_y, color, res. DwTh and UpTh fill both the alarm columns
            ' and the y-axis min and max. Next come 9 fixed layout values (0, 0, 300, 300 for the
            ' form, the IP address, 0, 0, 300, 300 for the graph). After them come six 12-column
            ' groups, then 6 logging fields, then 12 fgUserCode flags.
            Dim values_net() As String = {temp_net(i).MacAddress, temp_ap.MacAddress, CStr(temp_net(i).fgViewSN), temp_net(i).InstrSN, temp_net(i).AddrID, temp_net(i).InstrType, temp_net(i).InstrModel, temp_net(i).GroupName, temp_net(i).UserCode, temp_net(i).InstrFirmVer, temp_net(i).InstrFirmDate, temp_net(i).RecStruct,
                CStr(temp_net(i).ch0.fgViewTipoMeas), temp_net(i).ch0.fgTipoMeas, temp_net(i).ch0.UserCode, temp_net(i).ch0.fgUnitMeas, CStr(temp_net(i).ch0.DwTh), CStr(temp_net(i).ch0.UpTh), CStr(temp_net(i).ch0.DwTh), CStr(temp_net(i).ch0.UpTh), arr_string(n), temp_net(i).ch0.fgResolution,
                CStr(temp_net(i).ch1.fgViewTipoMeas), temp_net(i).ch1.fgTipoMeas, temp_net(i).ch1.UserCode, temp_net(i).ch1.fgUnitMeas, CStr(temp_net(i).ch1.DwTh), CStr(temp_net(i).ch1.UpTh), CStr(temp_net(i).ch1.DwTh), CStr(temp_net(i).ch1.UpTh), arr_string(n + 1), temp_net(i).ch1.fgResolution,
                CStr(temp_net(i).ch2.fgViewTipoMeas), temp_net(i).ch2.fgTipoMeas, temp_net(i).ch2.UserCode, temp_net(i).ch2.fgUnitMeas, CStr(temp_net(i).ch2.DwTh), CStr(temp_net(i).ch2.UpTh), CStr(temp_net(i).ch2.DwTh), CStr(temp_net(i).ch2.UpTh), arr_string(n + 2), temp_net(i).ch2.fgResolution,
                CStr(temp_net(i).ch3.fgViewTipoMeas), temp_net(i).ch3.fgTipoMeas, temp_net(i).ch3.UserCode, temp_net(i).ch3.fgUnitMeas, CStr(temp_net(i).ch3.DwTh), CStr(temp_net(i).ch3.UpTh), CStr(temp_net(i).ch3.DwTh), CStr(temp_net(i).ch3.UpTh), arr_string(n + 3), temp_net(i).ch3.fgResolution,
                CStr(temp_net(i).ch4.fgViewTipoMeas), temp_net(i).ch4.fgTipoMeas, temp_net(i).ch4.UserCode, temp_net(i).ch4.fgUnitMeas, CStr(temp_net(i).ch4.DwTh), CStr(temp_net(i).ch4.UpTh), CStr(temp_net(i).ch4.DwTh), CStr(temp_net(i).ch4.UpTh), arr_string(n + 4), temp_net(i).ch4.fgResolution,
                CStr(temp_net(i).ch5.fgViewTipoMeas), temp_net(i).ch5.fgTipoMeas, temp_net(i).ch5.UserCode, temp_net(i).ch5.fgUnitMeas, CStr(temp_net(i).ch5.DwTh), CStr(temp_net(i).ch5.UpTh), CStr(temp_net(i).ch5.DwTh), CStr(temp_net(i).ch5.UpTh), arr_string(n + 5), temp_net(i).ch5.fgResolution,
                CStr(temp_net(i).ch6.fgViewTipoMeas), temp_net(i).ch6.fgTipoMeas, temp_net(i).ch6.UserCode, temp_net(i).ch6.fgUnitMeas, CStr(temp_net(i).ch6.DwTh), CStr(temp_net(i).ch6.UpTh), CStr(temp_net(i).ch6.DwTh), CStr(temp_net(i).ch6.UpTh), arr_string(n + 6), temp_net(i).ch6.fgResolution,
                CStr(temp_net(i).ch7.fgViewTipoMeas), temp_net(i).ch7.fgTipoMeas, temp_net(i).ch7.UserCode, temp_net(i).ch7.fgUnitMeas, CStr(temp_net(i).ch7.DwTh), CStr(temp_net(i).ch7.UpTh), CStr(temp_net(i).ch7.DwTh), CStr(temp_net(i).ch7.UpTh), arr_string(n + 7), temp_net(i).ch7.fgResolution,
                CStr(temp_net(i).ch8.fgViewTipoMeas), temp_net(i).ch8.fgTipoMeas, temp_net(i).ch8.UserCode, temp_net(i).ch8.fgUnitMeas, CStr(temp_net(i).ch8.DwTh), CStr(temp_net(i).ch8.UpTh), CStr(temp_net(i).ch8.DwTh), CStr(temp_net(i).ch8.UpTh), arr_string(n + 8), temp_net(i).ch8.fgResolution,
                CStr(temp_net(i).ch9.fgViewTipoMeas), temp_net(i).ch9.fgTipoMeas, temp_net(i).ch9.UserCode, temp_net(i).ch9.fgUnitMeas, CStr(temp_net(i).ch9.DwTh), CStr(temp_net(i).ch9.UpTh), CStr(temp_net(i).ch9.DwTh), CStr(temp_net(i).ch9.UpTh), arr_string(n + 9), temp_net(i).ch9.fgResolution,
                CStr(temp_net(i).ch10.fgViewTipoMeas), temp_net(i).ch10.fgTipoMeas, temp_net(i).ch10.UserCode, temp_net(i).ch10.fgUnitMeas, CStr(temp_net(i).ch10.DwTh), CStr(temp_net(i).ch10.UpTh), CStr(temp_net(i).ch10.DwTh), CStr(temp_net(i).ch10.UpTh), arr_string(n + 10), temp_net(i).ch10.fgResolution,
                CStr(temp_net(i).ch11.fgViewTipoMeas), temp_net(i).ch11.fgTipoMeas, temp_net(i).ch11.UserCode, temp_net(i).ch11.fgUnitMeas, CStr(temp_net(i).ch11.DwTh), CStr(temp_net(i).ch11.UpTh), CStr(temp_net(i).ch11.DwTh), CStr(temp_net(i).ch11.UpTh), arr_string(n + 11), temp_net(i).ch11.fgResolution,
                "0", "0", "300", "300", ipaddress, "0", "0", "300", "300",
                CStr(temp_net(i).ch0.fgChPresent), CStr(temp_net(i).ch1.fgChPresent), CStr(temp_net(i).ch2.fgChPresent), CStr(temp_net(i).ch3.fgChPresent), CStr(temp_net(i).ch4.fgChPresent), CStr(temp_net(i).ch5.fgChPresent), CStr(temp_net(i).ch6.fgChPresent), CStr(temp_net(i).ch7.fgChPresent), CStr(temp_net(i).ch8.fgChPresent), CStr(temp_net(i).ch9.fgChPresent), CStr(temp_net(i).ch10.fgChPresent), CStr(temp_net(i).ch11.fgChPresent),
                CStr(temp_net(i).ch0.MaxTh), CStr(temp_net(i).ch1.MaxTh), CStr(temp_net(i).ch2.MaxTh), CStr(temp_net(i).ch3.MaxTh), CStr(temp_net(i).ch4.MaxTh), CStr(temp_net(i).ch5.MaxTh), CStr(temp_net(i).ch6.MaxTh), CStr(temp_net(i).ch7.MaxTh), CStr(temp_net(i).ch8.MaxTh), CStr(temp_net(i).ch9.MaxTh), CStr(temp_net(i).ch10.MaxTh), CStr(temp_net(i).ch11.MaxTh),
                CStr(temp_net(i).ch0.MinTh), CStr(temp_net(i).ch1.MinTh), CStr(temp_net(i).ch2.MinTh), CStr(temp_net(i).ch3.MinTh), CStr(temp_net(i).ch4.MinTh), CStr(temp_net(i).ch5.MinTh), CStr(temp_net(i).ch6.MinTh), CStr(temp_net(i).ch7.MinTh), CStr(temp_net(i).ch8.MinTh), CStr(temp_net(i).ch9.MinTh), CStr(temp_net(i).ch10.MinTh), CStr(temp_net(i).ch11.MinTh),
                fgCh0Increment, fgCh1Increment, fgCh2Increment, fgCh3Increment, fgCh4Increment, fgCh5Increment, fgCh6Increment, fgCh7Increment, fgCh8Increment, fgCh9Increment, fgCh10Increment, fgCh11Increment,
                temp_net(i).ch0.isteresi_soglia, temp_net(i).ch1.isteresi_soglia, temp_net(i).ch2.isteresi_soglia, temp_net(i).ch3.isteresi_soglia, temp_net(i).ch4.isteresi_soglia, temp_net(i).ch5.isteresi_soglia, temp_net(i).ch6.isteresi_soglia, temp_net(i).ch7.isteresi_soglia, temp_net(i).ch8.isteresi_soglia, temp_net(i).ch9.isteresi_soglia, temp_net(i).ch10.isteresi_soglia, temp_net(i).ch11.isteresi_soglia,
                temp_net(i).ch0.isteresi_temporale, temp_net(i).ch1.isteresi_temporale, temp_net(i).ch2.isteresi_temporale, temp_net(i).ch3.isteresi_temporale, temp_net(i).ch4.isteresi_temporale, temp_net(i).ch5.isteresi_temporale, temp_net(i).ch6.isteresi_temporale, temp_net(i).ch7.isteresi_temporale, temp_net(i).ch8.isteresi_temporale, temp_net(i).ch9.isteresi_temporale, temp_net(i).ch10.isteresi_temporale, temp_net(i).ch11.isteresi_temporale,
                temp_net(i).RF_Log_Time, temp_net(i).Meas_Time, temp_net(i).LogMode, temp_net(i).LogStatus, temp_net(i).NLogPage, CStr(temp_net(i).fg_presenza_isteresi),
                CStr(temp_net(i).ch0.fgUserCode), CStr(temp_net(i).ch1.fgUserCode), CStr(temp_net(i).ch2.fgUserCode), CStr(temp_net(i).ch3.fgUserCode), CStr(temp_net(i).ch4.fgUserCode), CStr(temp_net(i).ch5.fgUserCode), CStr(temp_net(i).ch6.fgUserCode), CStr(temp_net(i).ch7.fgUserCode), CStr(temp_net(i).ch8.fgUserCode), CStr(temp_net(i).ch9.fgUserCode), CStr(temp_net(i).ch10.fgUserCode), CStr(temp_net(i).ch11.fgUserCode)}
            ' When adding a column, insert its value at the same position in values_net, or every
            ' later value shifts into the wrong column.
            Dim strCreate As String = " (macaddress,apmacaddress,fgviewsn,instrsn,addrid,instrtype,instrmodel,groupname,usercode,instrfirmver,instrfirmdate,recstruct,fgtype_1,type_1,text_1,um_1,al_low_1,al_high_1,min_y_1,max_y_1,color_1,res_1,fgtype_2,type_2,text_2,um_2,al_low_2,al_high_2,min_y_2,max_y_2,color_2,res_2,fgtype_3,type_3,text_3,um_3,al_low_3,al_high_3,min_y_3,max_y_3,color_3,res_3,fgtype_4,type_4,text_4,um_4,al_low_4,al_high_4,min_y_4,max_y_4,color_4,res_4,fgtype_5,type_5,text_5,um_5,al_low_5,al_high_5,min_y_5,max_y_5,color_5,res_5,fgtype_6,type_6,text_6,um_6,al_low_6,al_high_6,min_y_6,max_y_6,color_6,res_6,fgtype_7,type_7,text_7,um_7,al_low_7,al_high_7,min_y_7,max_y_7,color_7,res_7,fgtype_8,type_8,text_8,um_8,al_low_8,al_high_8,min_y_8,max_y_8,color_8,res_8,fgtype_9,type_9,text_9,um_9,al_low_9,al_high_9,min_y_9,max_y_9,color_9,res_9,fgtype_10,type_10,text_10,um_10,al_low_10,al_high_10,min_y_10,max_y_10,color_10,res_10,fgtype_11,type_11,text_11,um_11,al_low_11,al_high_11,min_y_11,max_y_11,color_11,res_11,fgtype_12,type_12,text_12,um_12,al_low_12,al_high_12,min_y_12,max_y_12,color_12,res_12,x_form,y_form,w_form,h_form,ipaddress,x_graph,y_graph,w_graph,h_graph,ch0_fgchpresent,ch1_fgchpresent,ch2_fgchpresent,ch3_fgchpresent,ch4_fgchpresent,ch5_fgchpresent,ch6_fgchpresent,ch7_fgchpresent,ch8_fgchpresent,ch9_fgchpresent,ch10_fgchpresent,ch11_fgchpresent,ch0_maxth,ch1_maxth,ch2_maxth,ch3_maxth,ch4_maxth,ch5_maxth,ch6_maxth,ch7_maxth,ch8_maxth,ch9_maxth,ch10_maxth,ch11_maxth,ch0_minth,ch1_minth,ch2_minth,ch3_minth,ch4_minth,ch5_minth,ch6_minth,ch7_minth,ch8_minth,ch9_minth,ch10_minth,ch11_minth,ch0_increment,ch1_increment,ch2_increment,ch3_increment,ch4_increment,ch5_increment,ch6_increment,ch7_increment,ch8_increment,ch9_increment,ch10_increment,ch11_increment,ch0_isteresi_soglia,ch1_isteresi_soglia,ch2_isteresi_soglia,ch3_isteresi_soglia,ch4_isteresi_soglia,ch5_isteresi_soglia,ch6_isteresi_soglia,ch7_isteresi_soglia,ch8_isteresi_soglia,ch9_isteresi_soglia,ch10_isteresi_soglia,ch11_isteresi_soglia,ch0_isteresi_temporale,ch1_isteresi_temporale,ch2_isteresi_temporale,ch3_isteresi_temporale,ch4_isteresi_temporale,ch5_isteresi_temporale,ch6_isteresi_temporale,ch7_isteresi_temporale,ch8_isteresi_temporale,ch9_isteresi_temporale,ch10_isteresi_temporale,ch11_isteresi_temporale,rf_log_time,meas_time,logmode,logstatus,nlog_page,fg_presenza_isteresi,ch0_fgmeasname_config,ch1_fgmeasname_config,ch2_fgmeasname_config,ch3_fgmeasname_config,ch4_fgmeasname_config,ch5_fgmeasname_config,ch6_fgmeasname_config,ch7_fgmeasname_config,ch8_fgmeasname_config,ch9_fgmeasname_config,ch10_fgmeasname_config,ch11_fgmeasname_config) values ("
            ' This builds one placeholder per value: for 231 values the list reads
            ' @p0,@p1,...,@p230.
            For p As Integer = 0 To values_net.Length - 1
                If p > 0 Then strCreate &= ","
                strCreate &= "@p" & p.ToString()
            Next
            strCreate &= ");"
            Try
                ' REPLACE INTO deletes any existing row with a matching primary or unique key and
                ' then inserts the new one. Saving the same device again therefore overwrites its
                ' row instead of adding a second one.
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("replace into hd35ap_s.infonet_server" & strCreate, ms_conn)
                For p As Integer = 0 To values_net.Length - 1
                    ' A Nothing entry is bound as an empty string rather than left without a
                    ' value.
                    cmd.Parameters.AddWithValue("@p" & p.ToString(), If(values_net(p), ""))
                Next
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The first failing device ends the whole save. Devices earlier in the loop have
                ' already been written to infonet_server.
                ms_conn.Dispose()
                Return False
            End Try
        Next

        Try
            ' The database name is "ap_" plus the AP MAC address, backquoted. A MAC such as
            ' 00:11:22 gives `ap_00:11:22`, which is legal only because of the quoting.
            Dim dbName = QuoteIdentifier("ap_" & temp_ap.MacAddress)
            Dim cmd As New MySqlCommand("create database if not exists " & dbName & ";", ms_conn)
            cmd.ExecuteNonQuery()
            ' USE makes this the connection's default database. The statements that follow still
            ' qualify their table names fully.
            cmd = New MySqlCommand("use " & dbName & ";", ms_conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ms_conn.Dispose()
            Return False
        End Try
        Try
            Dim createTableCommand As String = ""
            ' macaddress is the primary key, so the AP and its devices each hold one row in
            ' infonet, keyed by their own MAC.
            createTableCommand = ("create table if not exists " & QuoteIdentifier("ap_" & temp_ap.MacAddress) & ".infonet (" & vbCrLf)
            createTableCommand &= ("macaddress varchar(255)," & vbCrLf)
            createTableCommand &= ("instrsn varchar(8)," & vbCrLf)
            createTableCommand &= ("addrid varchar(3)," & vbCrLf)
            createTableCommand &= ("instrtype varchar(4)," & vbCrLf)
            createTableCommand &= ("instrmodel varchar(50)," & vbCrLf)
            createTableCommand &= ("groupname varchar(20)," & vbCrLf)
            createTableCommand &= ("usercode varchar(20)," & vbCrLf)
            createTableCommand &= ("instrfirmver varchar(50)," & vbCrLf)
            createTableCommand &= ("instrfirmdate varchar(50)," & vbCrLf)
            createTableCommand &= ("recstruct varchar(50)," & vbCrLf)
            ' The twelve type columns are int. The string values bound later are converted by
            ' MySQL on insert.
            createTableCommand &= ("type_1 int," & vbCrLf)
            createTableCommand &= ("type_2 int," & vbCrLf)
            createTableCommand &= ("type_3 int," & vbCrLf)
            createTableCommand &= ("type_4 int," & vbCrLf)
            createTableCommand &= ("type_5 int," & vbCrLf)
            createTableCommand &= ("type_6 int," & vbCrLf)
            createTableCommand &= ("type_7 int," & vbCrLf)
            createTableCommand &= ("type_8 int," & vbCrLf)
            createTableCommand &= ("type_9 int," & vbCrLf)
            createTableCommand &= ("type_10 int," & vbCrLf)
            createTableCommand &= ("type_11 int," & vbCrLf)
            createTableCommand &= ("type_12 int," & vbCrLf)
            createTableCommand &= ("primary key (macaddress)) " & vbCrLf)
            createTableCommand &= (";")
            Dim cmd As New MySqlCommand(createTableCommand, ms_conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ms_conn.Dispose()
            Return False
        End Try

        'Scrivo le informazioni sull'AP
        Dim queryString2 As String = ""
        ' The AP row takes fixed values where the devices carry data: addrid "000", recstruct "0",
        ' and 255 in all twelve type columns.
        Dim values_ap() As String = {temp_ap.MacAddress, temp_ap.InstrSN, "000", temp_ap.InstrType, temp_ap.InstrModel, temp_ap.GroupName, temp_ap.UserCode, temp_ap.InstrFirmVer, temp_ap.InstrFirmDate, "0", "255", "255", "255", "255", "255", "255", "255", "255", "255", "255", "255", "255"}
        Dim strCreate2 As String = " (macaddress,instrsn,addrid,instrtype,instrmodel,groupname,usercode,instrfirmver,instrfirmdate,recstruct,type_1,type_2,type_3,type_4,type_5,type_6,type_7,type_8,type_9,type_10,type_11,type_12) values ("
        For p As Integer = 0 To values_ap.Length - 1
            If p > 0 Then strCreate2 &= ","
            strCreate2 &= "@p" & p.ToString()
        Next
        strCreate2 &= ");"

        ' Identifiers cannot be parameters, so the database name is concatenated through
        ' QuoteIdentifier while the values stay parameters.
        queryString2 = "replace into " & QuoteIdentifier("ap_" & temp_ap.MacAddress) & ".infonet" & strCreate2
        Try
            Dim cmd2 As New MySqlCommand(queryString2, ms_conn)
            For p As Integer = 0 To values_ap.Length - 1
                cmd2.Parameters.AddWithValue("@p" & p.ToString(), If(values_ap(p), ""))
            Next
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            ms_conn.Dispose()
            Return False
        End Try
        'Scrivo le informazioni sulle ED
        For i As Integer = 0 To num - 1
            ' Each device row uses the same 22 columns as the AP row, with type_k+1 taken from
            ' channel k's fgTipoMeas. A device whose MAC equals the AP's would replace the AP row,
            ' since both share the macaddress key.
            Dim values_ed() As String = {temp_net(i).MacAddress, temp_net(i).InstrSN, temp_net(i).AddrID, temp_net(i).InstrType, temp_net(i).InstrModel, temp_net(i).GroupName, temp_net(i).UserCode, temp_net(i).InstrFirmVer, temp_net(i).InstrFirmDate, temp_net(i).RecStruct, temp_net(i).ch0.fgTipoMeas, temp_net(i).ch1.fgTipoMeas, temp_net(i).ch2.fgTipoMeas, temp_net(i).ch3.fgTipoMeas, temp_net(i).ch4.fgTipoMeas, temp_net(i).ch5.fgTipoMeas, temp_net(i).ch6.fgTipoMeas, temp_net(i).ch7.fgTipoMeas, temp_net(i).ch8.fgTipoMeas, temp_net(i).ch9.fgTipoMeas, temp_net(i).ch10.fgTipoMeas, temp_net(i).ch11.fgTipoMeas}
            Dim strCreate3 As String = " (macaddress,instrsn,addrid,instrtype,instrmodel,groupname,usercode,instrfirmver,instrfirmdate,recstruct,type_1,type_2,type_3,type_4,type_5,type_6,type_7,type_8,type_9,type_10,type_11,type_12) values ("
            For p As Integer = 0 To values_ed.Length - 1
                If p > 0 Then strCreate3 &= ","
                strCreate3 &= "@p" & p.ToString()
            Next
            strCreate3 &= ");"
            ' queryString2 is reused for each device, and the statement is rebuilt in full on
            ' every pass.
            queryString2 = "replace into " & QuoteIdentifier("ap_" & temp_ap.MacAddress) & ".infonet" & strCreate3
            Try
                Dim cmd3 As New MySqlCommand(queryString2, ms_conn)
                For p As Integer = 0 To values_ed.Length - 1
                    cmd3.Parameters.AddWithValue("@p" & p.ToString(), If(values_ed(p), ""))
                Next
                cmd3.ExecuteNonQuery()
            Catch ex As Exception
                ms_conn.Dispose()
                Return False
            End Try
        Next
        ' The per-device tables are created only after all infonet rows are written. A failure
        ' here leaves those rows in place.
        For i As Integer = 0 To num - 1
            Try
                ' The table is named "ed_" plus the device MAC inside the AP database. The text
                ' ends at " (", so template_strCreate_ED must supply the column definitions and
                ' the closing parenthesis.
                Dim createTableCommand As String = "create table if not exists " & QuoteIdentifier("ap_" & temp_ap.MacAddress) & "." & QuoteIdentifier("ed_" & temp_net(i).MacAddress) & " (" & template_strCreate_ED
                Dim cmd As New MySqlCommand(createTableCommand, ms_conn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ms_conn.Dispose()
                Return False
            End Try
        Next
        ' Only this success path reaches here. Every other exit disposes the connection itself
        ' before returning or rethrowing.
        ms_conn.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Wraps a name in backquotes and doubles any backquote inside it, so a`b becomes `a``b` and
    ''' cannot end the identifier early. Nothing is treated as an empty name.
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        Return "`" & If(name, "").Replace("`", "``") & "`"
    End Function
End Class
