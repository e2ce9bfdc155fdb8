' The PDF report setup: the texts and sections that StampaPdf reads from Variabili; Print confirms with fg_stampa_report = 1.
Public Class DocumentPdf_Setup
    Inherits Form

    ''' <summary>
    ''' Two columns mean controls fill the grid in pairs, in the order they are added. Each checkbox
    ''' or label lands in the left cell and the next field in the right cell, so the Scelta and
    ''' Campo calls in the constructor must stay paired. AutoScroll lets the rows scroll when they
    ''' outgrow the fixed dialog height.
    ''' </summary>
    Private ReadOnly griglia As New TableLayoutPanel With {.ColumnCount = 2, .Dock = DockStyle.Fill, .AutoScroll = True, .Padding = New Padding(8)}
    Friend CheckBox_titolo, CheckBox_sottotitolo, CheckBox_titolo_note, CheckBox_testo_note, CheckBox_redatto, CheckBox_verificato, CheckBox_approvato, CheckBox_username, CheckBox_nome_cognome,
        CheckBox_stampa_copertina, CheckBox_stampa_grafici, CheckBox_stampa_statistica, CheckBox_stampa_dati, CheckBox_datetime As CheckBox
    Friend TextBox_titolo, TextBox_sottotitolo, TextBox_titolo_note, TextBox_testo_note, TextBox_redatto, TextBox_verificato, TextBox_approvato, TextBox_username, TextBox_nome_cognome,
        TextBox_header_1, TextBox_header_2, TextBox_header_3, TextBox_footer As TextBox
    ''' <summary>
    ''' WithEvents is what lets Bt_ok_Click attach through its Handles clause. Caption index 1612 is
    ''' the same one used in the window title.
    ''' </summary>
    Friend WithEvents Bt_ok As New Button With {.Text = Dizionario.StringaTesto(1612), .Width = 90}
    ''' <summary>
    ''' DialogResult Cancel closes the modal dialog without running Bt_ok_Click, so the shared
    ''' report variables and fg_stampa_report keep their previous values.
    ''' </summary>
    Friend Bt_cancel As New Button With {.Text = Dizionario.StringaTesto(6), .Width = 90, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "PDF - " & Dizionario.StringaTesto(1612)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(560, 600)
        CheckBox_titolo = Scelta("Title") : TextBox_titolo = Campo()
        CheckBox_sottotitolo = Scelta("Subtitle") : TextBox_sottotitolo = Campo()
        CheckBox_titolo_note = Scelta("Note title") : TextBox_titolo_note = Campo()
        ' The notes text gets three lines, so Campo makes it multiline and 60 pixels high.
        CheckBox_testo_note = Scelta(Dizionario.StringaTesto(3922)) : TextBox_testo_note = Campo(3)
        CheckBox_redatto = Scelta(Dizionario.StringaTesto(Enumeratori.StringheTesto.Redatto)) : TextBox_redatto = Campo()
        CheckBox_verificato = Scelta(Dizionario.StringaTesto(Enumeratori.StringheTesto.Verificato)) : TextBox_verificato = Campo()
        CheckBox_approvato = Scelta(Dizionario.StringaTesto(Enumeratori.StringheTesto.Approvato)) : TextBox_approvato = Campo()
        ' The user name field starts filled with Info_USER.login.
        CheckBox_username = Scelta("User name") : TextBox_username = Campo(1, Info_USER.login)
        CheckBox_nome_cognome = Scelta("Name") : TextBox_nome_cognome = Campo()
        griglia.Controls.Add(New Label With {.Text = "Header", .AutoSize = True}) : TextBox_header_1 = Campo()
        griglia.Controls.Add(New Label) : TextBox_header_2 = Campo()
        griglia.Controls.Add(New Label) : TextBox_header_3 = Campo()
        griglia.Controls.Add(New Label With {.Text = "Footer", .AutoSize = True}) : TextBox_footer = Campo()
        ' These five checkboxes have no text box, so they pair with each other. Cover and charts
        ' share a row, statistics and data share the next, and the date-time box sits alone in the
        ' last row. These five start checked, and every earlier checkbox starts unchecked.
        CheckBox_stampa_copertina = Scelta("Cover", True) : CheckBox_stampa_grafici = Scelta(Dizionario.StringaTesto(3788), True)
        CheckBox_stampa_statistica = Scelta(Dizionario.StringaTesto(Enumeratori.StringheTesto.Statistic), True) : CheckBox_stampa_dati = Scelta(Dizionario.StringaTesto(28), True)
        CheckBox_datetime = Scelta(Dizionario.StringaTesto(1818), True)
        ' With right-to-left flow the first control added sits rightmost, so Cancel is at the
        ' right edge and OK is to its left.
        Dim pulsanti As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        pulsanti.Controls.AddRange({Bt_cancel, Bt_ok})
        ' The control added last is docked first, so the button strip claims the bottom 40 pixels
        ' and the grid fills the rest.
        Controls.Add(griglia)
        Controls.Add(pulsanti)
        AcceptButton = Bt_ok
        CancelButton = Bt_cancel
    End Sub

    ''' <summary>
    ''' Adds the new checkbox to the next free grid cell and returns it through the function name.
    ''' </summary>
    Private Function Scelta(ByVal testo As String, Optional ByVal acceso As Boolean = False) As CheckBox
        Scelta = New CheckBox With {.Text = testo, .AutoSize = True, .Checked = acceso}
        griglia.Controls.Add(Scelta)
    End Function

    ''' <summary>
    ''' For example, righe 3 gives a multiline box 60 pixels high, while the default of 1 stays
    ''' single-line.
    ''' </summary>
    Private Function Campo(Optional ByVal righe As Integer = 1, Optional ByVal testo As String = "") As TextBox
        Campo = New TextBox With {.Width = 340, .Multiline = righe > 1, .Height = 20 * righe, .Text = testo}
        griglia.Controls.Add(Campo)
    End Function

    ''' <summary>
    ''' Every choice is copied into shared globals that the report code reads later. Header and
    ''' footer texts have no checkbox and are copied exactly as typed.
    ''' </summary>
    Private Sub Bt_ok_Click(sender As Object, e As EventArgs) Handles Bt_ok.Click
        fg_CheckBox_titolo = CheckBox_titolo.Checked : Variabili.TextBox_titolo = TextBox_titolo.Text
        fg_CheckBox_sottotitolo = CheckBox_sottotitolo.Checked : Variabili.TextBox_sottotitolo = TextBox_sottotitolo.Text
        fg_CheckBox_titolo_note = CheckBox_titolo_note.Checked : Variabili.TextBox_titolo_note = TextBox_titolo_note.Text
        fg_CheckBox_testo_note = CheckBox_testo_note.Checked : Variabili.TextBox_testo_note = TextBox_testo_note.Text
        fg_CheckBox_redatto = CheckBox_redatto.Checked : Variabili.TextBox_redatto = TextBox_redatto.Text
        fg_CheckBox_verificato = CheckBox_verificato.Checked : Variabili.TextBox_verificato = TextBox_verificato.Text
        fg_CheckBox_approvato = CheckBox_approvato.Checked : Variabili.TextBox_approvato = TextBox_approvato.Text
        fg_CheckBox_username = CheckBox_username.Checked : Variabili.TextBox_username = TextBox_username.Text
        fg_CheckBox_nome_cognome = CheckBox_nome_cognome.Checked : Variabili.TextBox_nome_cognome = TextBox_nome_cognome.Text
        Variabili.TextBox_header_1 = TextBox_header_1.Text
        Variabili.TextBox_header_2 = TextBox_header_2.Text
        Variabili.TextBox_header_3 = TextBox_header_3.Text
        Variabili.TextBox_footer = TextBox_footer.Text
        fg_CheckBox_stampa_copertina = CheckBox_stampa_copertina.Checked
        fg_CheckBox_stampa_grafici = CheckBox_stampa_grafici.Checked
        fg_CheckBox_stampa_statistica = CheckBox_stampa_statistica.Checked
        fg_CheckBox_stampa_dati = CheckBox_stampa_dati.Checked
        fg_CheckBox_datetime = CheckBox_datetime.Checked
        ' This is set after all other values, so fg_stampa_report is 1 only once every choice has
        ' been stored.
        fg_stampa_report = 1
        ' Setting DialogResult on a modal form closes it and returns OK from ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

End Class
