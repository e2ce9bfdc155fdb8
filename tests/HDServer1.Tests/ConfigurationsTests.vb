' Saved configurations: list, open, save, save as, delete - through FormStartStopMonitor and FormSaveAs.
Public Class ConfigurationsTests
    Implements IDisposable

    ''' <summary>
    ''' The monitor window under test: built and shown in the constructor and closed by Dispose, so
    ''' each test starts from a fresh window.
    ''' </summary>
    Private ReadOnly m As FormStartStopMonitor

    ' The program started on two devices, with no saved configuration.
    Public Sub New()
        Avvia()
        m = New FormStartStopMonitor
        NuoviDevice(m, "11111111", "22222222")
        ' The escaped underscores match literally, so every table named infonet_server_ plus
        ' anything is dropped, including each saved infonet_server_<id> and infonet_server_list,
        ' while infonet_server itself stays.
        For Each r As DataRow In Leggi("select table_name from information_schema.tables where table_schema = 'hd35ap_s' and table_name like 'infonet\_server\_%'").Rows
            Esegui("drop table hd35ap_s." & r(0).ToString)
        Next
        Mostra(m)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi(m)
    End Sub

    ' Runs a menu handler of the monitor, answering the dialogs that it opens.
    Private Sub Esegui_con_risposte(ByVal handler As String, ParamArray risposte() As Risposta)
        ConDialoghi(Sub() Chiama(m, handler, Nothing, EventArgs.Empty), risposte)
    End Sub

    ' FormSaveAs answered with this name and Save.
    Private Function Nome(ByVal testo As String) As Risposta
        ' The returned answer acts on the FormSaveAs when it opens: it types the name and clicks
        ' Save, as a user would.
        Return Su(Of FormSaveAs)(Sub(d)
                                     d.TextBox_fileName.Text = testo
                                     Clic(d.Bt_save)
                                 End Sub)
    End Function

    Private Function Files() As ListView
        ' Searches nested controls too; indexing the result throws if no list view has that name.
        Return CType(m.Controls.Find("ListView_files", True)(0), ListView)
    End Function

    Private Function Salvato(ByVal nome As String) As DataTable
        ' Looks up the id of the named entry in infonet_server_list, then reads table
        ' infonet_server_<id>; ordering by instrsn puts 11111111 in row 0 and 22222222 in row 1,
        ' which the x_form checks rely on.
        Return Leggi("select * from hd35ap_s.infonet_server_" & Leggi("select id from hd35ap_s.infonet_server_list where name = @p0", nome).Rows(0)(0).ToString & " order by instrsn")
    End Function

    Private Sub Apri(ByVal nome As String)
        Files().Items.Cast(Of ListViewItem).First(Function(i) i.Text = nome).Selected = True
        Chiama(m, "ViewToolStripMenuItem_Click", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub SaveAsStoresAndListsANewName()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"))
        ' The built-in infonet_server entry is listed first, then each saved name.
        Assert.Equal({"infonet_server", "Cfg1"}, Files().Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' The second column shows the stored last_date as text.
        Assert.Equal(Leggi("select last_date from hd35ap_s.infonet_server_list where name = 'Cfg1'").Rows(0)(0).ToString, Files().Items(1).SubItems(1).Text)
        Assert.Equal({"11111111", "22222222"}, Salvato("Cfg1").Rows.Cast(Of DataRow).Select(Function(r) r("instrsn").ToString))
    End Sub

    <Fact>
    Public Sub OpenPutsTheWindowsBack()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"))
        ' The second device window is moved by (40, 30) so that Open has a saved place to restore.
        Dim posto As Drawing.Point = form_device(1).Location
        form_device(1).Location = New Drawing.Point(posto.X + 40, posto.Y + 30)
        Files().SelectedItems.Clear()
        Chiama(m, "ViewToolStripMenuItem_Click", Nothing, EventArgs.Empty) ' Open with nothing selected does nothing
        Assert.NotEqual(posto, form_device(1).Location)
        Apri("Cfg1")
        Assert.Equal(posto, form_device(1).Location)
    End Sub

    <Fact>
    Public Sub SaveAsAnExistingNameOverwritesAfterTheQuestion()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"))
        form_device(0).Location = New Drawing.Point(77, 55)
        ' A second Save As with a name in use raises a question; answering Yes overwrites the
        ' stored rows.
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"), Messaggio(Sub(d) d.DialogResult = DialogResult.Yes))
        Assert.Equal(2, Files().Items.Count)
        ' Row 0 is 11111111, so its x_form holds the 77 given to form_device(0) before the
        ' overwrite.
        Assert.Equal(77, CInt(Salvato("Cfg1").Rows(0)("x_form")))
    End Sub

    <Fact>
    Public Sub SaveAsAnEmptyNameGetsTheMessageAndSavesNothing()
        ' After the message is closed the name dialog is answered again, and Bt_exit leaves it
        ' without saving.
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome(""), Messaggio(Sub(d) d.Close()), Su(Of FormSaveAs)(Sub(d) Clic(d.Bt_exit)))
        Assert.Equal(1, Leggi("select * from hd35ap_s.infonet_server_list").Rows.Count)
    End Sub

    <Fact>
    Public Sub SaveWritesTheOpenConfigurationWithoutAskingAName()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"))
        form_device(1).Location = New Drawing.Point(66, 44)
        ' No answers are given: Save writes to the open Cfg1 without showing FormSaveAs.
        Esegui_con_risposte("ToolStripButton_save_Click")
        Assert.Equal(66, CInt(Salvato("Cfg1").Rows(1)("x_form")))
    End Sub

    <Fact>
    Public Sub DeleteDropsTheTableAndTheListRow()
        Esegui_con_risposte("ToolStripButton_SaveAs_Click", Nome("Cfg1"))
        ' Read before the delete, since the list row that holds the id goes with it.
        Dim id = Leggi("select id from hd35ap_s.infonet_server_list where name = 'Cfg1'").Rows(0)(0)
        Files().Items(1).Selected = True
        Chiama(m, "DeleteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"infonet_server"}, Files().Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal(0, Leggi("select * from information_schema.tables where table_schema = 'hd35ap_s' and table_name = @p0", "infonet_server_" & id.ToString).Rows.Count)
    End Sub

End Class
