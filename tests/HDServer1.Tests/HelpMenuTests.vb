' The Help drop-down and the Maps button of the main window, clicked as a user does.
Public Class HelpMenuTests
    Implements IDisposable

    ''' <summary>
    ''' Built and shown by the constructor and closed by Dispose, once for each test.
    ''' </summary>
    Private ReadOnly m As FormStartStopMonitor

    Public Sub New()
        TestDb.Avvia()
        m = New FormStartStopMonitor()
        Mostra(m)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi(m)
    End Sub

    Private Function Aperta(Of T As Form)() As T
        ' Single throws unless exactly one window of that type is open, so each test must close
        ' what it opened.
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Public Sub ManualShowsTheHomePage()
        ' ToolStripMenuItem1 is the Manual entry of the Help menu.
        m.ToolStripMenuItem1.PerformClick()
        Dim f = Aperta(Of FormHelpView)()
        Try
            Assert.Equal("HDServer1 - Manual", f.Text)
            Assert.Contains("Check for updates shows the installed version", f.TextBox_pagina.Text)
            ' No < character is left, so the page text is shown without markup tags.
            Assert.DoesNotContain("<", f.TextBox_pagina.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndCloses()
        Dim testo As String = Nothing
        ' the about box closes by itself (else ConDialoghi closes it after 30 s and the test fails)
        ConDialoghi(AddressOf m.AboutToolStripMenuItem.PerformClick, Su(Of FormSplashScreen)(Sub(f) testo = f.Label_versione.Text))
        ' ToString(3) gives major.minor.build of the program's assembly version.
        Assert.Equal("HDServer1 " & GetType(FormStartStopMonitor).Assembly.GetName().Version.ToString(3), testo)
    End Sub

    <Fact>
    Public Sub LicenceFollowsTheLanguage()
        Dim testo As String = Nothing
        ' One answer is reused for both clicks; it copies the licence text and closes the form.
        Dim leggi = Su(Of FormLicenza)(Sub(f)
                                           testo = f.RichTextBox1.Text
                                           f.Close()
                                       End Sub)
        Try
            ' Language is set back to ENG in the Finally, so later tests see English even if the
            ' Italian check fails.
            Variabili.Language = "ITA"
            ConDialoghi(AddressOf m.LicenseToolStripMenuItem.PerformClick, leggi)
            Assert.Contains("Regolamento di licenza con l'utente finale", testo)
        Finally
            Variabili.Language = "ENG"
        End Try
        ConDialoghi(AddressOf m.LicenseToolStripMenuItem.PerformClick, leggi)
        Assert.Contains("End User Licence Agreement", testo)
    End Sub

    <Fact>
    Public Sub CheckUpdatesShowsAMessage()
        Dim testo As String = Nothing
        ConDialoghi(AddressOf m.CheckUpdatesToolStripMenuItem.PerformClick,
                    Messaggio(Sub(f)
                                  testo = f.Text
                                  f.Close()
                              End Sub))
        Assert.Equal(StringaTesto(3946), testo)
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
        ' The field shows the stored port without surrounding spaces.
        Assert.Equal(TcpPort.Trim, f.TextBox_port.Text)
        f.TextBox_port.Text = "5123"
        f.Button_save.PerformClick()
        ' Save writes the port as the only text of tcpclientport.txt.
        Assert.Equal("5123", File.ReadAllText(DirectoryIni & "tcpclientport.txt"))
        Try
            Variabili.fg_CFR21_part11 = True
            Variabili.Info_USER.profile = 0
            Variabili.dt_user = New DataTable
            For Each c In {"n02", "n09", "n14", "n15", "n16"}
                Variabili.dt_user.Columns.Add(c, GetType(Integer))
            Next
            ' One user row with n16 set to 0 and the other rights set to 1; in Part 11 mode this
            ' disables the server panel, the device grid and the Setup menu item.
            Variabili.dt_user.Rows.Add(1, 1, 1, 1, 0)
            m.User_management()
            Assert.False(f.Panel1.Enabled OrElse f.DataGridView_InfoDevices.Enabled OrElse m.SetupToolStripMenuItem.Enabled)
            ' Setting n16 to 1 enables all three again.
            Variabili.dt_user.Rows(0)("n16") = 1
            m.User_management()
            Assert.True(f.Panel1.Enabled AndAlso f.DataGridView_InfoDevices.Enabled AndAlso m.SetupToolStripMenuItem.Enabled)
        Finally
            Variabili.fg_CFR21_part11 = False
            ' 5100 is written back, so the port file keeps that value for later tests.
            f.TextBox_port.Text = "5100"
            f.Button_save.PerformClick()
        End Try
    End Sub

End Class
