Public Class Form_User
    Inherits Form
    Friend WithEvents Label15, Label_ExpirationDate As New Label
    Friend WithEvents TextBox_Password, TextBox_ConfirmPassword, TextBox_Login, TextBox_Nome, TextBox_Cognome, TextBox_Description, TextBox_Email, TextBox_profile, TextBox_cambio_password_login, TextBox_ultima_scrittura, TextBox_visualizzazione_default As New TextBox
    Friend WithEvents ComboBox_stato As New ComboBox
    Friend WithEvents Button_clock_update As New Button
    Public Sub New()
        Throw New NotImplementedException("Users, 21 CFR Part 11 login, privileges, audit trail, alarm trail, key check")
    End Sub
End Class

Public Class UserDescription
    Public TextBox_Password, Label_ExpirationDate, TextBox_Login, TextBox_Description, ComboBox_stato, TextBox_Nome, TextBox_Cognome, TextBox_Email, TextBox_profile As String
End Class
