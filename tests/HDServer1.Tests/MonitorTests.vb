Imports Dundas.Gauges.WinControl

''' <summary>
''' Tests the main monitor window on live MySQL data. Monitor builds the devices and shows the
''' window, and Chiudi in each Finally stops the timers and closes it. Because the timers are
''' stopped, the tests run the refresh steps themselves through Chiama. Several checks go through
''' files under DirectoryIni or shared Variabili flags, so each test puts them back before it ends.
''' </summary>
Public Class MonitorTests

    ''' <summary>
    ''' Reads the numeric indicator of one channel gauge of one device window. The device is the
    ''' index into form_device, in the order of the serials given to Monitor. Channel 0 is
    ''' temperature and channel 1 is humidity, as NuoviDevice sets them up.
    ''' </summary>
    Private Function Gauge(ByVal device As Integer, ByVal canale As Integer) As Double
        Return form_device(device).GaugeContainer(canale).NumericIndicators.Item("NumericIndicator1").Value
    End Function

    ''' <summary>
    ''' Does by hand what the stopped timers would do. It reads the newest rows, and pushes them
    ''' onto the device windows only if that read reports success, so a failed read fails here
    ''' rather than at a gauge.
    ''' </summary>
    Private Sub Aggiorna(ByVal f As FormStartStopMonitor)
        Assert.True(CBool(Chiama(f, "Read_last_data_from_db")))
        Chiama(f, "Load_last_data_to_monitor")
    End Sub

    <Fact>
    Public Sub StartShowsDevicesAndTheirLatestReadings()
        Dim f = Monitor("11111111", "22222222")
        Try
            Assert.Equal(2, f.ListView_devices.Items.Count)
            Assert.Equal(Color.Green, f.MySQL_status.BackColor)
            Assert.Equal(2, f.ListView_parameters.Items.Count)
            ' Only the newest row of each device may reach the gauges. Device 11111111 gets
            ' readings 20 and 10 minutes old, so its gauges must show the later pair: 21.5 °C and
            ' 45 %RH.
            TestDb.NuovaLettura("11111111", Now.AddMinutes(-20), 20.1, 40)
            TestDb.NuovaLettura("11111111", Now.AddMinutes(-10), 21.5, 45)
            TestDb.NuovaLettura("22222222", Now.AddMinutes(-10), 18.2, 50)
            Aggiorna(f)
            Assert.Equal(21.5, Gauge(0, 0))
            Assert.Equal(45, Gauge(0, 1))
            Assert.Equal(18.2, Gauge(1, 0))
            ' A reading stamped now is newer than anything loaded, so the next refresh must
            ' replace 21.5 with 22.7.
            TestDb.NuovaLettura("11111111", Now, 22.7, 46)
            Aggiorna(f)
            Assert.Equal(22.7, Gauge(0, 0))
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub ArrangeTheMonitor()
        Dim f = Monitor("11111111", "22222222")
        Try
            ' Unchecking the second device clears its fgViewSN in the in-memory copy of
            ' infonet_server, stored as "0", and hides its window.
            f.ListView_devices.Items(1).Checked = False
            Assert.Equal("0", ds_infonet_server.Tables("infonet_server").Rows(1)("fgViewSN").ToString)
            Assert.False(form_device(1).Visible)
            ' a hidden column comes back with its width after another one is toggled
            Dim larghezza As Integer = f.GroupName.Width
            ' View.txt is rewritten on each toggle: it starts with "0;" once Usercode is hidden
            ' and with "1;" once it is shown again, while GroupName stays hidden throughout.
            f.GroupnameToolStripMenuItem.PerformClick()
            f.UsercodeToolStripMenuItem.PerformClick()
            Assert.StartsWith("0;", File.ReadAllText(DirectoryIni & "View.txt"))
            f.UsercodeToolStripMenuItem.PerformClick()
            Assert.StartsWith("1;", File.ReadAllText(DirectoryIni & "View.txt"))
            f.GroupnameToolStripMenuItem.PerformClick()
            Assert.Equal(larghezza, f.GroupName.Width)
            ' With graph 0 selected, Ctrl+Right sent through the form's KeyDown handler must move
            ' the first device window one pixel right.
            SelectedGraph_index = 0
            Dim x As Integer = form_device(0).Left
            Chiama(f, "FormStartStopMonitor_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.Right))
            Assert.Equal(x + 1, form_device(0).Left)
            ' a press on the header (its menu) and on the Layout dialog's title: the drag is Windows' only
            Dim d As FormDeviceMonitor = form_device(0)
            ' The handler is called directly with a right press at (5,5); no assertion follows, so
            ' it only has to complete without throwing.
            Chiama(d, "panel_top_MouseDown", d.panel_top, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Dim titolo As String = Nothing
            ' The Layout dialog is modal, so PerformClick blocks. ConDialoghi's timer finds the
            ' dialog on top and runs the answer inside it, and closing the dialog lets
            ' PerformClick return before the title is compared.
            ConDialoghi(AddressOf d.Ts_LayoutSetup.PerformClick,
                        Su(Of FormDeviceSizeSetup)(Sub(s)
                                                       Chiama(s, "Label_fileName_MouseDown", s.Label_fileName, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                       titolo = s.Text
                                                       s.Close()
                                                   End Sub))
            Assert.Equal(d.Label_header_1.Text, titolo)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageSwitchRewritesTextsAndLanguageFile()
        Dim f = Monitor("11111111")
        Try
            ' German writes "TED" to Language.txt and relabels the menus from the dictionary, so
            ' About must match both the dictionary entry and the literal German word.
            f.DeutchToolStripMenuItem.PerformClick()
            Assert.Equal("TED", File.ReadAllText(DirectoryIni & "Language.txt").Trim)
            Assert.Equal(StringaTesto(3950), f.AboutToolStripMenuItem.Text)
            Assert.Equal("Über", f.AboutToolStripMenuItem.Text)
            ' English is selected again before closing, so Language.txt is not left in German for
            ' the tests that run later.
            f.EnglishToolStripMenuItem.PerformClick()
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub NewConfigurationIsSeenAndAccepted()
        Dim f = Monitor("11111111")
        Try
            ' The first call records the current hash and its result is ignored. After the
            ' usercode update, the second call must report a change.
            Chiama(f, "New_HASH_infonet_server")
            TestDb.Esegui("update hd35ap_s.infonet_server set usercode = 'Moved'")
            Assert.True(CBool(Chiama(f, "New_HASH_infonet_server")))
            ' The flag is set directly, as the timer's check would set it. Accepting the new
            ' configuration must clear it and ask for the views to be reset; Chiudi clears both
            ' flags afterwards.
            Variabili.fg_new_configuration_arrived = True
            f.Tb_New_Confoguration.PerformClick()
            Assert.False(Variabili.fg_new_configuration_arrived)
            Assert.True(Variabili.fg_reset_visualizzazioni)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordTurnsTheStatusRed()
        Dim f = Monitor("11111111")
        ' The saved password is put back in Finally and the connection is restarted with it, so
        ' later tests in the same process still reach MySQL.
        Dim password As String = Password_MySQL_Text
        Try
            Password_MySQL_Text = "wrong"
            ' With the wrong password the connect attempt returns False and the status box turns
            ' red.
            Assert.False(CBool(Chiama(f, "Start_MySQL_Connection")))
            Assert.Equal(Color.Red, f.MySQL_status.BackColor)
        Finally
            Password_MySQL_Text = password
            Chiama(f, "Start_MySQL_Connection")
            Chiudi(f)
        End Try
    End Sub

End Class
