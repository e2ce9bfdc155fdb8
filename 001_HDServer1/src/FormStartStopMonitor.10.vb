Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    Private Sub UI(ByVal a As Action)
        If Me.InvokeRequired Then Me.Invoke(a) Else a()
    End Sub

    Private Function LoadViewFrom_infonet_server() As Boolean
        Throw New NotImplementedException("Start and live monitor")
    End Function

    Private Sub formManager()
        Throw New NotImplementedException("Start and live monitor")
    End Sub

    Private Function CreoListaDevices(ByVal ds As DataSet) As Boolean
        Throw New NotImplementedException("Start and live monitor")
    End Function

    Private Function CreoListaParameters(ByVal ds As DataSet, ByVal index As Integer) As Boolean
        Throw New NotImplementedException("Start and live monitor")
    End Function

    Private Function Read_last_data_from_db() As Boolean
        Throw New NotImplementedException("Start and live monitor")
    End Function

    Private Sub Load_last_data_to_monitor()
        Throw New NotImplementedException("Start and live monitor")
    End Sub

    Private Sub Load_listView_dashboard()
        Throw New NotImplementedException("Start and live monitor")
    End Sub

    Private Sub Refresh_dashboard_list()
        Throw New NotImplementedException("Start and live monitor")
    End Sub

    Private Sub Refresh_file_list()
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Sub

    Private Sub DeleteConfiguration()
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Sub

    Private Function verificaPassword() As Boolean
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Function

    Private Sub Db_to_graphs_with_aggregateData()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

    Private Sub ResizeGraph()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

    Private Sub Esegui_ComboBox_SelectInterval()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

    Private Sub Db_to_dashboard_graphs_with_aggregateData()
        Throw New NotImplementedException("Dashboards: create, rename, delete, define, view")
    End Sub

    Private Sub Modifyname_dashboard()
        Throw New NotImplementedException("Dashboards: create, rename, delete, define, view")
    End Sub

    Private Sub Visualizza_TreeView_dashboard()
        Throw New NotImplementedException("Dashboards: create, rename, delete, define, view")
    End Sub

    Private Sub View_setup_dashboard(ByVal node As TreeNode)
        Throw New NotImplementedException("Dashboards: create, rename, delete, define, view")
    End Sub

    Private Sub Set_button()
        Throw New NotImplementedException("Dashboards: create, rename, delete, define, view")
    End Sub

    Private Sub DeleteFilesFromFolder(ByVal path As String)
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub

    Private Function IsValidImage(ByVal path As String) As Boolean
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Function

    Private Sub VisualizzaReport(ByVal path As String)
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub

    Private Sub load_configuration(ByVal path As String)
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub

End Class
