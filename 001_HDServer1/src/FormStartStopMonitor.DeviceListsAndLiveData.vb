Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ''' <summary>
    ''' Runs a on the UI thread. Invoke waits until a has finished, so a caller on a worker thread
    ''' continues only after the controls have been updated.
    ''' </summary>
    Private Sub UI(ByVal a As Action)
        If Me.InvokeRequired Then Me.Invoke(a) Else a()
    End Sub

    ''' <summary>
    ''' Opens the base configuration hd35ap_s.infonet_server, created first when the database is new.
    ''' </summary>
    Private Function LoadViewFrom_infonet_server() As Boolean
        ' If the database cannot be created, this returns False without touching the table.
        ' Otherwise the table is created first, so openConfiguration finds it even on a new
        ' database.
        If Not CreoDataBase_abilitazioni_MySQL() Then Return False
        CreaTabella_infonet_server("infonet_server")
        Try
            Return openConfiguration("infonet_server")
        Catch ex As ArgumentOutOfRangeException
            ' no device in the table: nothing to select
            Return False
        End Try
    End Function

    Private Sub formManager()
        ResizeAllMonitor()
    End Sub

    ''' <summary>
    ''' Fills the device list from the infonet_server table of ds; a device is ticked when it is monitored.
    ''' </summary>
    Private Function CreoListaDevices(ByVal ds As DataSet) As Boolean
        ' Returns False without clearing, so the current list stays when the dataset has no
        ' infonet_server table.
        Dim infonet_server As DataTable = ds.Tables("infonet_server")
        If infonet_server Is Nothing Then Return False
        ListView_devices.Items.Clear()
        For i As Integer = 0 To infonet_server.Rows.Count - 1
            With infonet_server.Rows(i)
                ' The first column is the 1-based position (row 0 shows "1"). The item index
                ' equals the row index, which ListView_devices_ItemChecked uses to address the
                ' same row and the same form_device and form_graph slot.
                Dim lvi As New ListViewItem({(i + 1).ToString, .Item("UserCode").ToString, .Item("GroupName").ToString, .Item("InstrSN").ToString, .Item("InstrModel").ToString})
                ' Only the exact text "1" ticks the item. Any other value, including a null field
                ' (which gives ""), leaves it unticked.
                lvi.Checked = .Item("fgViewSN").ToString = "1"
                ListView_devices.Items.Add(lvi)
            End With
        Next
        ' An empty table selects nothing but still returns True.
        If ListView_devices.Items.Count > 0 Then ListView_devices.Items(0).Selected = True
        Return True
    End Function

    ''' <summary>
    ''' Fills the parameter list with the measures of device row index (type 255 = no measure).
    ''' </summary>
    Private Function CreoListaParameters(ByVal ds As DataSet, ByVal index As Integer) As Boolean
        Dim infonet_server As DataTable = ds.Tables("infonet_server")
        ' An out-of-range index returns False before the list is cleared, so the old parameters
        ' stay visible.
        If infonet_server Is Nothing OrElse index < 0 OrElse index >= infonet_server.Rows.Count Then Return False
        ListView_parameters.Items.Clear()
        With infonet_server.Rows(index)
            Label_device_parameter.Text = .Item("InstrSN").ToString + " " + .Item("UserCode").ToString
            Label_device_parameter.Tag = .Item("macaddress").ToString
            ListView_parameters.Tag = .Item("InstrSN").ToString
            ' Each device row holds 12 measure slots, and slot n uses the columns type_n, text_n,
            ' um_n, fgtype_n and color_n.
            For n As Integer = 1 To 12
                ' Skipped slots leave gaps in the numbering. The item text keeps n, which
                ' ListView_parameters_ItemChecked turns back into the column name "fgtype_" & n.
                If .Item("type_" & n).ToString = "255" OrElse .Item("type_" & n).ToString = "" Then Continue For
                Dim testo As String = .Item("text_" & n).ToString.Trim
                If testo = "" Then testo = StringaMisura(CInt(.Item("type_" & n)))
                Dim lvi As New ListViewItem({n.ToString, testo, unitMeas(CInt(.Item("um_" & n))), "", ""})
                lvi.Checked = .Item("fgtype_" & n).ToString = "1"
                ' The row index is kept in Tag so a tick can be written back to the same device
                ' row.
                lvi.Tag = index
                ' Without this setting, the item's own style would override the back colour given
                ' to sub-item 3.
                lvi.UseItemStyleForSubItems = False
                ' The colour is stored as an ARGB integer. For example, -65536 gives opaque red.
                ' An empty field keeps the default colour.
                If .Item("color_" & n).ToString <> "" Then lvi.SubItems(3).BackColor = Color.FromArgb(CInt(.Item("color_" & n)))
                ListView_parameters.Items.Add(lvi)
            Next
        End With
        Return True
    End Function

    ''' <summary>
    ''' Runs on the monitor worker: the latest row of each monitored device, one table per serial number.
    ''' </summary>
    Private Function Read_last_data_from_db() As Boolean
        ' When not connected, this returns False and ds_data_server keeps the previous read.
        If Not Variabili.fg_mysql_connected_monitor Then Return False
        Dim ds As New DataSet
        Using conn As New MySqlConnection(connStr_MySQL)
            Try
                ' A failed open also returns False and leaves ds_data_server unchanged.
                conn.Open()
            Catch ex As Exception
                Return False
            End Try
            ' monitor_query and monitor_datamember_query are parallel arrays indexed by k. A gauge
            ' is updated only when the table name given to Fill equals the device's InstrSN,
            ' because Load_last_data_to_monitor looks it up by that name.
            For k As Integer = 0 To Variabili.monitor_query.Length - 1
                If Variabili.monitor_query(k) = "" Then Continue For
                Try
                    Dim da As New MySqlDataAdapter(Variabili.monitor_query(k), conn)
                    da.Fill(ds, Variabili.monitor_datamember_query(k))
                Catch ex As Exception
                    ' a device whose table is missing keeps its gauges as they are
                End Try
            Next
        End Using
        ' The whole set is swapped in only after every query has run, so the UI reader sees the
        ' old set or the new one, never a half-filled one.
        Variabili.ds_data_server = ds
        Return True
    End Function

    ''' <summary>
    ''' Hands each monitored device's latest row to its gauge window, on the UI thread.
    ''' </summary>
    Private Sub Load_last_data_to_monitor()
        UI(Sub()
               ' Device row i is paired with form_device(i). With 5 rows and 3 windows, only rows
               ' 0 to 2 are updated.
               Dim dt As DataTable = ds_infonet_server.Tables("infonet_server")
               If dt Is Nothing Then Return
               For i As Integer = 0 To Math.Min(dt.Rows.Count, form_device.Length) - 1
                   Dim t As DataTable = Variabili.ds_data_server.Tables(dt.Rows(i)("InstrSN").ToString)
                   ' Unticked devices and devices with no result table keep their gauges
                   ' unchanged.
                   If t IsNot Nothing AndAlso dt.Rows(i)("fgViewSN").ToString = "1" Then form_device(i).NewDataGauge(t)
               Next
           End Sub)
    End Sub

    Private Sub Load_listView_dashboard()
        ListView_dashboards.View = View.Details
        ListView_dashboards.FullRowSelect = True
        ' The items that Leggi_elenco adds use image index 2 of this list.
        ListView_dashboards.SmallImageList = lvImages
    End Sub

    ''' <summary>
    ''' Lists the dashboards of hd35ap_s.dashboard_list (name, date; Tag = id).
    ''' </summary>
    Private Sub Refresh_dashboard_list()
        ' No extra SQL is given, and the list is ordered by name.
        Leggi_elenco(ListView_dashboards, ds_dashboard_list, "dashboard_list", "", "name")
    End Sub

    ''' <summary>
    ''' Fills lista with name and last_date of the rows of hd35ap_s.tabella (Tag = id), creating the
    ''' table first when it is new (extra: SQL run after the creation).
    ''' </summary>
    Private Sub Leggi_elenco(ByVal lista As ListView, ByVal ds As DataSet, ByVal tabella As String, ByVal extra As String, ByVal ordine As String)
        ' The list is cleared first, so it stays empty when there is no connection or any step
        ' fails.
        lista.Items.Clear()
        If Not Variabili.fg_mysql_connected_monitor Then Exit Sub
        Try
            Using conn As New MySqlConnection(connStr_MySQL)
                conn.Open()
                ' The table and order names and extra are joined into the SQL text. Because extra
                ' is part of the same command, it runs on every call, not only when the table is
                ' first created.
                Dim cmd As New MySqlCommand("create table if not exists hd35ap_s." & tabella & " (id int not null auto_increment, name varchar(255) not null, last_date datetime null default null, primary key (id), unique key (name));" & extra, conn)
                cmd.ExecuteNonQuery()
                ' All tables are removed so that Fill builds a fresh table instead of appending to
                ' earlier rows.
                ds.Tables.Clear()
                Dim da As New MySqlDataAdapter("select id, name, last_date from hd35ap_s." & tabella & " order by " & ordine & ";", conn)
                da.Fill(ds, tabella)
            End Using
        Catch ex As Exception
            Exit Sub
        End Try
        For Each r As DataRow In ds.Tables(tabella).Rows
            ' A null last_date shows as empty text.
            Dim lvi As New ListViewItem({r("name").ToString, r("last_date").ToString}, 2)
            lvi.Tag = r("id").ToString
            lista.Items.Add(lvi)
        Next
    End Sub

    Private Sub ListView_devices_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_devices.ItemChecked
        ' While fg_load is set, ticks made by code are not written back to the data.
        If fg_load Then Exit Sub
        ' The item index is used as the row index, which holds only while the list order matches
        ' the table order set by CreoListaDevices.
        ds_infonet_server.Tables("infonet_server").Rows(e.Item.Index)("fgViewSN") = If(e.Item.Checked, "1", "0")
        fg_change_check_devices = True
        ' The window arrays can be shorter than the list, so only windows that exist are shown or
        ' hidden.
        If e.Item.Index < form_device.Length Then form_device(e.Item.Index).Visible = e.Item.Checked
        If e.Item.Index < form_graph.Length Then form_graph(e.Item.Index).Visible = e.Item.Checked
    End Sub

    Private Sub ListView_parameters_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_parameters.ItemChecked
        If fg_load OrElse e.Item.Tag Is Nothing Then Exit Sub
        Dim row As Integer = CInt(e.Item.Tag)
        ' e.Item.Text is the slot number, so slot 3 writes fgtype_3.
        ds_infonet_server.Tables("infonet_server").Rows(row)("fgtype_" & e.Item.Text) = If(e.Item.Checked, "1", "0")
        ' the gauges of the device are rebuilt from its enabled measures
        fg_load = True
        CreoFormMonitor(ds_infonet_server)
        fg_load = False
    End Sub

    Private Sub ListView_parameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_parameters.SelectedIndexChanged
        If ListView_parameters.SelectedItems.Count = 0 Then Exit Sub
        ' The selection is stored in shared variables where other forms read it.
        Variabili.LV_parameters = ListView_parameters.SelectedItems(0)
        Variabili.Lbl_device_parameter = Label_device_parameter.Text
    End Sub

    Private Sub View_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsercodeToolStripMenuItem.Click, GroupnameToolStripMenuItem.Click, SerialnumberToolStripMenuItem.Click, ModelToolStripMenuItem.Click
        Dim acceso As Boolean
        ' In a single-line If, both statements after Then belong to the branch, so only the
        ' sender's flag is flipped and copied to acceso.
        If sender Is UsercodeToolStripMenuItem Then fg_view_usercode = Not fg_view_usercode : acceso = fg_view_usercode
        If sender Is GroupnameToolStripMenuItem Then fg_view_groupname = Not fg_view_groupname : acceso = fg_view_groupname
        If sender Is SerialnumberToolStripMenuItem Then fg_view_serialnumber = Not fg_view_serialnumber : acceso = fg_view_serialnumber
        If sender Is ModelToolStripMenuItem Then fg_view_model = Not fg_view_model : acceso = fg_view_model
        CType(sender, ToolStripMenuItem).Image = If(acceso, My.Resources.icons8_checked_checkbox_24, My.Resources.icons8_unchecked_checkbox_24)
        ' The new layout is applied first and then saved.
        Set_VistaMonitor()
        Save_VistaMonitor()
    End Sub

    Private Sub FormStartStopMonitor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Ctrl combinations act, and only while the selected index has a device window.
        If Not e.Control OrElse SelectedGraph_index >= form_device.Length Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Left : move_left()
            Case Keys.Right : move_right()
            Case Keys.Up : move_up()
            Case Keys.Down : move_down()
            ' Other keys leave before Handled is set, so they are passed on.
            Case Else : Exit Sub
        End Select
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Moves the selected device window right 1 pixel. This works in view 0 only.
    ''' </summary>
    Private Sub move_right()
        Dim index As Integer = SelectedGraph_index
        ' In any view other than 0, the key press does nothing.
        If fg_View_global = 0 Then form_device(index).Location = New Point(form_device(index).Location.X + 1, form_device(index).Location.Y)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SplitContainer4.Panel1Collapsed = Not SplitContainer4.Panel1Collapsed
        ' The toolbar is visible exactly when the panel is expanded.
        ToolStrip_dashboard.Visible = Not SplitContainer4.Panel1Collapsed
    End Sub

    Private Sub Tb_New_Confoguration_Click(sender As Object, e As EventArgs) Handles Tb_New_Confoguration.Click
        ' This clears the new-configuration notice and requests that the views be reset.
        Variabili.fg_new_configuration_arrived = False
        Variabili.fg_blink_new_configuration = -2
        Variabili.fg_reset_visualizzazioni = True
    End Sub

End Class
