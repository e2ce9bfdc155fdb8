Imports System.Reflection
Imports MySql.Data.MySqlClient

' Shared by the tests: the program's own start-up settings, and devices with readings as test input.
Public Module TestDb

    Private avviato As Boolean

    ' Runs the program's start-up loader once (settings in $HOME/HDServer1, MySQL from MySQL.txt).
    Public Sub Avvia()
        If avviato Then Return
        Variabili.CaricaImpostazioni()
        Esegui("create database if not exists hd35ap_s")
        avviato = True
    End Sub

    Public Function Connessione() As String
        Return String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
    End Function

    Public Sub Esegui(ByVal query As String, ParamArray valori() As Object)
        Using c As New MySqlConnection(Connessione())
            c.Open()
            Dim cmd As New MySqlCommand(query, c)
            For i As Integer = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Leggi(ByVal query As String, ParamArray valori() As Object) As DataTable
        Using c As New MySqlConnection(Connessione())
            Dim da As New MySqlDataAdapter(query, c)
            For i As Integer = 0 To valori.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Dim t As New DataTable
            da.Fill(t)
            Return t
        End Using
    End Function

    ' Calls a private member of one of the program's forms, as its own handlers do.
    Public Function Chiama(ByVal oggetto As Object, ByVal nome As String, ParamArray args() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(oggetto, args)
    End Function

    ' An empty hd35ap_s.infonet_server made by the program's own CREATE code, then one row per device
    ' (two channels: temperature in °C and humidity in %RH) and its ed_ table (template_strCreate_ED).
    Public Sub NuoviDevice(ByVal monitor As FormStartStopMonitor, ParamArray seriali() As String)
        Avvia()
        Esegui("drop table if exists hd35ap_s.infonet_server")
        Chiama(monitor, "CreaTabella_infonet_server", "infonet_server")
        For i As Integer = 0 To seriali.Length - 1
            Dim sn As String = seriali(i)
            Dim mac As String = "0000" & sn
            Esegui("drop database if exists ap_AP" & sn)
            Esegui("create database ap_AP" & sn)
            Esegui("create table ap_AP" & sn & ".ed_" & mac & " (" & template_strCreate_ED)
            Esegui("insert into hd35ap_s.infonet_server (macaddress, apmacaddress, fgviewsn, instrsn, addrid, instrtype, instrmodel, groupname, usercode, fgtype_1, type_1, text_1, um_1, res_1, al_low_1, al_high_1, min_y_1, max_y_1, fgtype_2, type_2, text_2, um_2, res_2, al_low_2, al_high_2, min_y_2, max_y_2, x_form, y_form, ipaddress) " &
                   "values (@p0, @p1, 1, @p2, '001', 'ED', 'HD35ED', 'Hall', @p3, 1, 0, '', 0, 1, 2, 8, -20, 60, 1, 1, '', 2, 1, 20, 80, 0, 100, @p4, 0, '127.0.0.1')", mac, "AP" & sn, sn, "Dev" & sn, 320 * i)
        Next
    End Sub

    ' One reading of both channels of a device made by NuoviDevice.
    Public Sub NuovaLettura(ByVal sn As String, ByVal quando As DateTime, ByVal t As Double, ByVal rh As Double)
        Esegui("insert into ap_AP" & sn & ".ed_0000" & sn & " (date_time, stat_1, type_1, meas_1, um_1, res_1, min_meas_1, max_meas_1, avg_meas_1, stat_2, type_2, meas_2, um_2, res_2, min_meas_2, max_meas_2, avg_meas_2) " &
               "values (@p0, '0', 0, @p1, 0, 1, @p1, @p1, @p1, '0', 1, @p2, 2, 1, @p2, @p2, @p2)", quando, t, rh)
    End Sub

End Module
