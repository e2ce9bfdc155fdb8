Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

' Adds or modifies one user of hd35ap_s.members_rev1 (fg_newUser), filled and shown by FormUserManagement.
Public Class Form_User
    Inherits Form
    Friend WithEvents Label15, Label_ExpirationDate As New Label
    ''' <summary>
    ''' TextBox_cambio_password_login, TextBox_ultima_scrittura and TextBox_visualizzazione_default
    ''' are not placed on the form; they only carry values into Salva, and no UserDescription field
    ''' has their names, so they stay out of the audit comparison.
    ''' </summary>
    Friend WithEvents TextBox_Password, TextBox_ConfirmPassword, TextBox_Login, TextBox_Nome, TextBox_Cognome, TextBox_Description, TextBox_Email, TextBox_cambio_password_login, TextBox_ultima_scrittura, TextBox_visualizzazione_default As New TextBox
    Friend WithEvents ComboBox_stato, TextBox_profile As New ComboBox
    Friend WithEvents Button_clock_update, Button_OK, Button_Exit As New Button
    ''' <summary>
    ''' Set by the Now button and cleared on every showing; while True, Salva writes a fresh
    ''' date_reg even when the password is unchanged.
    ''' </summary>
    Dim rinnova As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Text = "HDServer1 - " & StringaTesto(1977)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 400)
        Label15.SetBounds(12, 10, 396, 24)
        Label15.Font = New Font(Font.FontFamily, 11, FontStyle.Bold)
        ' the control names are those of the UserDescription fields
        Dim campi() As Control = {TextBox_Login, TextBox_Password, TextBox_ConfirmPassword, TextBox_Nome, TextBox_Cognome, TextBox_Description, TextBox_Email, TextBox_profile, ComboBox_stato, Label_ExpirationDate}
        Dim nomi() As String = {"TextBox_Login", "TextBox_Password", "TextBox_ConfirmPassword", "TextBox_Nome", "TextBox_Cognome", "TextBox_Description", "TextBox_Email", "TextBox_profile", "ComboBox_stato", "Label_ExpirationDate"}
        Dim testi() As String = {StringaTesto(1961), StringaTesto(1962), StringaTesto(1962) & " (2)", StringaTesto(1966), StringaTesto(1965), StringaTesto(1946), StringaTesto(1970), StringaTesto(1967), StringaTesto(3373), StringaTesto(3390)}
        For i As Integer = 0 To campi.Length - 1
            Controls.Add(New Label With {.Text = testi(i), .Bounds = New Rectangle(12, 48 + i * 30, 140, 20)})
            campi(i).SetBounds(160, 45 + i * 30, 240, 22)
            campi(i).Name = nomi(i)
            campi(i).Tag = testi(i)
            Controls.Add(campi(i))
        Next
        TextBox_Password.UseSystemPasswordChar = True
        TextBox_ConfirmPassword.UseSystemPasswordChar = True
        TextBox_profile.DropDownStyle = ComboBoxStyle.DropDownList
        TextBox_profile.Items.AddRange({StringaTesto(3404), StringaTesto(3403), StringaTesto(3402)})
        ComboBox_stato.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox_stato.Items.AddRange({StringaTesto(3400), StringaTesto(3401)})
        Label_ExpirationDate.Width = 170
        Button_clock_update.SetBounds(335, 314, 65, 26)
        Button_clock_update.Text = "Now"
        Button_OK.SetBounds(200, 355, 95, 30)
        Button_Exit.SetBounds(305, 355, 95, 30)
        Button_OK.Text = StringaTesto(1545)
        Button_Exit.Text = StringaTesto(1007)
        Button_Exit.DialogResult = DialogResult.Cancel
        CancelButton = Button_Exit
        Controls.AddRange({Label15, Button_clock_update, Button_OK, Button_Exit})
    End Sub

    ''' <summary>
    ''' Runs on each showing. In modification mode it stops after clearing rinnova and leaves the
    ''' fields as they were filled; for a new user it empties them, selects the first profile and
    ''' state, and sets the title.
    ''' </summary>
    Private Sub Form_User_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        rinnova = False
        If Not fg_newUser Then Return
        For Each c As Control In {TextBox_Login, TextBox_Password, TextBox_ConfirmPassword, TextBox_Nome, TextBox_Cognome, TextBox_Description, TextBox_Email, Label_ExpirationDate, TextBox_ultima_scrittura, TextBox_visualizzazione_default}
            c.Text = ""
        Next
        ' Val of "0" gives 0, so a new user is stored with changepasswordatlogon 0.
        TextBox_cambio_password_login.Text = "0"
        ' Salva writes SelectedIndex as the profile and the inactive values, so a new user starts
        ' with profile 0 and inactive 0.
        TextBox_profile.SelectedIndex = 0
        ComboBox_stato.SelectedIndex = 0
        Label15.Text = StringaTesto(3387)
    End Sub

    ' the password starts a new validity period
    Private Sub Button_clock_update_Click(sender As Object, e As EventArgs) Handles Button_clock_update.Click
        rinnova = True
        ' Salva also copies this label text into new_user.Label_ExpirationDate, so pressing Now
        ' produces an audit row for that field as well.
        Label_ExpirationDate.Text = Now.ToString
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The dialog closes only on success; otherwise it stays open with the fields intact so
        ' they can be corrected.
        Dim errore As String = Salva()
        If errore = "" Then
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show(errore, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ' The password as FormUserManagement.decripta reads it: TripleDES with its key literals and Variabili.iv, in Base64.
    Public Shared Function cripta(ByVal testo As String) As String
        ' TripleDES takes only a 16- or 24-byte key, so the UTF-8 length of the joined literals
        ' must stay one of these; the IV must be 8 bytes, the block size, which Variabili.iv(7)
        ' provides.
        Dim k() As Byte = New System.Text.UTF8Encoding().GetBytes("KEY_HERE" & "KEY_PLACEHOLDER_")
        Dim b() As Byte = System.Text.Encoding.ASCII.GetBytes(testo)
        ' The .NET TripleDES defaults apply (CBC mode, PKCS7 padding); the Base64 text is what the
        ' password column receives.
        Return Convert.ToBase64String(TripleDES.Create().CreateEncryptor(k, iv).TransformFinalBlock(b, 0, b.Length))
    End Function

    ' Writes the user and one audit row per change; "" when done, else why not.
    Private Function Salva() As String
        ' The login is trimmed but the password is not, so leading or trailing spaces are part of
        ' it; NUL characters are stripped from both password boxes.
        Dim login As String = TextBox_Login.Text.Trim, pw As String = TextBox_Password.Text.Replace(Chr(0), "")
        If login = "" Then Return StringaTesto(1961)
        If pw = "" OrElse pw <> TextBox_ConfirmPassword.Text.Replace(Chr(0), "") Then Return StringaTesto(2742)
        ' Example: with the check on and a minimum of 8, a 6-character password returns the
        ' message followed by ": 8".
        If Info_CFR21.check_psw_lunghezza_minima AndAlso pw.Length < Info_CFR21.value_psw_lunghezza_minima Then Return StringaTesto(3975) & ": " & Info_CFR21.value_psw_lunghezza_minima
        ' A new user is compared against an empty description whose fields are Nothing, which & ""
        ' turns into "" below. When modifying, old_user keeps the values it already holds; these
        ' serve as the before state for the where clause, the password comparison and the audit.
        If fg_newUser Then old_user = New UserDescription
        new_user = New UserDescription
        ' Each public field takes the Text of the control with the same name; a field without such
        ' a control makes Controls(...) return Nothing and throws here. For the drop-down lists,
        ' Text is the selected item's text.
        For Each campo In GetType(UserDescription).GetFields()
            campo.SetValue(new_user, Controls(campo.Name).Text.Replace(Chr(0), ""))
        Next
        Using c As New MySqlConnection(String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text))
            c.Open()
            ' Counts other rows with the new login; excluding the old login lets an edit keep its
            ' own name. Example: editing mrossi without renaming finds only its own row, which is
            ' excluded, so the count is 0.
            Dim cmd As New MySqlCommand("select count(*) from hd35ap_s.members_rev1 where login = @login and login <> @old_login", c)
            cmd.Parameters.AddWithValue("@login", login)
            cmd.Parameters.AddWithValue("@old_login", old_user.TextBox_Login & "")
            ' Returning inside Using still disposes the connection, and nothing has been written
            ' yet.
            If CInt(cmd.ExecuteScalar()) > 0 Then Return StringaTesto(1961) & ": " & login
            If fg_newUser Then
                ' @old_login stays in the parameter list but the insert does not use it; batch is
                ' stored empty.
                cmd.CommandText = "insert into hd35ap_s.members_rev1 (date_reg, login, password, description, inactive, firstname, surname, email, profile, changepasswordatlogon, batch, defaultview, id_guid, lastwritetime) " &
                    "values (@date_reg, @login, @password, @description, @inactive, @firstname, @surname, @email, @profile, @changepasswordatlogon, '', @defaultview, @id_guid, @lastwritetime)"
            Else
                ' Matching on the old login lets the login itself be renamed; coalesce keeps the
                ' stored date_reg whenever @date_reg is NULL.
                cmd.CommandText = "update hd35ap_s.members_rev1 set date_reg = coalesce(@date_reg, date_reg), login = @login, password = @password, description = @description, inactive = @inactive, firstname = @firstname, surname = @surname, " &
                    "email = @email, profile = @profile, changepasswordatlogon = @changepasswordatlogon, defaultview = @defaultview, lastwritetime = @lastwritetime where login = @old_login"
            End If
            ' date_reg restarts for a new user, after Now was pressed, or when the password
            ' differs from the old one. Example: if only the e-mail changed and Now was not
            ' pressed, the value is DBNull, so the existing date_reg and its validity period
            ' remain.
            cmd.Parameters.AddWithValue("@date_reg", If(fg_newUser OrElse rinnova OrElse pw <> old_user.TextBox_Password, CObj(Now), DBNull.Value))
            cmd.Parameters.AddWithValue("@password", cripta(pw))
            cmd.Parameters.AddWithValue("@description", TextBox_Description.Text)
            ' State index 1 is stored as inactive 1, the value Form_account_user refuses at login.
            cmd.Parameters.AddWithValue("@inactive", ComboBox_stato.SelectedIndex)
            cmd.Parameters.AddWithValue("@firstname", TextBox_Nome.Text)
            cmd.Parameters.AddWithValue("@surname", TextBox_Cognome.Text)
            cmd.Parameters.AddWithValue("@email", TextBox_Email.Text)
            cmd.Parameters.AddWithValue("@profile", TextBox_profile.SelectedIndex)
            cmd.Parameters.AddWithValue("@changepasswordatlogon", Val(TextBox_cambio_password_login.Text))
            cmd.Parameters.AddWithValue("@defaultview", TextBox_visualizzazione_default.Text)
            ' A fresh GUID as 32 hex digits without hyphens; only the insert uses it, so an update
            ' keeps the stored id_guid.
            cmd.Parameters.AddWithValue("@id_guid", Guid.NewGuid.ToString("N"))
            cmd.Parameters.AddWithValue("@lastwritetime", Now.ToString("yyyy-MM-dd HH:mm:ss"))
            cmd.ExecuteNonQuery()
        End Using
        If fg_newUser Then
            AddTo_AuditTrail_MySQL_Connect(Now, Info_Activity.computer, Info_USER.login, Text & "/" & Label15.Text, StringaTesto(3387), "-", login & " (" & TextBox_profile.Text & ")")
        Else
            ' One audit row per field whose old and new text differ, with the login and the
            ' field's label (from Tag) as remark.
            For Each campo In GetType(UserDescription).GetFields()
                Dim prima As String = campo.GetValue(old_user) & "", dopo As String = campo.GetValue(new_user) & ""
                ' The password is logged as asterisks of the same length. The comparison below
                ' uses the real values, so a same-length password change is still logged, with
                ' equal asterisks on both sides.
                If campo.Name = "TextBox_Password" Then prima = New String("*"c, prima.Length) : dopo = New String("*"c, dopo.Length)
                If campo.GetValue(old_user) & "" <> campo.GetValue(new_user) & "" Then AddTo_AuditTrail_MySQL_Connect(Now, Info_Activity.computer, Info_USER.login, Text & "/" & Label15.Text, login & ": " & Controls(campo.Name).Tag, prima, dopo)
            Next
        End If
        ' The empty string tells Button_OK_Click to close the dialog with OK.
        Return ""
    End Function

End Class

''' <summary>
''' Salva reads only the public fields, by reflection; each field name must equal the Name of a
''' control on Form_User.
''' </summary>
Public Class UserDescription
    Public TextBox_Password, Label_ExpirationDate, TextBox_Login, TextBox_Description, ComboBox_stato, TextBox_Nome, TextBox_Cognome, TextBox_Email, TextBox_profile As String
End Class
