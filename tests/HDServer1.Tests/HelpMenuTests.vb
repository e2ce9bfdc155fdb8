' The Help drop-down and the Maps button of the main window, clicked as a user does.
Public Class HelpMenuTests
    Implements IDisposable

    Private ReadOnly m As FormStartStopMonitor

    Public Sub New()
        TestDb.Avvia()
        m = New FormStartStopMonitor()
        m.Show()
        Application.DoEvents()
    End Sub

    ' The monitor's worker is let finish first: it writes the shared monitor state.
    Public Sub Dispose() Implements IDisposable.Dispose
        While m.BackgroundWorker_monitor.IsBusy
            Application.DoEvents()
        End While
        m.Close()
        m.Dispose()
    End Sub

    ' Clicks the item; a timer reads the modal window it opens, then closes it (or, with attendi,
    ' waits up to 5 s for it to close by itself: else the result is Nothing).
    Private Function Modale(ByVal voce As ToolStripItem, ByVal leggi As Func(Of Form, String), Optional ByVal attendi As Boolean = False) As String
        Dim letto As String = Nothing, n As Integer = 0
        Using t As New Timer With {.Interval = 250}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                   n += 1
                                   If f Is Nothing Then Return
                                   If letto Is Nothing Then letto = leggi(f)
                                   If attendi AndAlso n < 20 Then Return
                                   If attendi Then letto = Nothing
                                   f.Close()
                               End Sub
            t.Start()
            voce.PerformClick()
        End Using
        Return letto
    End Function

    Private Function Aperta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Public Sub ManualShowsTheHomePage()
        m.ToolStripMenuItem1.PerformClick()
        Dim f = Aperta(Of FormHelpView)()
        Assert.Equal("HDServer1 - Manual", f.Text)
        Assert.Contains("Check for updates shows the installed version", f.TextBox_pagina.Text)
        Assert.DoesNotContain("<", f.TextBox_pagina.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndCloses()
        Dim testo = Modale(m.AboutToolStripMenuItem, Function(f) CType(f, FormSplashScreen).Label_versione.Text, True)
        Assert.Equal("HDServer1 " & GetType(FormStartStopMonitor).Assembly.GetName().Version.ToString(3), testo)
    End Sub

    <Fact>
    Public Sub LicenceFollowsTheLanguage()
        Dim leggi As Func(Of Form, String) = Function(f) CType(f, FormLicenza).RichTextBox1.Text
        Try
            Variabili.Language = "ITA"
            Assert.Contains("Regolamento di licenza con l'utente finale", Modale(m.LicenseToolStripMenuItem, leggi))
        Finally
            Variabili.Language = "ENG"
        End Try
        Assert.Contains("End User Licence Agreement", Modale(m.LicenseToolStripMenuItem, leggi))
    End Sub

    <Fact>
    Public Sub CheckUpdatesShowsAMessage()
        Assert.Equal(StringaTesto(3946), Modale(m.CheckUpdatesToolStripMenuItem, Function(f) f.Text))
    End Sub

    <Fact>
    Public Sub MapsButtonOpensTheMapWindow()
        m.ToolStripButton1.PerformClick()
        Aperta(Of FormDeviceLayout)().Close()
    End Sub

    <Fact>
    Public Sub CommunicationSetupShowsTheServerWindowEnabledByN16()
        m.SetupToolStripMenuItem.PerformClick()
        Dim f = Aperta(Of frmServer)()
        Assert.Equal(TcpPort.Trim, f.TextBox_port.Text)
        f.TextBox_port.Text = "5123"
        f.Button_save.PerformClick()
        Assert.Equal("5123", File.ReadAllText(DirectoryIni & "tcpclientport.txt"))
        Try
            Variabili.fg_CFR21_part11 = True
            Variabili.Info_USER.profile = 0
            Variabili.dt_user = New DataTable
            For Each c In {"n02", "n09", "n14", "n15", "n16"}
                Variabili.dt_user.Columns.Add(c, GetType(Integer))
            Next
            Variabili.dt_user.Rows.Add(1, 1, 1, 1, 0)
            m.User_management()
            Assert.False(f.Panel1.Enabled OrElse f.DataGridView_InfoDevices.Enabled OrElse m.SetupToolStripMenuItem.Enabled)
            Variabili.dt_user.Rows(0)("n16") = 1
            m.User_management()
            Assert.True(f.Panel1.Enabled AndAlso f.DataGridView_InfoDevices.Enabled AndAlso m.SetupToolStripMenuItem.Enabled)
        Finally
            Variabili.fg_CFR21_part11 = False
            f.TextBox_port.Text = "5100"
            f.Button_save.PerformClick()
        End Try
    End Sub

End Class
