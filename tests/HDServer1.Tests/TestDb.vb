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

    ' From here on the program logs in to MariaDB as a user with no rights: it connects, and every statement is refused.
    Public Sub SenzaDiritti()
        For Each h As String In {"127.0.0.1", "localhost"}
            Esegui("create user if not exists 'hdnone'@'" & h & "' identified by 'hdnone'")
        Next
        UserId_MySQL_Text = "hdnone"
        Password_MySQL_Text = "hdnone"
    End Sub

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
        Mostra(f)
        Return f
    End Function

    ' Shows the main window and waits for its Shown handler to start the timers, then stops them.
    Public Sub Mostra(ByVal f As FormStartStopMonitor)
        f.Show()
        Try
            Attendi(Function() f.Timer2.Enabled)
            Ferma(f)
        Catch
            Chiudi(f)
            Throw
        End Try
    End Sub

    ' Stops the main window's timers and lets its worker finish: it writes the shared monitor state.
    Private Sub Ferma(ByVal f As FormStartStopMonitor)
        CType(f.GetType().GetField("_timer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer).Stop()
        f.Timer2.Stop()
        Attendi(Function() Not f.BackgroundWorker_monitor.IsBusy)
    End Sub

    ' Closes the main window as a test ends. Disposing it does not stop its timers (its components are not
    ' disposed with it), so they are stopped first; the reloads that it asked for are dropped.
    Public Sub Chiudi(ByVal f As FormStartStopMonitor)
        Try
            Ferma(f)
        Finally
            If Not f.IsDisposed Then f.Close()
            f.Dispose()
            Variabili.fg_reset_visualizzazioni = False
            Variabili.fg_new_configuration_arrived = False
        End Try
    End Sub

    ' An answer for a dialog: it takes only the dialogs that Prende accepts.
    Public Class Risposta
        Public Prende As Func(Of Form, Boolean), Esegui As Action(Of Form)
    End Class

    ' An answer for a dialog of type T.
    Public Function Su(Of T As Form)(ByVal risposta As Action(Of T)) As Risposta
        Return New Risposta With {.Prende = Function(f) TypeOf f Is T, .Esegui = Sub(f) risposta(CType(f, T))}
    End Function

    ' An answer for a message box (mono's MessageBoxForm).
    Public Function Messaggio(ByVal risposta As Action(Of Form)) As Risposta
        Return New Risposta With {.Prende = Function(f) f.GetType().Name = "MessageBoxForm", .Esegui = risposta}
    End Function

    ' Presses a button of a dialog once the answer has returned, so that what the press opens is answered too.
    Public Sub Clic(ByVal b As Button)
        b.FindForm().BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    ' Runs azione and gives the modal dialog on top, while it runs, to the next answer that takes it, in order.
    ' A dialog left on top for 30 s with no answer, and every dialog still open after an answer failed, is closed
    ' and the test fails.
    Public Sub ConDialoghi(ByVal azione As Action, ParamArray risposte() As Risposta)
        Dim coda As New Queue(Of Risposta)(risposte)
        Dim visto As Form = Nothing, ultimo As Form = Nothing, dal As DateTime, occupato As Boolean, errore As Exception = Nothing
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim sopra As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If sopra Is Nothing OrElse occupato Then Return
                               If sopra IsNot visto Then visto = sopra : dal = Now
                               If errore Is Nothing AndAlso sopra IsNot ultimo AndAlso coda.Count > 0 AndAlso coda.Peek().Prende(sopra) Then
                                   occupato = True
                                   ultimo = sopra
                                   Try
                                       coda.Dequeue().Esegui(sopra)
                                   Catch ex As Exception
                                       errore = ex
                                   End Try
                                   occupato = False
                                   dal = Now
                               ElseIf errore IsNot Nothing OrElse Now > dal.AddSeconds(30) Then
                                   If errore Is Nothing Then errore = New Exception(sopra.GetType().Name & " left open with no answer")
                                   sopra.Close()
                               End If
                           End Sub
        t.Start()
        Try
            azione()
        Finally
            t.Dispose()
        End Try
        If errore IsNot Nothing Then Throw errore
        Assert.Empty(coda)
    End Sub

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
