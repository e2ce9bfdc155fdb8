Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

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

End Class
