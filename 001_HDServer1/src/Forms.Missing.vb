' placeholders
Public Class frmServer
    Inherits Form
    Friend WithEvents Panel1 As New Panel
    Friend WithEvents Panel2 As New Panel
    Friend WithEvents Panel3 As New Panel
    Friend WithEvents gbTextInput As New GroupBox
    Friend WithEvents DataGridView_InfoDevices As New DataGridView
    Public Sub CaricaStringhe_frmserver()
    End Sub
End Class

Public Class FormHelpView
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Help, About, Licence, Check updates, Maps, communication setup, and forms nothing opens")
    End Sub
End Class

Public Class FormSplashScreen
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Help, About, Licence, Check updates, Maps, communication setup, and forms nothing opens")
    End Sub
End Class

Public Class Form_account_user
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Users, 21 CFR Part 11 login, privileges, audit trail, alarm trail, key check")
    End Sub
End Class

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

Public Class DocumentPdf_Setup
    Inherits Form
    Public Sub New()
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub
End Class

Public Class ITextEvents
    Inherits iTextSharp.text.pdf.PdfPageEventHelper
    Public Sub New()
        Throw New NotImplementedException("Reports: PDF report, dump to XML, data export")
    End Sub
End Class
