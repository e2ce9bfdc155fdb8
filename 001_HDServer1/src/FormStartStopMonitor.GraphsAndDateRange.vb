Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ''' <summary>
    ''' Reads the rows of each monitored device between the picked dates, one table per InstrSN in the
    ''' same order in both sets (ds_data: data_query rows; ds_data_aggregate_server: min/max/avg rows),
    ''' and draws them in the device graphs.
    ''' </summary>
    Private Sub Db_to_graphs_with_aggregateData()
        If Not Variabili.fg_mysql_connected_monitor Then Exit Sub
        SetDateFromTo()
        CreoQueryData()
        ds_data = New DataSet
        ds_data_aggregate_server = New DataSet
        Using conn As New MySqlConnection(connStr_MySQL)
            conn.Open()
            For k As Integer = 0 To elenco_misure_aggregate.Length - 1
                If elenco_misure_aggregate(k) = "" Then Continue For
                Try
                    Dim da As New MySqlDataAdapter(elenco_misure_aggregate(k) & " where date_time between @from_date and @to_date order by date_time;", conn)
                    da.SelectCommand.Parameters.AddWithValue("@from_date", From_DateMySQL)
                    da.SelectCommand.Parameters.AddWithValue("@to_date", To_DateMySQL)
                    da.Fill(ds_data_aggregate_server, data_datamember_query(k))
                    Call New MySqlDataAdapter(data_query(k), conn).Fill(ds_data, data_datamember_query(k))
                Catch ex As MySqlException
                    ' a device without its ed_ table gets no graph
                End Try
            Next
        End Using
        ResizeGraph()
        Call New GraphClosure(Nothing) With {.parentForm = Me}.ShowAggregateGraphs()
    End Sub

    Private Sub ResizeGraph()
        For Each f As FormDeviceGraph In form_graph
            f.Dock = DockStyle.Fill
        Next
    End Sub

    ''' <summary>
    ''' Sets the range of ComboBox_SelectInterval (hour, day, week, month, year) ending at fine (now if
    ''' not given), with the same scroll step, and draws it.
    ''' </summary>
    Private Sub Esegui_ComboBox_SelectInterval(Optional ByVal fine As Date = Nothing)
        If fine = Nothing Then fine = Now
        Select_type({"hour", "day", "week", "month", "year"}(If(ComboBox_SelectInterval.SelectedIndex < 0, 1, ComboBox_SelectInterval.SelectedIndex)))
        ImpostaDate(fine - FormDeviceGraph.CalcTimeScroll(ComboBox_Scroll.SelectedIndex), fine)
    End Sub

    Private Sub ImpostaDate(ByVal da As Date, ByVal a As Date)
        DateTimePicker1.Value = da
        DateTimePicker2.Value = da
        DateTimePicker3.Value = a
        DateTimePicker4.Value = a
        Exec_graph()
    End Sub

    Private Sub Bt_last_Click(sender As Object, e As EventArgs) Handles Bt_last.Click
        Esegui_ComboBox_SelectInterval()
    End Sub

    Private Sub Bt_set_Click(sender As Object, e As EventArgs) Handles Bt_set.Click
        Esegui_ComboBox_SelectInterval(DateTimePicker3.Value.Date + DateTimePicker4.Value.TimeOfDay)
    End Sub

    Private Sub ComboBox_SelectInterval_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_SelectInterval.SelectedIndexChanged
        If fg_load Then Exit Sub
        Esegui_ComboBox_SelectInterval()
    End Sub

    Private Sub Bt_scroll_Click(sender As Object, e As EventArgs) Handles Bt_scroll_left.Click, Bt_scroll_right.Click
        Dim passo As TimeSpan = FormDeviceGraph.CalcTimeScroll(ComboBox_Scroll.SelectedIndex)
        If sender Is Bt_scroll_left Then passo = passo.Negate
        ImpostaDate(DateTimePicker1.Value.Date + DateTimePicker2.Value.TimeOfDay + passo, DateTimePicker3.Value.Date + DateTimePicker4.Value.TimeOfDay + passo)
    End Sub

    ''' <summary>
    ''' Y scale and colours of the selected device's measures (stored in the open configuration table),
    ''' then the views reload with them.
    ''' </summary>
    Private Sub ToolStripButton_min_max_Click(sender As Object, e As EventArgs) Handles ToolStripButton_min_max.Click
        If ListView_devices.SelectedItems.Count = 0 Then Exit Sub
        Variabili.LV_parameters = New ListViewItem(Label_device_parameter.Text) With {.Name = form_graph(SelectedGraph_index).Tag.ToString}
        Variabili.Lbl_device_parameter = Label_device_parameter.Text
        Variabili.Lbl_infonet_server_Tag = Label_device_list.Tag.ToString
        Variabili.fg_reload_value = False
        Using f As New FormSet_MIN_MAX_Color
            f.ShowDialog()
        End Using
        If Variabili.fg_reload_value Then RefreshfromDB()
    End Sub

End Class
