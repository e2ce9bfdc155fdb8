Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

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
