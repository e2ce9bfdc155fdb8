Public Class FormHelpView
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Help, About, Licence, Check updates, Maps, communication setup, and forms nothing opens")
    End Sub
End Class
