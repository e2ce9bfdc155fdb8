Imports System.Reflection
Imports HDServer1.IpScanner

Public Class ScannerTests
    Implements IDisposable

    ''' <summary>
    ''' Each device process is started on this port, and the same port is written to
    ''' tcpclientport.txt for the program to use.
    ''' </summary>
    Private Const Porta As Integer = 15200

    ' frmMain sets DirectoryIni in its own (Windows) form: the other tests get the start-up value back.
    Public Sub Dispose() Implements IDisposable.Dispose
        Variabili.CaricaImpostazioni()
    End Sub

    Private Function Campo(ByVal f As frmMain, ByVal nome As String) As Object
        ' Reads a private instance field of frmMain by name, because its controls cannot be
        ' reached from the test otherwise.
        Return GetType(frmMain).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Sub Premi(ByVal f As frmMain, ByVal gestore As String)
        ' Invokes a private event handler directly, with frmMain as sender and empty arguments, as
        ' a click would.
        Chiama(f, gestore, f, EventArgs.Empty)
    End Sub

    ' A device stand-in on a loopback address (its own program in stubs/).
    Private Function Device(ByVal ip As String, ByVal log As String, ParamArray altro() As String) As Process
        ' The log is deleted first so its contents come only from this run. The process gets the
        ' ip, the port, "60" and the log path, followed by any extra flags.
        File.Delete(log)
        Return StandIn("DeviceStandIn", String.Join(" ", {ip, Porta.ToString, "60", "--log", log}.Concat(altro)))
    End Function

    <Fact>
    Public Sub StartShowsTheInterfacesInTheLanguage()
        TestDb.Avvia()
        ' The language is set before frmMain is created, because the button text is checked as
        ' soon as the form is shown.
        Variabili.Language = "ENG"
        Using f As New frmMain
            f.Show()
            Application.DoEvents()
            Assert.Equal("START SCAN", CType(Campo(f, "cmdScan"), Button).Text)
            Assert.True(CType(Campo(f, "cmbInterfaces"), ComboBox).Items.Count > 0)
        End Using
        Dim lo = New Network().GetInterfaces().First(Function(n) n.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Loopback)
        Dim net As New Network
        Dim info As New List(Of System.Net.NetworkInformation.IPAddressInformation)
        net.GetInterfaceDetails(lo, info)
        Assert.Equal("127.0.0.1", net.Ip.ToString)
        Assert.Equal("255.0.0.0", net.Mask)
    End Sub

    <Fact>
    Public Sub ScanSelectConnectAndDisconnect()
        TestDb.Avvia()
        File.WriteAllText(DirectoryIni & "tcpclientport.txt", Porta.ToString)
        Dim logs = {Path.GetTempPath & "dev1.log", Path.GetTempPath & "dev2.log"}
        ' The second device is started with --refuse-password, so it is expected to end orange
        ' while the first turns light green.
        Dim devices = {Device("127.0.0.1", logs(0), "--serial", "11111111"), Device("127.0.0.2", logs(1), "--serial", "22222222", "--refuse-password")}
        Try
            Using f As New frmMain
                f.Show()
                Application.DoEvents()
                CType(Campo(f, "txtIpFrom"), TextBox).Text = "127.0.0.1"
                CType(Campo(f, "txtIpTo"), TextBox).Text = "127.0.0.2"
                CType(Campo(f, "chkMacList"), CheckBox).Checked = False
                Premi(f, "cmdScan_Click")
                Dim hosts = CType(Campo(f, "lvwHosts"), ListView)
                ' The scan button is enabled again when the scan ends, so waiting on it waits for
                ' the whole scan.
                Attendi(Function() CType(Campo(f, "cmdScan"), Button).Enabled)
                Assert.Equal(2, hosts.Items.Count)
                ' SubItems(3) holds each host's serial, and the hosts are listed in address order.
                Assert.Equal({"11111111", "22222222"}, hosts.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToArray)
                Premi(f, "Tb_select_None_parameters_Click")
                Assert.Equal(0, hosts.CheckedItems.Count)
                Premi(f, "Tb_select_All_parameters_Click")
                Assert.Equal(2, hosts.CheckedItems.Count)
                ' Both checked hosts get the send, and the accepting device logs "DGsP;1".
                Premi(f, "ToolStripButton_SendIP_Click")
                Attendi(Function() hosts.Items(1).BackColor = Color.Orange)
                Assert.Equal(Color.LightGreen, hosts.Items(0).BackColor)
                Assert.Equal(Color.Orange, hosts.Items(1).BackColor)
                Assert.Contains("DGsP;1", File.ReadAllText(logs(0)))
                ' Only the first host stays checked, so the disconnect reaches device 1, whose log
                ' must then show "DGsP;0".
                hosts.Items(1).Checked = False
                Premi(f, "bt_IP_Disconnect_Click")
                Attendi(Function() File.ReadAllText(logs(0)).Contains("DGsP;0"))
                Assert.Contains("DGsP;0", File.ReadAllText(logs(0)))
            End Using
        Finally
            ' The device processes are killed in every case, so none is left listening on the port
            ' for the next test.
            For Each d In devices
                If Not d.HasExited Then d.Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ScanOfALevel1DeviceEndsWhenTheRegistrationTableCannotBeMade()
        TestDb.Avvia()
        File.WriteAllText(DirectoryIni & "tcpclientport.txt", Porta.ToString)
        Dim d = Device("127.0.0.3", Path.GetTempPath & "dev3.log", "--serial", "33333333", "--level", "1")
        Try
            Using f As New frmMain
                f.Show()
                Application.DoEvents()
                CType(Campo(f, "txtIpFrom"), TextBox).Text = "127.0.0.3"
                CType(Campo(f, "txtIpTo"), TextBox).Text = "127.0.0.3"
                CType(Campo(f, "chkMacList"), CheckBox).Checked = False
                ' CFR21 mode is on for the level 1 device, and from the next call onward the
                ' program logs in with no rights.
                fg_CFR21_part11 = True
                Dim utente As String = UserId_MySQL_Text, password As String = Password_MySQL_Text, ridati As Boolean
                SenzaDiritti()
                ' The scan runs on this thread: if it is still at the lookup after 30 s, the rights come back so that it can end.
                Using t As New Threading.Timer(Sub(x)
                                                   ridati = True
                                                   UserId_MySQL_Text = utente
                                                   Password_MySQL_Text = password
                                               End Sub, Nothing, 30000, Threading.Timeout.Infinite)
                    Premi(f, "cmdScan_Click")
                    ' This wait allows up to 60 s, longer than the 30 s timer, so a scan stuck at
                    ' the lookup still ends.
                    Attendi(Function() CType(Campo(f, "cmdScan"), Button).Enabled, 60)
                End Using
                ' ridati still False shows that the scan ended before the rights came back. The
                ' host must be listed with its serial all the same.
                Assert.False(ridati)
                Assert.Equal("33333333", CType(Campo(f, "lvwHosts"), ListView).Items(0).SubItems(3).Text)
            End Using
        Finally
            If Not d.HasExited Then d.Kill()
        End Try
    End Sub

End Class
