Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

End Class
