Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

' Device setup opened from the device list as the user does, against the device stand-in and MariaDB.
Public Class DeviceSetupTests
    Implements IDisposable

    ''' <summary>
    ''' Serial of the single device; the device process and the ap_AP&lt;serial&gt; database both
    ''' use it.
    ''' </summary>
    Const Sn As String = "33333333"
    ''' <summary>
    ''' Per-test state: porta is the loopback port, logDevice the file where the device process
    ''' records commands, device that process and m the monitor, all released by Dispose.
    ''' </summary>
    Private porta As Integer, logDevice As String, device As Process, m As FormStartStopMonitor

    Public Sub Dispose() Implements IDisposable.Dispose
        If m IsNot Nothing Then Chiudi(m)
        ' Only tests that call AvviaDevice start a device process; it is killed if it is still
        ' running.
        If device IsNot Nothing AndAlso Not device.HasExited Then device.Kill()
    End Sub

    ' The program started on one device at 127.0.0.1 whose row holds a full setup; the device port
    ' comes from tcpclientport.txt, a free loopback port.
    Private Function Monitor() As FormStartStopMonitor
        TestDb.Avvia()
        ' Port 0 lets the system pick a free loopback port; the listener is stopped at once so
        ' that the device process can later listen on it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        porta = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' Written before the monitor is created and before any device process starts.
        File.WriteAllText(DirectoryIni & "tcpclientport.txt", porta.ToString)
        m = New FormStartStopMonitor
        NuoviDevice(m, Sn)
        ' With no where clause every row changes, and there is only the one device. Alarm limits
        ' are stored times ten: al_low_1 -100 shows as -10 and al_high_2 900 as 90. Meanwhile
        ' rf_log_time 3, meas_time 1 and isteresi_temporale 2 pick entries of table_RFTime,
        ' table_Logging and alarm_delay.
        Esegui("update hd35ap_s.infonet_server set al_low_1=-100, al_high_1=500, al_low_2=100, al_high_2=900, rf_log_time='3', meas_time='1', fg_presenza_isteresi='True', " &
               "ch0_fgchpresent='True', ch1_fgchpresent='True', ch0_maxth='100', ch1_maxth='100', ch0_minth='-40', ch1_minth='0', ch0_increment='0.1', ch1_increment='0.1', " &
               "ch0_isteresi_soglia='5', ch1_isteresi_soglia='5', ch0_isteresi_temporale='2', ch1_isteresi_temporale='2', ch0_fgmeasname_config='True', ch1_fgmeasname_config='True', text_1='Temp', text_2='RH'")
        Mostra(m)
        ' Setup acts on the selected device, so this waits until the list has one selected.
        Attendi(Function() m.ListView_devices.SelectedItems.Count > 0)
        Return m
    End Function

    ' The stand-in playing this device on the loopback port.
    Private Sub AvviaDevice(Optional ByVal altro As String = "")
        logDevice = Path.GetTempFileName()
        ' The arguments give host, port, log file, device serial, a MAC of 0000 plus the serial
        ' and an access point MAC of AP plus the serial, matching the ap_AP33333333 database read
        ' later; altro appends extra flags such as --level 1.
        device = StandIn("DeviceStandIn", String.Format("127.0.0.1 {0} 120 --log ""{1}"" --ed-serial {2} --ed-mac 0000{2} --ap-mac AP{2} {3}", porta, logDevice, Sn, altro))
    End Sub

    Private Shared Function Controllo(ByVal f As Form, ByVal nome As String) As Object
        ' Returns Object so callers can read Text, Value or Enabled late-bound on any control
        ' type; indexing throws when no control has the name.
        Return f.Controls.Find(nome, True)(0)
    End Function

    ' Ts_DeviceSetup.Click on the selected device; azione runs on the open setup form, which is then closed.
    Private Shared Sub Setup(ByVal m As FormStartStopMonitor, ByVal azione As Action(Of Form))
        ConDialoghi(Sub() Chiama(m, "Ts_DeviceSetup_Click", Nothing, EventArgs.Empty),
                    Su(Of FormDeviceSetup)(Sub(f)
                                               Try
                                                   azione(f)
                                               Finally
                                                   ' Cleared in the Finally before Close, so the shared
                                                   ' flag is reset and the form is closed even when an
                                                   ' assertion in azione fails.
                                                   fg_modifyvalue_ED = False
                                                   f.Close()
                                               End Try
                                           End Sub))
    End Sub

    ' Closes the setup form, answering the question that it asks with risposta.
    Private Shared Sub ChiudiCon(ByVal f As Form, ByVal risposta As DialogResult)
        ConDialoghi(AddressOf f.Close, Messaggio(Sub(d) d.DialogResult = risposta))
    End Sub

    <Fact>
    Public Sub OpenSetupShowsTheRowInEverySection()
        Setup(Monitor(), Sub(f)
                             Assert.Equal("Dev" & Sn, Controllo(f, "TextBox2B_1").Text)
                             Assert.Equal("Hall", Controllo(f, "TextBox2B_2").Text)
                             Assert.Equal(table_RFTime(3), Controllo(f, "ComboBox3B_1").Text)
                             Assert.Equal(table_Logging(1), Controllo(f, "ComboBox3B_2").Text)
                             Assert.Equal(-10D, Controllo(f, "NumericUpDown4B_1A").Value)
                             Assert.Equal(90D, Controllo(f, "NumericUpDown4B_2B").Value)
                             Assert.Equal("RH", Controllo(f, "TextBox8B_02").Text)
                             Assert.Equal(5D, Controllo(f, "NumericUpDown_9B_S1").Value)
                             Assert.Equal(alarm_delay(2), Controllo(f, "ComboBox_9B_I2").Text)
                             ' Apply stays disabled until something is changed.
                             Assert.False(Controllo(f, "Button_Apply").Enabled)
                         End Sub)
    End Sub

    <Fact>
    Public Sub ChangeAndApplySendsReadsBackAndReloads()
        Dim m As FormStartStopMonitor = Monitor()
        AvviaDevice()
        Setup(m, Sub(f)
                     Controllo(f, "TextBox2B_1").Text = "Cella 7"
                     ' Index 6 is later sent as MT;001;6 and stored as rf_log_time 6.
                     Controllo(f, "ComboBox3B_1").SelectedIndex = 6
                     ' Section handlers are called directly, as clicks on the panels; the marker
                     ' PictureBox4B_1U and the enabled Apply show that a change is pending.
                     Chiama(f, "Panel4A_Click", Nothing, EventArgs.Empty)
                     ' 55.5 goes out as TU;0;555 and is stored as al_high_1 555, again in tenths.
                     Controllo(f, "NumericUpDown4B_1B").Value = 55.5D
                     Assert.True(Controllo(f, "PictureBox4B_1U").Visible AndAlso Controllo(f, "Button_Apply").Enabled)
                     Chiama(f, "Panel2A_Click", Nothing, EventArgs.Empty)
                     Assert.True(Controllo(f, "PictureBox2B_2").Visible AndAlso Controllo(f, "PictureBox3B_1").Visible)
                     Controllo(f, "Button_Apply").PerformClick()
                     ' The apply ends when SetED_state is back at -1, so the checks wait for that
                     ' first.
                     Attendi(Function() SetED_state = -1)
                     Dim log As String = File.ReadAllText(logDevice)
                     Assert.Contains("<001>D3;Cella 7 ->", log)
                     Assert.Contains("<001>TU;0;555 ->", log)
                     Assert.Contains("<000>MT;001;6 ->", log)
                     Dim r As DataRow = Leggi("select * from hd35ap_s.infonet_server where instrsn = @p0", Sn).Rows(0)
                     Assert.Equal("Cella 7", r("usercode"))
                     Assert.Equal(555.0, r("al_high_1"))
                     Assert.Equal("6", r("rf_log_time"))
                     ' The change also reaches the infonet table of the access point's own
                     ' database, ap_AP<serial>.
                     Assert.Equal("Cella 7", Leggi("select usercode from ap_AP" & Sn & ".infonet where instrsn = @p0", Sn).Rows(0)(0))
                     Assert.Equal(55.5D, Controllo(f, "NumericUpDown4B_1B").Value)
                     Assert.Equal(table_RFTime(6), Controllo(f, "ComboBox3B_1").Text)
                     ' After the apply and reload, the change markers are hidden and Apply is
                     ' disabled again.
                     Assert.False(Controllo(f, "PictureBox2B_2").Visible OrElse Controllo(f, "Button_Apply").Enabled)
                     Controllo(f, "TextBox2B_1").Text = "Other"
                     Controllo(f, "Button_Reload").PerformClick()
                     ' Reload discards the typed Other and shows the stored Cella 7.
                     Assert.Equal("Cella 7", Controllo(f, "TextBox2B_1").Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedChangesAskOnClose()
        Dim m As FormStartStopMonitor = Monitor()
        AvviaDevice()
        Setup(m, Sub(f)
                     Controllo(f, "TextBox2B_2").Text = "Lab"
                     ' Cancel keeps the form open; Yes then sends the change and lets the form
                     ' close.
                     ChiudiCon(f, DialogResult.Cancel)
                     Assert.True(f.Visible)
                     ChiudiCon(f, DialogResult.Yes)
                     Attendi(Function() SetED_state = -1)
                     Assert.Contains("<001>D6;Lab ->", File.ReadAllText(logDevice))
                     Assert.Equal("Lab", Leggi("select groupname from hd35ap_s.infonet_server where instrsn = @p0", Sn).Rows(0)(0))
                 End Sub)
    End Sub

    ' A level-1 access point in 21 CFR Part 11 mode, with a database login that may not create the ap_cfr21 table.
    <Fact>
    Public Sub Level1DeviceAppliesWhenTheRegistrationTableCannotBeMade()
        Dim m As FormStartStopMonitor = Monitor()
        AvviaDevice("--level 1")
        ' The database login is saved here and restored in the Finally, since SenzaDiritti leaves
        ' the program on a login without those rights.
        Dim utente As String = UserId_MySQL_Text, password As String = Password_MySQL_Text
        Setup(m, Sub(f)
                     Controllo(f, "TextBox2B_1").Text = "Cella 8"
                     fg_CFR21_part11 = True
                     SenzaDiritti()
                     Try
                         ConDialoghi(Sub()
                                         Controllo(f, "Button_Apply").PerformClick()
                                         Attendi(Function() SetED_state > 2) ' past the P1 step
                                     End Sub, Su(Of Form_Request_Password)(Sub(d)
                                                                              ' The password check is answered with
                                                                              ' password_accesso(0) through VerificaPsw, and then
                                                                              ' the request form is closed.
                                                                              d.TextBox1.Text = password_accesso(0)
                                                                              Chiama(d, "VerificaPsw")
                                                                              d.Close()
                                                                          End Sub))
                     Finally
                         fg_CFR21_part11 = False
                         UserId_MySQL_Text = utente
                         Password_MySQL_Text = password
                         ' Waits for the apply to end before the log is read, even when the click
                         ' throws.
                         Attendi(Function() SetED_state = -1)
                     End Try
                     ' The log must hold both the PC command and the name change, although the
                     ' registration table could not be created.
                     Assert.Contains("<000>PC; ->", File.ReadAllText(logDevice))
                     Assert.Contains("<001>D3;Cella 8 ->", File.ReadAllText(logDevice))
                 End Sub)
    End Sub

    <Fact>
    Public Sub UnreachableDeviceWritesNothing()
        ' No device process is started, so nothing listens on porta and the apply fails.
        Setup(Monitor(), Sub(f)
                             Controllo(f, "TextBox2B_1").Text = "Cella 9"
                             Controllo(f, "Button_Apply").PerformClick()
                             Attendi(Function() SetED_state = -1)
                             Assert.True(Controllo(f, "PictureBox_OFF_line").Visible)
                             ' The usercode keeps its Dev plus serial value from NuoviDevice.
                             Assert.Equal("Dev" & Sn, Leggi("select usercode from hd35ap_s.infonet_server where instrsn = @p0", Sn).Rows(0)(0))
                         End Sub)
    End Sub

End Class
