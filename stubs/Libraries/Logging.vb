' Stand-in for the haglazMedia.Base logging library: shows an error in a message box
Imports System.Windows.Forms

Namespace haglazMedia.Base.Logging
    Public NotInheritable Class MessageHandler
        Public Shared Sub ShowCustomErrorDialog(context As String, ex As Exception)
            MessageBox.Show(context & Environment.NewLine & Environment.NewLine & If(ex Is Nothing, "", ex.ToString()), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class
End Namespace
