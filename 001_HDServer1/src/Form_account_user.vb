Public Class Form_account_user
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Users, 21 CFR Part 11 login, privileges, audit trail, alarm trail, key check")
    End Sub
End Class
