' Saved configurations: list, open, save, save as, delete - through FormStartStopMonitor and FormSaveAs.
Public Class ConfigurationsTests
    Implements IDisposable

    Private ReadOnly m As FormStartStopMonitor

    ' The program started on two devices, with no saved configuration.
    Public Sub New()
        Avvia()
        m = New FormStartStopMonitor
        NuoviDevice(m, "11111111", "22222222")
        For Each r As DataRow In Leggi("select table_name from information_schema.tables where table_schema = 'hd35ap_s' and table_name like 'infonet\_server\_%'").Rows
            Esegui("drop table hd35ap_s." & r(0).ToString)
        Next
        m.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m.Dispose()
        Variabili.fg_reset_visualizzazioni = False ' the reload a delete asks for belonged to this monitor
    End Sub

    ' Runs a menu handler of the monitor and answers the modal windows it opens, one step each:
    ' "=text" fills the window's text box, any other step clicks the button with that text.
    Private Sub Esegui_con_risposte(ByVal handler As String, ParamArray passi() As String)
        Dim k As Integer = 0
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If k >= passi.Length OrElse f Is m Then Return
                               k += 1
                               If passi(k - 1).StartsWith("=") Then
                                   Trova(Of TextBox)(f, "").Text = passi(k - 1).Substring(1)
                               Else
                                   f.BeginInvoke(New Action(AddressOf Trova(Of Button)(f, passi(k - 1)).PerformClick))
                               End If
                           End Sub
        t.Start()
        Chiama(m, handler, Nothing, EventArgs.Empty)
        t.Dispose()
        Assert.Equal(passi.Length, k)
    End Sub

    Private Function Trova(Of T As Control)(ByVal padre As Control, ByVal testo As String) As T
        For Each c As Control In padre.Controls
            If TypeOf c Is T AndAlso (testo = "" OrElse c.Text.Replace("&", "") = testo) Then Return CType(c, T)
            Dim x As T = Trova(Of T)(c, testo)
            If x IsNot Nothing Then Return x
        Next
        Return Nothing
    End Function

    Private Function Files() As ListView
        Return CType(m.Controls.Find("ListView_files", True)(0), ListView)
    End Function

    Private Function Salvato(ByVal nome As String) As DataTable
        Return Leggi("select * from hd35ap_s.infonet_server_" & Leggi("select id from hd35ap_s.infonet_server_list where name = @p0", nome).Rows(0)(0).ToString & " order by instrsn")
    End Function

    Private Sub Apri(ByVal nome As String)
        Files().Items.Cast(Of ListViewItem).First(Function(i) i.Text = nome).Selected = True
        Chiama(m, "ViewToolStripMenuItem_Click", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub SaveAsStoresAndListsANewName()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save")
        Assert.Equal({"infonet_server", "Cfg1"}, Files().Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal(Leggi("select last_date from hd35ap_s.infonet_server_list where name = 'Cfg1'").Rows(0)(0).ToString, Files().Items(1).SubItems(1).Text)
        Assert.Equal({"11111111", "22222222"}, Salvato("Cfg1").Rows.Cast(Of DataRow).Select(Function(r) r("instrsn").ToString))
    End Sub

    <Fact>
    Public Sub OpenPutsTheWindowsBack()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save")
        Dim posto As Drawing.Point = form_device(1).Location
        form_device(1).Location = New Drawing.Point(posto.X + 40, posto.Y + 30)
        Apri("Cfg1")
        Assert.Equal(posto, form_device(1).Location)
    End Sub

    <Fact>
    Public Sub SaveAsAnExistingNameOverwritesAfterTheQuestion()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save")
        form_device(0).Location = New Drawing.Point(77, 55)
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save", "Yes")
        Assert.Equal(2, Files().Items.Count)
        Assert.Equal(77, CInt(Salvato("Cfg1").Rows(0)("x_form")))
    End Sub

    <Fact>
    Public Sub SaveAsAnEmptyNameGetsTheMessageAndSavesNothing()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=", "Save", "OK", "Exit")
        Assert.Equal(1, Leggi("select * from hd35ap_s.infonet_server_list").Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveWritesTheOpenConfigurationWithoutAskingAName()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save")
        form_device(1).Location = New Drawing.Point(66, 44)
        Esegui_con_risposte("ToolStripButton_save_Click")
        Assert.Equal(66, CInt(Salvato("Cfg1").Rows(1)("x_form")))
    End Sub

    <Fact>
    Public Sub DeleteDropsTheTableAndTheListRow()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", "=Cfg1", "Save")
        Dim id = Leggi("select id from hd35ap_s.infonet_server_list where name = 'Cfg1'").Rows(0)(0)
        Files().Items(1).Selected = True
        Chiama(m, "DeleteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"infonet_server"}, Files().Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal(0, Leggi("select * from information_schema.tables where table_schema = 'hd35ap_s' and table_name = @p0", "infonet_server_" & id.ToString).Rows.Count)
    End Sub

End Class
