Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    Private Sub Db_to_graphs_with_aggregateData()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

    Private Sub ResizeGraph()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

    Private Sub Esegui_ComboBox_SelectInterval()
        Throw New NotImplementedException("Graphs of devices between two dates")
    End Sub

End Class
