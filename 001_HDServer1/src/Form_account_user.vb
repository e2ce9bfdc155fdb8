Imports MySql.Data.MySqlClient

' The 21 CFR Part 11 login: login and password of hd35ap_s.members_rev1, with the password rules of hd35ap_s.cfr21.
Public Class Form_account_user
    Inherits Form
    Friend WithEvents TextBox_Login, TextBox_Password As New TextBox
    Friend WithEvents Label_Login, Label_Password, Label_Message As New Label
    Friend WithEvents Button_OK, Button_Exit As New Button
    ' failed attempts per login since the program started
    Private Shared tentativi As New Dictionary(Of String, Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Text = "HDServer1 - " & StringaTesto(1961)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(330, 150)
        Label_Login.SetBounds(12, 15, 100, 20)
        TextBox_Login.SetBounds(120, 12, 195, 22)
        Label_Password.SetBounds(12, 47, 100, 20)
        TextBox_Password.SetBounds(120, 44, 195, 22)
        TextBox_Password.UseSystemPasswordChar = True
        Label_Message.SetBounds(12, 78, 303, 20)
        Label_Message.ForeColor = Color.Red
        Button_OK.SetBounds(120, 108, 95, 28)
        Button_Exit.SetBounds(220, 108, 95, 28)
        Label_Login.Text = StringaTesto(1961)
        Label_Password.Text = StringaTesto(1962)
        Button_OK.Text = StringaTesto(3918)
        Button_Exit.Text = StringaTesto(1007)
        Button_Exit.DialogResult = DialogResult.Cancel
        AcceptButton = Button_OK
        CancelButton = Button_Exit
        Controls.AddRange({Label_Login, TextBox_Login, Label_Password, TextBox_Password, Label_Message, Button_OK, Button_Exit})
    End Sub

    ''' <summary>
    ''' Each showing clears the close flag, the password and the message, but keeps the last login
    ''' typed.
    ''' </summary>
    Private Sub Form_account_user_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        fg_chiudi_programma = False
        TextBox_Password.Text = ""
        Label_Message.Text = ""
        TextBox_Login.Select()
    End Sub

    Private Sub Form_account_user_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than an accepted login, whether by Exit, Esc or the window's close box,
        ' leaves fg_chiudi_programma True.
        fg_chiudi_programma = DialogResult <> DialogResult.OK
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Label_Message.Text = Verifica(TextBox_Login.Text.Trim, TextBox_Password.Text)
        If Label_Message.Text = "" Then DialogResult = DialogResult.OK
    End Sub

    ' "" when the login is accepted (Info_USER is then set), else why it is refused.
    ' With no user registered yet the login gets profile 3 (user management and audit trail only), to create the first administrator.
    Private Function Verifica(ByVal login As String, ByVal password As String) As String
        Dim utenti As New DataTable, cfr As New DataTable
        ' The FormUserManagement instance is used only for its database setup and decripta. It and
        ' the connection are both disposed on return, and the adapters open and close the
        ' connection themselves.
        Using f As New FormUserManagement, c As New MySqlConnection(String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text))
            f.creoDataBase_InfoUSER_MySQL()
            Call New MySqlDataAdapter("select * from hd35ap_s.members_rev1", c).Fill(utenti)
            Try
                ' Only the most recent cfr row counts; if the query fails, cfr stays empty and
                ' every rule below is off.
                Call New MySqlDataAdapter("select * from hd35ap_s.cfr21 order by date_reg desc limit 1", c).Fill(cfr)
            Catch ex As MySqlException
            End Try
            ' An exact, case-sensitive match against the trimmed login.
            Dim r As DataRow = utenti.Rows.Cast(Of DataRow).FirstOrDefault(Function(u) u("login").ToString = login)
            If utenti.Rows.Count = 0 Then
                Info_USER.login = login
                Info_USER.profile = 3
                Return ""
            End If
            ' An unknown login gets the same message as a wrong password, without the attempt
            ' count.
            If r Is Nothing Then Return StringaTesto(2742)
            ' This is checked before the password, so a locked account is refused whatever is
            ' typed.
            If r("inactive").ToString = "1" Then Return StringaTesto(3401)
            ' Rule n is on only when a cfr row exists and its column n holds "1"; the rule's limit
            ' sits in column n + 1.
            Dim regola = Function(n As Integer) cfr.Rows.Count > 0 AndAlso cfr.Rows(0)(n).ToString = "1"
            If password <> (f.decripta(r("password").ToString) & "").Replace(Chr(0), "") Then
                tentativi(login) = If(tentativi.ContainsKey(login), tentativi(login), 0) + 1
                ' Example: with limit 3 in column 6, the third wrong attempt sets inactive = 1 and
                ' the message ends in (3); later attempts stop at the inactive check.
                If regola(5) AndAlso tentativi(login) >= CInt(cfr.Rows(0)(6)) Then
                    Dim cmd As New MySqlCommand("update hd35ap_s.members_rev1 set inactive = 1 where id = @id", c)
                    cmd.Parameters.AddWithValue("@id", r("id"))
                    ' Needed because the adapters left the connection closed.
                    c.Open()
                    cmd.ExecuteNonQuery()
                    AddTo_AuditTrail_MySQL_Connect(Now, Info_Activity.computer, login, Text, StringaTesto(3972), StringaTesto(3400), StringaTesto(3401))
                End If
                Return StringaTesto(2742) & " (" & tentativi(login) & ")"
            End If
            ' Expiry is counted from date_reg, which Form_User renews. Example: with a limit of 90
            ' days and date_reg 91 days ago, the sum lies in the past, so the login is refused.
            If regola(3) AndAlso CDate(r("date_reg")).AddDays(CInt(cfr.Rows(0)(4))) < Now Then Return StringaTesto(3976)
            ' The minimum length is also checked at login, so a stored password shorter than a
            ' newly raised minimum is refused.
            If regola(7) AndAlso password.Length < CInt(cfr.Rows(0)(8)) Then Return StringaTesto(3975) & ": " & cfr.Rows(0)(8).ToString
            ' Success clears the count for this login.
            tentativi.Remove(login)
            Info_USER.login = login
            Info_USER.profile = CInt(r("profile"))
            Return ""
        End Using
    End Function

End Class
