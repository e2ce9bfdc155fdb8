''' <summary>
''' Exercises dashboards in the monitor window: creating, refusing an empty name, renaming,
''' deleting, the stored editor content, day graphs, grid colour and the lock. Each test first calls
''' Monitor, which drops every table whose name begins with dashboard and builds an unshown
''' FormStartStopMonitor into m, which Dispose closes only if set. NuovaDashboard saves a dashboard
''' through FormNewDashboard, refreshes the list and copies the new item's name and id into the
''' shared selectedDashboard node, which the editor, rename and setup view then use. Definita adds
''' two devices and a Climate graph of one measure from each, saved through TreeNodeTest.
''' </summary>
Public Class DashboardsTests
    Implements IDisposable

    Private m As FormStartStopMonitor

    Public Sub Dispose() Implements IDisposable.Dispose
        If m IsNot Nothing Then Chiudi(m)
    End Sub

    ' A monitor window (not shown) on a database with no dashboards.
    Private Sub Monitor()
        Avvia()
        ' The pattern also matches dashboard_list, so the list goes together with every
        ' dashboard_<id> table.
        For Each r As DataRow In Leggi("select table_name from information_schema.tables where table_schema='hd35ap_s' and table_name like 'dashboard%'").Rows
            Esegui("drop table hd35ap_s." & r(0).ToString)
        Next
        m = New FormStartStopMonitor
        ' Fills the list view from the emptied tables before any test adds to it.
        Chiama(m, "Refresh_dashboard_list")
    End Sub

    ' Creates a dashboard as FormNewDashboard(1) does and selects it; returns its id.
    Private Function NuovaDashboard(ByVal m As FormStartStopMonitor, ByVal nome As String) As String
        Using f As New FormNewDashboard(1)
            f.TextBox_dashboard_fileName.Text = nome
            Chiama(f, "saveNewDashboard")
        End Using
        Chiama(m, "Refresh_dashboard_list")
        ' The item's Tag holds the id that names the table dashboard_<id>; First throws if the
        ' save added no item with that name.
        Dim lvi As ListViewItem = m.ListView_dashboards.Items.Cast(Of ListViewItem).First(Function(i) i.Text = nome)
        selectedDashboard.Text = nome
        selectedDashboard.Tag = lvi.Tag
        Return lvi.Tag.ToString
    End Function

    Private Function Esiste(ByVal tabella As String) As Boolean
        Return Leggi("select 1 from information_schema.tables where table_schema='hd35ap_s' and table_name=@p0", tabella).Rows.Count = 1
    End Function

    ' "Hall A" with one graph of the temperature of 11111111 and the humidity of 22222222, saved by the editor.
    Private Function Definita(ByVal m As FormStartStopMonitor) As String
        NuoviDevice(m, "11111111", "22222222")
        Dim id As String = NuovaDashboard(m, "Hall A")
        ' Cleared so the node holds only the Climate graph built here.
        selectedDashboard.Nodes.Clear()
        Dim g As TreeNode = selectedDashboard.Nodes.Add("Climate", "Climate")
        g.Tag = "1"
        ' Each measure node is keyed by serial and labelled with the measure text, so 11111111
        ' carries StringaMisura(0) and 22222222 StringaMisura(1).
        g.Nodes.Add("11111111", StringaMisura(0))
        g.Nodes.Add("22222222", StringaMisura(1))
        Using t As New TreeNodeTest
            Chiama(t, "TreeNodeTest_Load", t, EventArgs.Empty)
            Chiama(t, "Bt_save_Click", t, EventArgs.Empty)
        End Using
        Return id
    End Function

    <Fact>
    Public Sub CreateAddsRowTableAndListItem()
        Monitor()
        Dim id As String = NuovaDashboard(m, "Hall A")
        Assert.True(Esiste("dashboard_" & id))
        Assert.Equal(1, m.ListView_dashboards.Items.Count)
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefusedWithTheFormMessage()
        Monitor()
        Dim testo As String = ""
        Using f As New FormNewDashboard(1)
            f.TextBox_dashboard_fileName.Text = ""
            ConDialoghi(Sub() Chiama(f, "saveNewDashboard"),
                        Messaggio(Sub(d)
                                      ' The message text is read from the private field
                                      ' msgbox_text by reflection before the dialog is closed.
                                      testo = d.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
                                      d.Close()
                                  End Sub))
        End Using
        Assert.Contains(StringaTesto(3861), testo)
        Assert.Equal(0, Leggi("select * from hd35ap_s.dashboard_list").Rows.Count)
    End Sub

    <Fact>
    Public Sub RenameChangesTheName()
        Monitor()
        Dim id As String = NuovaDashboard(m, "Hall A")
        Using f As New FormModifyName_Dashboard
            f.TextBox_dasboard.Text = "Hall B"
            Chiama(f, "saveNewDashboard")
        End Using
        Chiama(m, "Refresh_dashboard_list")
        Assert.Equal("Hall B", m.ListView_dashboards.Items(0).Text)
        Assert.Equal("Hall B", selectedDashboard.Text)
    End Sub

    <Fact>
    Public Sub DeleteDropsRowAndTable()
        Monitor()
        Dim id As String = NuovaDashboard(m, "Hall A")
        NuovaDashboard(m, "Hall C")
        Chiama(m, "Cancella_dashboard", id)
        Assert.False(Esiste("dashboard_" & id))
        ' Only the dashboard that was not deleted stays listed.
        Assert.Equal({"Hall C"}, m.ListView_dashboards.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub EditorStoresContentAndSelectionShowsIt()
        Monitor()
        Dim id As String = Definita(m)
        Dim t As DataTable = Leggi("select serialnum, meas_name, meas_text, edaddress from hd35ap_s.dashboard_" & id & " order by id")
        ' Rows come in id order; the first measure is stored as meas_1, with edaddress 0000
        ' followed by the serial.
        Assert.Equal({"11111111", "meas_1", StringaMisura(0), "000011111111"}, t.Rows(0).ItemArray.Select(Function(v) v.ToString).ToArray())
        Assert.Equal({"22222222", "meas_2", StringaMisura(1), "000022222222"}, t.Rows(1).ItemArray.Select(Function(v) v.ToString).ToArray())
        Chiama(m, "Visualizza_TreeView_dashboard")
        Chiama(m, "View_setup_dashboard", selectedDashboard)
        ' Under the first top node, the Climate graph holds both measures.
        Assert.Equal(2, m.treeView_dashboard_saved.Nodes(0).Nodes("Climate").Nodes.Count)
        Assert.Equal(2, m.dataGridView_DashSetup.Rows.Count)
    End Sub

    <Fact>
    Public Sub GraphsAreBuiltForTheDay()
        Monitor()
        Definita(m)
        ' Readings at 01:00, 02:00 and 03:00 today: temperature 21 to 23 for 11111111, humidity 41
        ' to 43 for 22222222.
        For h As Integer = 1 To 3
            NuovaLettura("11111111", Today.AddHours(h), 20 + h, 50)
            NuovaLettura("22222222", Today.AddHours(h), 21, 40 + h)
        Next
        m.DateTimePicker1.Value = Today : m.DateTimePicker2.Value = Today
        ' The range covers today from 00:00 to 23:59:59, so all three readings fall inside.
        m.DateTimePicker3.Value = Today.AddDays(1).AddSeconds(-1) : m.DateTimePicker4.Value = m.DateTimePicker3.Value
        m.CheckBox_avg.Checked = True
        Chiama(m, "Db_to_dashboard_graphs_with_aggregateData")
        ' Single throws unless exactly one graph window was built for the dashboard.
        Dim g As FormDeviceGraph = Variabili.form_graph_dashboard.Single()
        Assert.Equal({3, 3}, g.zg(0).GraphPane.CurveList.Select(Function(c) c.Points.Count).ToArray())
        ' Curve 1 is the humidity of 22222222; its third point is the 03:00 reading, 40 + 3 = 43.
        Assert.Equal(43.0, g.zg(0).GraphPane.CurveList(1).Points(2).Y)
    End Sub

    <Fact>
    Public Sub GridColourIsSavedAndLockTogglesEditing()
        Monitor()
        Dim id As String = Definita(m)
        Variabili.fg_View_global = 2
        Chiama(m, "View_setup_dashboard", selectedDashboard)
        ' Edited through the bound DataRowView of row 1, the meas_2 row, so Tb_SaveDash finds the
        ' change in the grid's data.
        CType(m.dataGridView_DashSetup.Rows(1).DataBoundItem, DataRowView)("meas_color") = Drawing.Color.Green.ToArgb()
        Chiama(m, "Tb_SaveDash_Click", m, EventArgs.Empty)
        Assert.Equal(Drawing.Color.Green.ToArgb(), CInt(Leggi("select meas_color from hd35ap_s.dashboard_" & id & " where meas_name='meas_2'").Rows(0)(0)))
        Chiama(m, "Set_button")
        ' After Set_button, Tb_new is disabled; one click on the lock enables it again.
        Assert.False(m.Tb_new.Enabled)
        Chiama(m, "Tb_lockStatus_Click", m, EventArgs.Empty)
        Assert.True(m.Tb_new.Enabled)
    End Sub

End Class
