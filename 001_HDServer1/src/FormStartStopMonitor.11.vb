Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    Private Sub Refresh_file_list()
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Sub

    Private Sub DeleteConfiguration()
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Sub

    Private Function verificaPassword() As Boolean
        Throw New NotImplementedException("Saved configurations: list, open, save, save as, delete")
    End Function

End Class
