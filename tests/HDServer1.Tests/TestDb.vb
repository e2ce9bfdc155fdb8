Imports System.Reflection
Imports System.Diagnostics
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
    ' (two channels: temperature in °C, blue, and humidity in %RH, red; the others absent, type 255)
    ' and its ed_ table (template_strCreate_ED).
    Public Sub NuoviDevice(ByVal monitor As FormStartStopMonitor, ParamArray seriali() As String)
        Avvia()
        Esegui("drop table if exists hd35ap_s.infonet_server")
        Chiama(monitor, "CreaTabella_infonet_server", "infonet_server")
        Dim assenti As String = String.Join(", ", Enumerable.Range(3, 10).Select(Function(n) "type_" & n))
        For i As Integer = 0 To seriali.Length - 1
            Dim sn As String = seriali(i)
            Dim mac As String = "0000" & sn
            Esegui("drop database if exists ap_AP" & sn)
            Esegui("create database ap_AP" & sn)
            Esegui("create table ap_AP" & sn & ".ed_" & mac & " (" & template_strCreate_ED)
            Esegui("insert into hd35ap_s.infonet_server (macaddress, apmacaddress, fgviewsn, instrsn, addrid, instrtype, instrmodel, groupname, usercode, fgtype_1, type_1, text_1, um_1, res_1, al_low_1, al_high_1, min_y_1, max_y_1, color_1, fgtype_2, type_2, text_2, um_2, res_2, al_low_2, al_high_2, min_y_2, max_y_2, color_2, x_form, y_form, ipaddress, " & assenti & ") " &
                   "values (@p0, @p1, 1, @p2, '001', 'ED', 'HD35ED', 'Hall', @p3, 1, 0, '', 0, 1, 2, 8, -20, 60, @p5, 1, 1, '', 2, 1, 20, 80, 0, 100, @p6, @p4, 0, '127.0.0.1', 255" & Replace(Space(9), " ", ", 255") & ")", mac, "AP" & sn, sn, "Dev" & sn, 320 * i, Color.Blue.ToArgb, Color.Red.ToArgb)
        Next
    End Sub

    ' The main window shown on these devices as the program starts it; the tests run the timers' work themselves.
    Public Function Monitor(ParamArray seriali() As String) As FormStartStopMonitor
        Avvia()
        Variabili.Language = "ENG"
        CaricaLabel_Dizionario()
        Dim f As New FormStartStopMonitor
        NuoviDevice(f, seriali)
        f.Show()
        Application.DoEvents()
        CType(f.GetType().GetField("_timer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer).Stop()
        f.Timer2.Stop()
        Return f
    End Function

    ' A stand-in program of stubs/ under mono, once it has written its first line (it listens then).
    Public Function StandIn(ByVal nome As String, ByVal argomenti As String) As Process
        Dim exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs", nome, "bin/Release/net48", nome & ".exe"))
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadLine()
        Threading.Tasks.Task.Run(Sub() p.StandardOutput.ReadToEnd())
        Return p
    End Function

    ' Lets the program work until the condition holds (30 s at most).
    Public Sub Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 30)
        Dim fine As DateTime = Now.AddSeconds(secondi)
        While Not condizione() AndAlso Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condizione())
    End Sub

    ' One reading of both channels of a device made by NuoviDevice.
    Public Sub NuovaLettura(ByVal sn As String, ByVal quando As DateTime, ByVal t As Double, ByVal rh As Double)
        Esegui("insert into ap_AP" & sn & ".ed_0000" & sn & " (date_time, stat_1, type_1, meas_1, um_1, res_1, min_meas_1, max_meas_1, avg_meas_1, stat_2, type_2, meas_2, um_2, res_2, min_meas_2, max_meas_2, avg_meas_2) " &
               "values (@p0, '0', 0, @p1, 0, 1, @p1, @p1, @p1, '0', 1, @p2, 2, 1, @p2, @p2, @p2)", quando, t, rh)
    End Sub

End Module
