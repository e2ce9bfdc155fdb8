Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ''' <summary>
    ''' Rows of hd35ap_s.dashboard_&lt;id&gt; shown in dataGridView_DashSetup; Tb_SaveDash writes them back.
    ''' </summary>
    Private dt_DashSetup As DataTable
    ''' <summary>
    ''' View_setup_dashboard relies on this column order: its header array maps index 0 to id
    ''' through index 6 to meas_color.
    ''' </summary>
    Private Const campi_DashSetup As String = "id, object_text, serialnum, meas_text, meas_min_y, meas_max_y, meas_color"

    ''' <summary>
    ''' The rows of hd35ap_s.dashboard_&lt;id&gt; in insertion order; an empty table when it cannot be read.
    ''' </summary>
    Private Function Leggi_dashboard(ByVal id As Object, Optional ByVal campi As String = "*") As DataTable
        Dim t As New DataTable
        Try
            ' The id is forced through CInt, so the table name can only carry an integer. The
            ' column list is inserted as given.
            Dim da As New MySqlDataAdapter(String.Format("select {1} from hd35ap_s.dashboard_{0} order by id;", CInt(id), campi), connStr_MySQL)
            ' If the table is missing or unreadable, the exception is swallowed and the empty
            ' table is returned, so callers just see no rows.
            da.Fill(t)
        Catch ex As Exception
        End Try
        Return t
    End Function

    ''' <summary>
    ''' One graph per level-1 node of the dashboard (ds_temp of TreeNodeTest holds infonet_server), each
    ''' with its parameters (level-2 nodes: Name = device serial number, Tag = meas_n or the measure name).
    ''' The table's previous content is replaced.
    ''' </summary>
    Friend Shared Sub Salva_dashboard(ByVal root As TreeNode, ByVal devices As DataTable)
        ' Each row built below holds exactly these 20 values in this order, and the insert binds
        ' them by position.
        Dim campi() As String = {"object_name", "object_tag", "object_text", "apaddress", "edaddress", "groupname", "usercode", "serialnum", "model", "fg_meas", "meas_name", "meas_tag", "meas_text", "meas_um", "meas_al_low", "meas_al_high", "meas_min_y", "meas_max_y", "meas_color", "meas_res"}
        Dim tabella As String = "hd35ap_s.dashboard_" & CInt(root.Tag)
        ' Shared, so it builds its own connection string from the server fields instead of using
        ' the instance's connStr_MySQL.
        Using conn As New MySqlConnection(String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text))
            conn.Open()
            Dim righe As New List(Of Object())
            For Each g As TreeNode In root.Nodes
                ' A graph with no parameters still gets one placeholder row with fg_meas 0.
                ' Reloading the tree keeps it, but graph drawing skips it.
                If g.Nodes.Count = 0 Then righe.Add({1, g.Name, g.Text, "", "", "", "", "", "", 0, "", "", "", 0, 0, 0, 0, 0, 0, 0})
                For Each p As TreeNode In g.Nodes
                    ' The parameter key is the node Tag when there is one, and the node Text
                    ' otherwise.
                    Dim chiave As String = If(p.Tag, p.Text).ToString
                    For Each d As DataRow In devices.Rows
                        ' The device is matched by serial number: the parameter node's Name must
                        ' equal instrsn.
                        If d("instrsn").ToString <> p.Name Then Continue For
                        For k As Integer = 1 To 12
                            Dim tipo As String = d("type_" & k).ToString
                            ' Empty and 255 channel types are skipped. A channel matches when the
                            ' key is meas_k or equals the measure name of its type. For example,
                            ' key meas_3 matches only k = 3.
                            If tipo = "" OrElse tipo = "255" OrElse (chiave <> "meas_" & k AndAlso chiave <> StringaMisura(CInt(tipo))) Then Continue For
                            righe.Add({1, g.Name, g.Text, d("apmacaddress"), d("macaddress"), d("groupname"), d("usercode"), d("instrsn"), d("instrmodel"), 1, "meas_" & k, tipo, p.Text,
                                       d("um_" & k), d("al_low_" & k), d("al_high_" & k), d("min_y_" & k), d("max_y_" & k), d("color_" & k), d("res_" & k)})
                            ' Only the first matching channel of a device is stored per parameter.
                            Exit For
                        Next
                        ' Only the first device with that serial number is used.
                        Exit For
                    Next
                Next
            Next
            ' The old rows are deleted first, so the table ends up holding exactly the rows built
            ' from the tree.
            Dim cmd As New MySqlCommand("delete from " & tabella, conn)
            cmd.ExecuteNonQuery()
            ' The parameter names are the column names prefixed with @, matching the AddWithValue
            ' calls below.
            cmd.CommandText = String.Format("insert into {0} ({1}) values (@{2});", tabella, String.Join(",", campi), String.Join(",@", campi))
            For Each r As Object() In righe
                cmd.Parameters.Clear()
                For c As Integer = 0 To campi.Length - 1
                    cmd.Parameters.AddWithValue("@" & campi(c), r(c))
                Next
                cmd.ExecuteNonQuery()
            Next
            ' The dashboard's last_date in the list is stamped with the save time.
            cmd = New MySqlCommand("update hd35ap_s.dashboard_list set last_date=now() where id=@id;", conn)
            cmd.Parameters.AddWithValue("@id", root.Tag)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' One FormDeviceGraph per graph of the selected dashboard in Panel_graph_view_3, each curve the
    ''' aggregate values of one device parameter between the dates of the pickers.
    ''' </summary>
    Private Sub Db_to_dashboard_graphs_with_aggregateData()
        ' Sets the From/To date variables that the queries and DataView below read.
        SetDateFromTo()
        ' Graph forms from the previous drawing are disposed before the array is rebuilt.
        For Each f As FormDeviceGraph In form_graph_dashboard
            f.Dispose()
        Next
        form_graph_dashboard = {}
        If selectedDashboard.Text = "" Then Exit Sub
        ' Only fg_meas = 1 rows, ordered by id, are grouped by object_tag. Each group becomes one
        ' graph, and placeholder graphs produce none.
        Dim grafici = Leggi_dashboard(selectedDashboard.Tag).Select("fg_meas = 1", "id").GroupBy(Function(r) r("object_tag").ToString).ToArray()
        ReDim form_graph_dashboard(grafici.Length - 1)
        ' Panel height per graph minus 110, but at least 250. With a 1000 px panel and 2 graphs:
        ' 1000\2 − 110 = 390. With 5 graphs: 200 − 110 = 90, raised to 250. Math.Max(1, …) avoids
        ' dividing by zero when there are no graphs.
        Dim alto As Integer = Math.Max(250, Panel_graph_view_3.ClientSize.Height \ Math.Max(1, grafici.Length) - 110), y As Integer = 0
        Using conn As New MySqlConnection(connStr_MySQL)
            conn.Open()
            For i As Integer = 0 To grafici.Length - 1
                Dim righe() As DataRow = grafici(i).ToArray()
                Dim n As Integer = righe.Length
                Dim f As New FormDeviceGraph
                form_graph_dashboard(i) = f
                f.Text = righe(0)("object_text").ToString
                f.Label_header_2.Text = f.Text
                ' Every curve array is parallel to righe, so index k describes the same parameter
                ' in every argument.
                f.Init_new_graphContainer_dashboard(1, n, Enumerable.Repeat("1", n).ToArray(), righe.Select(Function(r) r("meas_tag").ToString).ToArray(),
                    righe.Select(Function(r) r("meas_um").ToString).ToArray(), righe.Select(Function(r) r("meas_text").ToString).ToArray(),
                    righe.Select(Function(r) Val(r("meas_al_low").ToString)).ToArray(), righe.Select(Function(r) Val(r("meas_al_high").ToString)).ToArray(),
                    righe.Select(Function(r) Val(r("meas_min_y").ToString)).ToArray(), righe.Select(Function(r) Val(r("meas_max_y").ToString)).ToArray(),
                    righe.Select(Function(r) CInt(Val(r("meas_color").ToString))).ToArray(), righe.Select(Function(r) CInt(Val(r("meas_res").ToString))).ToArray(),
                    righe.Select(Function(r) r("groupname").ToString).ToArray(), righe.Select(Function(r) r("usercode").ToString).ToArray(), righe.Select(Function(r) r("serialnum").ToString).ToArray())
                Dim dss As New DataSet
                For k As Integer = 0 To n - 1
                    Dim m As String = righe(k)("meas_name").ToString
                    ' For each curve, reads min/avg/max of measure meas_name from table
                    ' ap_<apaddress>.ed_<edaddress> between the two dates.
                    Dim da As New MySqlDataAdapter(String.Format("select date_time, min_{0}, max_{0}, avg_{0} from ap_{1}.ed_{2} where date_time between @from_date and @to_date order by date_time;", m, righe(k)("apaddress"), righe(k)("edaddress")), conn)
                    da.SelectCommand.Parameters.AddWithValue("@from_date", Variabili.From_DateMySQL)
                    da.SelectCommand.Parameters.AddWithValue("@to_date", Variabili.To_DateMySQL)
                    Try
                        ' Each table is named by its curve index. A failed query adds an empty
                        ' table instead, so table k still belongs to curve k.
                        da.Fill(dss, k.ToString)
                    Catch ex As Exception
                        dss.Tables.Add(k.ToString)
                    End Try
                Next
                f.Label_header_3.Text = ""
                f.SplitContainer1.Panel2Collapsed = True
                f.TableLayoutPanel1.RowStyles(0).Height = alto
                Panel_graph_view_3.Controls.Add(f)
                ' Graphs are stacked top to bottom. Each takes the full panel width and the row
                ' height plus 110, and y advances by its height.
                f.SetBounds(0, y, Panel_graph_view_3.ClientSize.Width, alto + 110)
                y += f.Height
                f.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                f.DataView(0, dss, From_DateMySQL_double, To_DateMySQL_double, Variabili.From_Date_output, Variabili.To_Date_output, CheckBox_min.Checked, CheckBox_max.Checked,
                           CheckBox_avg.Checked, CheckBox_alarm_thresholds.Checked, CheckBox_auto_scale.Checked, CheckBox_marker.Checked)
                f.Show()
            Next
        End Using
        ' Applies the current y-axis checkbox state to the newly built graphs.
        Mostra_assi_y()
    End Sub

    Private Sub Mostra_assi_y()
        For Each f As FormDeviceGraph In form_graph_dashboard
            ' Disposed forms are skipped, since the array can still hold them.
            If f.IsDisposed Then Continue For
            For Each z As ZedGraph.ZedGraphControl In f.zg
                For Each a As ZedGraph.YAxis In z.GraphPane.YAxisList
                    a.IsVisible = CheckBox_show_hide_yaxis.Checked
                Next
                z.Refresh()
            Next
        Next
    End Sub

    Private Sub Modifyname_dashboard()
        If selectedDashboard.Text = "" Then Exit Sub
        Using f As New FormModifyName_Dashboard
            f.ShowDialog()
        End Using
        ' The list is reloaded, then the dashboard is selected again by its current name.
        Refresh_dashboard_list()
        Seleziona_dashboard(selectedDashboard.Text)
    End Sub

    ''' <summary>
    ''' Selects the dashboard named nome after the list was reloaded.
    ''' </summary>
    Private Sub Seleziona_dashboard(ByVal nome As String)
        For Each lvi As ListViewItem In ListView_dashboards.Items
            ' Setting Selected raises SelectedIndexChanged, which reloads the tree and setup grid
            ' for that dashboard.
            If lvi.Text = nome Then lvi.Selected = True
        Next
        Set_button()
    End Sub

    ''' <summary>
    ''' The tree of the selected dashboard: graphs (Name = object_tag) with their parameters (Name =
    ''' serial number, Tag = meas_n). selectedDashboard keeps the same nodes for the editor TreeNodeTest.
    ''' </summary>
    Private Sub Visualizza_TreeView_dashboard()
        ' Both trees are cleared first. With no dashboard selected they stay empty.
        treeView_dashboard_saved.Nodes.Clear()
        selectedDashboard.Nodes.Clear()
        Label_dashboard.Text = selectedDashboard.Text
        Label_dashboard.Tag = selectedDashboard.Tag
        If selectedDashboard.Text = "" Then Exit Sub
        For Each r As DataRow In Leggi_dashboard(selectedDashboard.Tag).Rows
            ' Graph nodes are looked up by object_tag key, so all rows of one graph collect under
            ' a single node.
            Dim g As TreeNode = selectedDashboard.Nodes(r("object_tag").ToString)
            If g Is Nothing Then
                g = selectedDashboard.Nodes.Add(r("object_tag").ToString, r("object_text").ToString)
                g.Tag = r("object_name").ToString
            End If
            ' Only measure rows get a parameter node (image 3). Placeholder rows leave their graph
            ' node empty.
            If r("fg_meas").ToString = "1" Then g.Nodes.Add(r("serialnum").ToString, r("meas_text").ToString, 3, 3).Tag = r("meas_name").ToString
        Next
        ' A clone is shown, so selectedDashboard keeps its own nodes for the editor.
        treeView_dashboard_saved.Nodes.Add(CType(selectedDashboard.Clone(), TreeNode))
        ' A false fg_Expand_treeView_dashboard stands for the expanded state (see
        ' Expand_treeView_dashboard_Click).
        If Not fg_Expand_treeView_dashboard Then treeView_dashboard_saved.ExpandAll()
    End Sub

    Private Sub View_setup_dashboard(ByVal node As TreeNode)
        dt_DashSetup = Leggi_dashboard(node.Tag, campi_DashSetup)
        ' Clearing the source and columns makes the grid regenerate the seven data columns, so the
        ' button column is always appended at index 7.
        dataGridView_DashSetup.DataSource = Nothing
        dataGridView_DashSetup.Columns.Clear()
        dataGridView_DashSetup.DataSource = dt_DashSetup
        dataGridView_DashSetup.Columns.Add(New DataGridViewButtonColumn With {.Name = "bt_color", .Text = "...", .UseColumnTextForButtonValue = True, .HeaderText = ""})
        ' One entry per column index. 0 hides the column, a positive value sets its header text,
        ' and −1 keeps the button column visible with an empty header.
        Dim testi() As Integer = {0, 3788, 3781, 2632, 2634, 2635, 2638, -1}
        For Each c As DataGridViewColumn In dataGridView_DashSetup.Columns
            c.Visible = testi(c.Index) <> 0
            If testi(c.Index) > 0 Then c.HeaderText = StringaTesto(testi(c.Index))
            ' id, object_text, serialnum and meas_color are read-only, so the color can only
            ' change through the button.
            c.ReadOnly = c.Index < 3 OrElse c.Index = 6
        Next
    End Sub

    Private Sub dataGridView_DashSetup_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dataGridView_DashSetup.CellFormatting
        If dataGridView_DashSetup.Columns(e.ColumnIndex).Name <> "meas_color" OrElse e.Value Is Nothing Then Exit Sub
        ' The color is stored as an ARGB integer. A non-numeric value gives 0 through Val.
        Dim c As Color = Color.FromArgb(CInt(Val(e.Value.ToString)))
        ' Cell text and background get the same color, so the cell shows a swatch instead of the
        ' number.
        e.CellStyle.BackColor = c : e.CellStyle.ForeColor = c : e.CellStyle.SelectionBackColor = c : e.CellStyle.SelectionForeColor = c
    End Sub

    Private Sub dataGridView_DashSetup_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView_DashSetup.CellContentClick
        If e.RowIndex < 0 OrElse dataGridView_DashSetup.Columns(e.ColumnIndex).Name <> "bt_color" Then Exit Sub
        ' Takes the data row behind the clicked grid row, so the new color is written into
        ' dt_DashSetup.
        Dim r As DataRowView = dt_DashSetup.DefaultView(e.RowIndex)
        colorDialog1.Color = Color.FromArgb(CInt(Val(r("meas_color").ToString)))
        If colorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Only the in-memory table changes here. Tb_SaveDash writes it to the database.
        r("meas_color") = colorDialog1.Color.ToArgb()
    End Sub

    Private Sub Tb_SaveDash_Click(sender As Object, e As EventArgs) Handles Tb_SaveDash.Click
        If dt_DashSetup Is Nothing OrElse selectedDashboard.Text = "" Then Exit Sub
        ' Pending cell and binding edits are committed first, or the last edited value would not
        ' reach da.Update.
        dataGridView_DashSetup.EndEdit()
        BindingContext(dt_DashSetup).EndCurrentEdit()
        Using conn As New MySqlConnection(connStr_MySQL)
            ' This select uses the same columns as the grid table, so MySqlCommandBuilder can
            ' generate the matching update commands.
            Dim da As New MySqlDataAdapter(String.Format("select {1} from hd35ap_s.dashboard_{0};", CInt(selectedDashboard.Tag), campi_DashSetup), conn)
            Dim cb As New MySqlCommandBuilder(da)
            da.Update(dt_DashSetup)
            Dim cmd As New MySqlCommand("update hd35ap_s.dashboard_list set last_date=now() where id=@id;", conn)
            cmd.Parameters.AddWithValue("@id", selectedDashboard.Tag)
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' After saving, the list is reloaded, the dashboard reselected and the graphs redrawn with
        ' the new settings.
        Refresh_dashboard_list()
        Seleziona_dashboard(selectedDashboard.Text)
        Exec_graph()
    End Sub

    ''' <summary>
    ''' Locked: the dashboards are only viewed. Unlocked: they can be created, renamed, set up and deleted.
    ''' </summary>
    Private Sub Set_button()
        ' Editing buttons are enabled only when unlocked and a dashboard is selected. Creating a
        ' dashboard needs only the unlock.
        Dim scelta As Boolean = Not fg_lockStatus AndAlso ListView_dashboards.SelectedItems.Count > 0
        Tb_new.Enabled = Not fg_lockStatus
        Add_ToolStripMenuItem.Enabled = Not fg_lockStatus
        For Each b As ToolStripItem In {Tb_modify, Tb_setup, Tb_delete, ModifyDashboard_ToolStripMenuItem, SetupToolStripMenuItem1, DeleteDashboard_ToolStripMenuItem}
            b.Enabled = scelta
        Next
    End Sub

    Private Sub Tb_lockStatus_Click(sender As Object, e As EventArgs) Handles Tb_lockStatus.Click
        fg_lockStatus = Not fg_lockStatus
        Tb_lockStatus.Image = If(fg_lockStatus, My.Resources.icons8_lucchetto_321, My.Resources.icons8_sbloccare_32)
        ' The date range toolbar and label are shown only in the locked viewing state.
        ToolStrip_fromTo_date.Visible = fg_lockStatus
        Label_data_view.Visible = fg_lockStatus
        Set_button()
    End Sub

    Private Sub Tb_new_Click(sender As Object, e As EventArgs) Handles Tb_new.Click, Add_ToolStripMenuItem.Click
        Using f As New FormNewDashboard(1)
            f.ShowDialog()
        End Using
        Refresh_dashboard_list()
        ' Selects the new dashboard by the name left in nameSaveAs.
        Seleziona_dashboard(nameSaveAs)
    End Sub

    Private Sub Tb_modify_Click(sender As Object, e As EventArgs) Handles Tb_modify.Click, ModifyDashboard_ToolStripMenuItem.Click
        Modifyname_dashboard()
    End Sub

    Private Sub Tb_delete_Click(sender As Object, e As EventArgs) Handles Tb_delete.Click, DeleteDashboard_ToolStripMenuItem.Click
        ' Requires a selection and, in Part 11 mode, the password.
        If selectedDashboard.Text = "" OrElse Not verificaPassword() Then Exit Sub
        ' The default button is No, so an accidental Enter does not delete.
        If MessageBox.Show(StringaTesto(3894) & " " & selectedDashboard.Text & "?", "HDServer1", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
        Cancella_dashboard(selectedDashboard.Tag)
    End Sub

    ''' <summary>
    ''' Drops dashboard_&lt;id&gt; and its list row, then shows the first dashboard left.
    ''' </summary>
    Private Sub Cancella_dashboard(ByVal id As Object)
        Using conn As New MySqlConnection(connStr_MySQL)
            ' Drops the table and deletes the list row in one command. The table name uses the
            ' integer id, and the row uses the parameter.
            Dim cmd As New MySqlCommand(String.Format("drop table if exists hd35ap_s.dashboard_{0}; delete from hd35ap_s.dashboard_list where id=@id;", CInt(id)), conn)
            cmd.Parameters.AddWithValue("@id", id)
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
        ' Clearing the name makes Visualizza_TreeView_dashboard empty both trees and stop.
        selectedDashboard.Text = ""
        Visualizza_TreeView_dashboard()
        dataGridView_DashSetup.DataSource = Nothing
        Refresh_dashboard_list()
        Seleziona(2)
    End Sub

    Private Sub ListView_dashboards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_dashboards.SelectedIndexChanged
        ' Ignored while the form is loading or when the selection was cleared.
        If fg_load OrElse ListView_dashboards.SelectedItems.Count = 0 Then Exit Sub
        selectedDashboard.Text = ListView_dashboards.SelectedItems(0).SubItems(0).Text
        selectedDashboard.Name = selectedDashboard.Text
        ' The item Tag holds the dashboard id, which names its table dashboard_<id>.
        selectedDashboard.Tag = ListView_dashboards.SelectedItems(0).Tag.ToString
        Visualizza_TreeView_dashboard()
        View_setup_dashboard(selectedDashboard)
        Set_button()
    End Sub

    Private Sub ListView_dashboards_Click(sender As Object, e As EventArgs) Handles ListView_dashboards.Click, ListView_dashboards.DoubleClick
        ' Both single and double click redraw the graphs of the selection.
        If ListView_dashboards.SelectedItems.Count > 0 Then Exec_graph()
    End Sub

    Private Sub Tb_setup_Click(sender As Object, e As EventArgs) Handles Tb_setup.Click, SetupToolStripMenuItem1.Click
        If selectedDashboard.Text = "" Then Exit Sub
        Using f As New TreeNodeTest
            f.ShowDialog()
        End Using
        ' The tree, setup grid and graphs are rebuilt from the table the editor may have changed.
        Visualizza_TreeView_dashboard()
        View_setup_dashboard(selectedDashboard)
        Exec_graph()
    End Sub

    Private Sub CheckBox_show_hide_yaxis_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_show_hide_yaxis.CheckedChanged
        If Not fg_load Then Mostra_assi_y()
    End Sub

    Private Sub Expand_treeView_dashboard_Click(sender As Object, e As EventArgs) Handles Expand_treeView_dashboard.Click
        ' Expands or collapses according to the flag, then flips it, so each click alternates.
        If fg_Expand_treeView_dashboard Then treeView_dashboard_saved.ExpandAll() Else treeView_dashboard_saved.CollapseAll()
        Expand_treeView_dashboard.Image = If(fg_Expand_treeView_dashboard, My.Resources.icons8_checked_checkbox_24, My.Resources.icons8_unchecked_checkbox_24)
        fg_Expand_treeView_dashboard = Not fg_Expand_treeView_dashboard
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SplitContainer5.Panel2Collapsed = Not SplitContainer5.Panel2Collapsed
        ' The setup grid is reloaded only when the panel opens and a dashboard is selected.
        If Not SplitContainer5.Panel2Collapsed AndAlso selectedDashboard.Text <> "" Then View_setup_dashboard(selectedDashboard)
    End Sub

End Class
