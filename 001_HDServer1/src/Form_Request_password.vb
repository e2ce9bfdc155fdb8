''' <summary>
''' Asks for a password, checks it against the two entries of password_accesso and publishes the
''' result through Variabili for other code to read. Load resets the form and sets
''' fg_verify_Password to -1, and both the Apply button and the Enter key run VerificaPsw. On a
''' match the form shows a success picture and closes itself five seconds later through Timer1.
''' </summary>
Public Class Form_Request_Password
    ''' <summary>
    ''' True while Load runs, so clearing TextBox1 there does not enable Apply through TextChanged.
    ''' </summary>
    Dim fg_load As Boolean = True

    Private Sub Form_Request_Password_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Form_Request_Password_Load(sender As Object, e As EventArgs) Handles Me.Load
        fg_load = True
        Timer1.Interval = 5000
        Timer1.Enabled = False
        PictureBox1.Visible = False
        PictureBox2.Visible = False
        Me.Text = StringaTesto(2739)
        Label1.Text = StringaTesto(2740)
        TextBox1.Text = ""
        Label2.Text = ""
        Button_Apply.Text = StringaTesto(73)
        Button_Exit.Text = StringaTesto(1007)
        Button_Apply.Enabled = False
        ' -1 stays the result until a password matches, including when the user exits without
        ' trying.
        Variabili.fg_verify_Password = -1   'controllo sulla password
        fg_load = False
    End Sub
    Private Sub Button_Exit_Click(sender As Object, e As EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        VerificaPsw()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If fg_load Then
            Exit Sub
        End If
        ' Any edit re-enables Apply and clears the earlier result message.
        Button_Apply.Enabled = True
        Label2.Text = ""
    End Sub

    ''' <summary>
    ''' Timer1 only runs after a match, so the form closes 5000 ms after a correct password.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = vbCr Then
            VerificaPsw()
        End If
    End Sub

    Private Sub VerificaPsw()
        Button_Apply.Enabled = False
        ' Entry 0 is tested first, so if both entries are equal the result is always 0.
        Select Case TextBox1.Text
            Case password_accesso(0) 'Password normale
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                Label2.Text = StringaTesto(2741)    'Password corretta
                Variabili.fg_verify_Password = 0
                Timer1.Enabled = True

            Case password_accesso(1)
                PictureBox1.Visible = True
                PictureBox2.Visible = False
                Label2.Text = StringaTesto(2741)    'Password corretta
                Variabili.fg_verify_Password = 1
                Timer1.Enabled = True
            Case Else
                PictureBox1.Visible = False
                PictureBox2.Visible = True
                Label2.Text = StringaTesto(2742)    'Password errata
                Variabili.fg_verify_Password = -1
                Timer1.Enabled = False
        End Select
        ' Runs on every outcome: fg_set_PW is reset and the typed text is stored, even when it is
        ' wrong.
        Variabili.fg_set_PW = 0
        Variabili.value_PW = TextBox1.Text

    End Sub
End Class
