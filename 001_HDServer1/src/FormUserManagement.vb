Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text

''' <summary>
''' Manages application user accounts and password-policy settings, both kept in the MySQL database
''' hd35ap_s. Accounts are read from members_rev1 into the grid, with each stored password decrypted
''' by TripleDES. Policy settings are read from cfr21, and each save appends a new row to it. Load
''' builds the grid columns, fills them through caricaUtenti, then reads the newest policy row into
''' the controls and into the shared Info_CFR21. When fg_CFR21_part11 is set, every change action
''' first needs the password dialog to leave fg_verify_Password at 0. Add and modify go through
''' Form_User and reload the grid; delete and policy saves happen here and are logged through
''' AddTo_AuditTrail_MySQL_Connect.
''' </summary>
Public Class FormUserManagement
    ''' <summary>
    ''' True while Load runs. The checkbox handler and the privileges handler return early while it
    ''' is set, so changes the code makes to controls during loading neither enable Apply nor open a
    ''' dialog.
    ''' </summary>
    Dim fg_load As Boolean = True
    ''' <summary>
    ''' One column field per members_rev1 field. Load replaces each with a fresh column and gives it
    ''' a Name, so other handlers can read a row's cells by name, e.g. Cells("Col_Login").
    ''' </summary>
    Dim Col_Id As New DataGridViewTextBoxColumn
    Dim Col_Date_reg As New DataGridViewTextBoxColumn
    Dim Col_Login As New DataGridViewTextBoxColumn
    Dim Col_Password As New DataGridViewTextBoxColumn
    Dim Col_Description As New DataGridViewTextBoxColumn
    Dim Col_Inactive As New DataGridViewTextBoxColumn
    Dim Col_Firstname As New DataGridViewTextBoxColumn
    Dim Col_Surname As New DataGridViewTextBoxColumn
    Dim Col_Email As New DataGridViewTextBoxColumn
    Dim Col_Profile As New DataGridViewTextBoxColumn
    Dim Col_Changepasswordatlogon As New DataGridViewTextBoxColumn
    Dim Col_Batch As New DataGridViewTextBoxColumn
    Dim Col_Defaultview As New DataGridViewTextBoxColumn
    Dim Col_Id_guid As New DataGridViewTextBoxColumn
    Dim Col_Lastwritetime As New DataGridViewTextBoxColumn

    Private Sub FormUserManagement_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing the form resets the shared statoSetUser to -1, including the exit
        ' button, which only calls Close.
        statoSetUser = -1
    End Sub

    Private Sub FormUserManagement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set again at each Load because an earlier Load of the same instance leaves the field
        ' False.
        fg_load = True

        Text = "HDServer1 - " & StringaTesto(1977)
        Label13.Text = StringaTesto(3408)
        Label14.Text = StringaTesto(3409)

        Label5.Text = StringaTesto(1952)
        Label1.Text = StringaTesto(1953)
        Label6.Text = StringaTesto(1954)
        Label2.Text = StringaTesto(1955)
        Label7.Text = StringaTesto(1956)
        Label3.Text = StringaTesto(1957)
        check_cfr_raccomandazioni.Text = StringaTesto(1959)

        ' The three policy check boxes get empty captions, so only the box itself is drawn.
        check_psw_scadenza.Text = ""
        check_psw_corretta_tentativi.Text = ""
        check_psw_lunghezza_minima.Text = ""


        Button_add_user.Text = StringaTesto(1974)
        Button_modify_user.Text = StringaTesto(1975)
        Button_user_delete.Text = StringaTesto(1976)
        Button_privileges.Text = StringaTesto(3410)
        Button_exit.Text = StringaTesto(1157)
        Button_apply.Text = StringaTesto(73)
        Button_reload.Text = StringaTesto(3483)

        ToolTip1.SetToolTip(Button_add_user, StringaTesto(3387))
        ToolTip1.SetToolTip(Button_modify_user, StringaTesto(3389))
        ToolTip1.SetToolTip(Button_user_delete, StringaTesto(3388))
        ToolTip1.SetToolTip(Button_privileges, StringaTesto(3410))

        ToolStripMenuItem_add.Text = StringaTesto(3387)
        ToolStripMenuItem_add.ToolTipText = StringaTesto(3387)

        ToolStripMenuItem_modify.Text = StringaTesto(3389)
        ToolStripMenuItem_modify.ToolTipText = StringaTesto(3389)

        ToolStripMenuItem_delete.Text = StringaTesto(3388)
        ToolStripMenuItem_delete.ToolTipText = StringaTesto(3388)

        ToolStripMenuItem_privileges.Text = StringaTesto(3410)
        ToolStripMenuItem_privileges.ToolTipText = StringaTesto(3411)

        ' These are the defaults the recommendations checkbox forces into the three
        ' NumericUpDowns: 90 for expiry, 3 for attempts and 8 for minimum length.
        durata_password_cfr = 90
        tentativi_password_cfr = 3
        lunghezza_min_password_cfr = 8

        NumericUpDown_value_psw_scadenza.Visible = True
        NumericUpDown_value_psw_corretta_tentativi.Visible = True
        NumericUpDown_value_psw_lunghezza_minima.Visible = True

        ' Rows and columns are removed first so that a repeated Load does not add a second set of
        ' fifteen columns.
        dataGridView1.Rows.Clear()
        dataGridView1.Columns.Clear()

        ' Columns are added in the same order as the s() array built in caricaUtenti, because
        ' AddUser writes element i into cell i. Inserting or reordering a column here shifts every
        ' value after it into the wrong column.
        Col_Id = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Id})
        Col_Id.HeaderText = StringaTesto(3372)
        Col_Id.Name = "Col_Id"

        Col_Date_reg = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Date_reg})
        Col_Date_reg.HeaderText = StringaTesto(3390)
        Col_Date_reg.Name = "Col_Date_reg"

        Col_Login = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Login})
        Col_Login.HeaderText = StringaTesto(1961)
        Col_Login.Name = "Col_Login"

        Col_Password = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Password})
        Col_Password.HeaderText = StringaTesto(1962)
        Col_Password.Name = "Col_Password"
        ' The decrypted password is kept in this hidden column; the modify handler reads it back
        ' to fill Form_User and its own old and new snapshots.
        Col_Password.Visible = False

        Col_Description = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Description})
        Col_Description.HeaderText = StringaTesto(1946)
        Col_Description.Name = "Col_Description"

        Col_Inactive = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Inactive})
        Col_Inactive.HeaderText = StringaTesto(3373)
        Col_Inactive.Name = "Col_Inactive"

        Col_Firstname = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Firstname})
        Col_Firstname.HeaderText = StringaTesto(1966)
        Col_Firstname.Name = "Col_Firstname"

        Col_Surname = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Surname})
        Col_Surname.HeaderText = StringaTesto(1965)
        Col_Surname.Name = "Col_Surname"

        Col_Email = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Email})
        Col_Email.HeaderText = StringaTesto(1970)
        Col_Email.Name = "Col_Email"

        Col_Profile = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Profile})
        Col_Profile.HeaderText = StringaTesto(1967)
        Col_Profile.Name = "Col_Profile"

        Col_Changepasswordatlogon = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Changepasswordatlogon})
        Col_Changepasswordatlogon.HeaderText = StringaTesto(3374)
        Col_Changepasswordatlogon.Name = "Col_Changepasswordatlogon"
        ' Hidden columns still receive values; the modify handler reads this one, Col_Defaultview
        ' and Col_Lastwritetime by name.
        Col_Changepasswordatlogon.Visible = False

        Col_Batch = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Batch})
        Col_Batch.HeaderText = StringaTesto(3375)
        Col_Batch.Name = "Col_Batch"
        Col_Batch.Visible = False

        Col_Defaultview = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Defaultview})
        Col_Defaultview.HeaderText = StringaTesto(3376)
        Col_Defaultview.Name = "Col_Defaultview"
        Col_Defaultview.Visible = False

        Col_Id_guid = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Id_guid})
        Col_Id_guid.HeaderText = StringaTesto(3377)
        Col_Id_guid.Name = "Col_Id_guid"
        Col_Id_guid.Visible = False

        Col_Lastwritetime = New DataGridViewTextBoxColumn
        Me.dataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Col_Lastwritetime})
        Col_Lastwritetime.HeaderText = StringaTesto(3378)
        Col_Lastwritetime.Name = "Col_Lastwritetime"
        Col_Lastwritetime.Visible = False

        ' ReadOnly stops cells being edited in place, so all edits go through Form_User, while
        ' rows can still be selected.
        dataGridViewReadOnly(True)
        ' The columns must exist before caricaUtenti adds rows. The policy read comes after it
        ' while fg_load is still True, so the checkbox events it raises do not enable Apply.
        caricaUtenti()
        Leggi_database_parametri_cfr21()

        ' Only from here on are checkbox changes treated as user edits.
        fg_load = False
    End Sub

    ''' <summary>
    ''' Creates database hd35ap_s and table members_rev1 when they are missing. caricaUtenti calls
    ''' it before every read, so the select that follows finds the table whenever creation
    ''' succeeded.
    ''' </summary>
    Public Sub creoDataBase_InfoUSER_MySQL()
        'Crea la tabella members in MySQL
        Dim mySQL_db_str As String

        ' Without the connection flag nothing is created, and the read that follows returns an
        ' empty table.
        If fg_mysql_connected = False Then
            Exit Sub
        End If

        ' The connection string comes from the shared server settings and names no database. The
        ' database is chosen by the statements below and by qualifying the table as
        ' hd35ap_s.members_rev1.
        mySQL_db_str = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)

        'uso un database a se, hd35ap_s
        Dim conn As MySqlConnection
        conn = New MySqlConnection(mySQL_db_str)
        ' Open sits outside the Try, so a failure to connect is not caught here and reaches the
        ' caller.
        conn.Open()

        Try
            Dim str_db As String = "hd35ap_s"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand("create database if not exists " & str_db & ";", conn)
            cmd.ExecuteNonQuery()

            cmd = New MySqlCommand("use " & str_db & ";", conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' If the database cannot be created or selected, table creation is skipped and the
            ' connection is released.
            conn.Dispose()
            Exit Sub
        End Try

        ' Errors from table creation are swallowed. When the table already exists, "if not exists"
        ' turns the statement into a no-op.
        Try
            Dim mySQL_cmd_ As String = ""

            mySQL_cmd_ += "create table if not exists hd35ap_s.members_rev1 (" & Chr(13) & Chr(10)
            mySQL_cmd_ += "id int not null auto_increment," & Chr(13) & Chr(10)
            mySQL_cmd_ += "date_reg datetime," & Chr(13) & Chr(10)
            mySQL_cmd_ += "login text not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "password text not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "description text," & Chr(13) & Chr(10)
            mySQL_cmd_ += "inactive int not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "firstname text not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "surname text not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "email text not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "profile int not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "changepasswordatlogon int not null," & Chr(13) & Chr(10)
            mySQL_cmd_ += "batch text," & Chr(13) & Chr(10)
            mySQL_cmd_ += "defaultview text," & Chr(13) & Chr(10)
            mySQL_cmd_ += "id_guid text," & Chr(13) & Chr(10)
            mySQL_cmd_ += "lastwritetime text," & Chr(13) & Chr(10)
            mySQL_cmd_ += "primary key (id)) " & Chr(13) & Chr(10)
            mySQL_cmd_ += ";"

            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(mySQL_cmd_, conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        conn.Dispose()

    End Sub

    ''' <summary>
    ''' Reloads the grid from members_rev1. Load calls it, and so do the add, modify and delete
    ''' paths after they finish, so the grid reflects what is now stored.
    ''' </summary>
    Public Sub caricaUtenti()
        ' Makes sure the table exists before it is read.
        creoDataBase_InfoUSER_MySQL()
        Dim dt_InfoUSER As New DataTable
        Try
            ' read_DataBase_InfoUSER_MySQL swallows MySqlException itself; any other exception
            ' ends up here. The method then returns before Rows.Clear, so the grid keeps its
            ' previous rows.
            dt_InfoUSER = read_DataBase_InfoUSER_MySQL()
        Catch ex As Exception
            'messaggio disabilitato
            Exit Sub
        End Try

        dataGridView1.Rows.Clear()
        Dim stato As String = ""

        With dt_InfoUSER
            If .Rows.Count > 0 Then
                Dim index As Integer = 0
                For index = 0 To .Rows.Count - 1

                    ' Fifteen slots, indices 0 to 14, one per grid column in the order Load
                    ' created them.
                    Dim s(14) As String

                    'colonne dell'elenco file
                    '0 id
                    '1 data di creazione
                    '2 login 
                    '3 password
                    '4 description
                    '5 inactive
                    '6 firstname
                    '7 surname
                    '8 email 
                    '9 profile
                    '10 changepasswordatlogon
                    '11 batch 
                    '12 defaultview tipo numerico
                    '13 id_guid, una stringa senza il trattino
                    '14 lastwritetime

                    s(0) = .Rows(index)("id").ToString
                    s(1) = .Rows(index)("date_reg").ToString
                    s(2) = .Rows(index)("login").ToString
                    s(3) = .Rows(index)("password").ToString
                    s(4) = .Rows(index)("description").ToString

                    ' Only "0" and "1" are turned into display text. Any other value leaves stato
                    ' as it was last set, which may be text from an earlier assignment.
                    If .Rows(index)("inactive").ToString = "0" Then stato = StringaTesto(3400)
                    If .Rows(index)("inactive").ToString = "1" Then stato = StringaTesto(3401)
                    s(5) = stato
                    s(6) = .Rows(index)("firstname").ToString
                    s(7) = .Rows(index)("surname").ToString
                    s(8) = .Rows(index)("email").ToString

                    ' Profile 0, 1 and 2 map to texts 3404, 3403 and 3402. The grid therefore
                    ' shows text rather than the number, and the modify handler passes that text,
                    ' not the numeric profile, to Form_User; the same holds for the inactive
                    ' state.
                    If .Rows(index)("profile").ToString = "0" Then stato = StringaTesto(3404)
                    If .Rows(index)("profile").ToString = "1" Then stato = StringaTesto(3403)
                    If .Rows(index)("profile").ToString = "2" Then stato = StringaTesto(3402)
                    s(9) = stato
                    s(10) = .Rows(index)("changepasswordatlogon").ToString
                    s(11) = .Rows(index)("batch").ToString
                    s(12) = .Rows(index)("defaultview").ToString
                    s(13) = .Rows(index)("id_guid").ToString
                    s(14) = .Rows(index)("lastwritetime").ToString

                    ' AddUser decrypts s(3) in place before it writes the row.
                    AddUser(s)

                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Returns every row of members_rev1 in a new DataTable. The table is empty when there is no
    ''' connection, and also when the select raises a MySqlException, which is swallowed. Other
    ''' exceptions escape to the caller.
    ''' </summary>
    Private Function read_DataBase_InfoUSER_MySQL() As DataTable
        'Legge la password e l'user dalla tabella
        '0 id	date_reg	login	password	description	inactive	firstname	surname	email	profile	changepasswordatlogon	batch	defaultview	id_guid	lastwritetime
        Dim dataTable_InfoUSER As New DataTable

        If fg_mysql_connected = False Then
            Return dataTable_InfoUSER
        End If

        Dim mySQL_db_str As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)

        Dim conn As MySqlConnection
        conn = New MySqlConnection(mySQL_db_str)
        conn.Open()

        Try
            ' Select * returns columns in table-definition order. The delete handler relies on
            ' that when it reads column 0 as id and column 2 as login.
            Dim cmdStr As String = "select * from hd35ap_s.members_rev1"
            Dim cmd As New MySqlDataAdapter(cmdStr, conn)
            Dim cb As New MySqlCommandBuilder(cmd)
            cmd.Fill(dataTable_InfoUSER)
        Catch myerror As MySqlException
        End Try

        ' Dispose closes the connection, but the filled DataTable stays usable.
        conn.Dispose()
        Return dataTable_InfoUSER

    End Function

    ''' <summary>
    ''' Appends one grid row from a 15-element array. par(3) is overwritten with the decrypted
    ''' password, so the caller's array changes too.
    ''' </summary>
    Public Sub AddUser(par() As String)
        ' The row count before Add is the index the new row will get; e.g. with 3 rows present the
        ' new row is index 3.
        Dim progressivo As Integer = dataGridView1.Rows.Count
        dataGridView1.Rows.Add()
        par(3) = decripta(par(3))
        For riga = 0 To par.Length - 1
            ' par.Length must not exceed the column count, or Cells(riga) throws.
            dataGridView1.Rows(progressivo).Cells(riga).Value = par(riga)
        Next
    End Sub

    ''' <summary>
    ''' Decodes a Base64 string and decrypts it with TripleDES. On any exception it shows the
    ''' message and returns Nothing, which AddUser then stores in the password cell.
    ''' </summary>
    Public Function decripta(StringaCriptata As String) As String

        Dim unkey As Byte()
        Dim uiv As Byte()
        Dim indice As Integer

        Try

            ' Text that is not valid Base64 throws FormatException here and lands in the Catch
            ' below.
            Dim arrCifrati As Byte() = Convert.FromBase64String(StringaCriptata)
            'Chiave segreta di criptazione-decrittazione
            Dim strKey As String = "KEY_HERE"
            Dim strIV As String = "KEY_PLACEHOLDER_"
            ' Both constant strings are turned into bytes with UTF-8.
            unkey = New System.Text.UTF8Encoding().GetBytes(strKey)
            uiv = New System.Text.UTF8Encoding().GetBytes(strIV)


            ' The 24-byte key is filled in two steps: bytes 0 to 7 come from strKey, and bytes 8
            ' to 23 come from the first 16 bytes of strIV. Each string must yield at least that
            ' many bytes, or the indexing throws into the Catch.
            For indice = 0 To 7
                key(indice) = unkey(indice)
            Next

            For indice = 8 To 23
                key(indice) = uiv(indice - 8)
            Next

            ' DecryptText gets that key together with iv. After a cryptographic error it returns
            ' Nothing, and the Replace below then throws and falls into the Catch.
            Dim strPlain As String = DecryptText(arrCifrati, key, iv)
            ' Removes every occurrence of the marker string, then trims surrounding whitespace.
            strPlain = strPlain.Replace("PAD_PLACEHOLDER", "")
            strPlain = strPlain.Trim
            Return strPlain

        Catch ex As Exception
            ' The user sees the exception message, and the row is still added, with Nothing as its
            ' password value.
            MsgBox(ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Decrypts the whole byte array through a CryptoStream in read mode and returns the result as
    ''' ASCII text.
    ''' </summary>
    Private Function DecryptText(ByVal Data() As Byte, ByVal Key() As Byte, ByVal IV() As Byte) As String
        '
        Try
            'Creao un MemoryStream per contenere i dati cifrati
            Dim objMemoryStream As New IO.MemoryStream(Data)

            'Creo un TripleDes Object
            Dim objTDESProvider As System.Security.Cryptography.TripleDES = System.Security.Cryptography.TripleDES.Create()

            'Decritta i dati con un oggetto CryptoStream usando la chiave Key e l'IV

            Dim objCryptoStream As New System.Security.Cryptography.CryptoStream(objMemoryStream, objTDESProvider.CreateDecryptor(Key, IV), System.Security.Cryptography.CryptoStreamMode.Read)

            'legge i dati decritati dallo oggetto CryptoStream

            Dim DecryptedData(Data.Length) As Byte
            ' VB sizes the buffer to Data.Length + 1 bytes, which is larger than any plaintext.
            ' Bytes left unread stay zero and become Chr(0) characters after decoding; Trim does
            ' not remove them, and the modify handler strips them.
            objCryptoStream.Read(DecryptedData, 0, DecryptedData.Length)

            'Restituisce i dati decriptati nella variabile di ritorno
            Return New System.Text.ASCIIEncoding().GetString(DecryptedData)

        Catch e As System.Security.Cryptography.CryptographicException
            ' Only CryptographicException is caught here. After the message is shown, Nothing is
            ' returned.
            MsgBox(String.Format("A Cryptographic error occurred: {0}", e.Message))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' True prevents editing cells in place, and False allows it; selection works either way.
    ''' </summary>
    Public Sub dataGridViewReadOnly(tipo As Boolean)
        'DataGridView1.ReadOnly = true : l'utente può selezionare
        'DataGridView1.ReadOnly = false: l'utente non può selezionare
        dataGridView1.ReadOnly = tipo
    End Sub

    ''' <summary>
    ''' Adds a user: runs the optional password check, opens Form_User in new-user mode, then
    ''' reloads the grid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_add_user.Click, ToolStripMenuItem_add.Click
        'aggiungere utente
        If fg_CFR21_part11 = True Then

            ' -2 is preset so that the handler exits silently if the dialog leaves the value
            ' unchanged. 0 lets the action go on, and any other value shows message 2742 and
            ' stops. The same check guards modify, delete, apply and privileges.
            fg_verify_Password = -2
            Form_Request_Password.ShowDialog()

            Select Case fg_verify_Password
                Case -2
                    'uscire dalla form
                    Exit Sub
                Case 0
                Case Else
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End If

        ' fg_newUser is set True here and False in the modify handler, just before Form_User is
        ' shown, so the dialog sees the mode chosen by the button that opened it.
        fg_newUser = True

        ' The clock-update button is disabled when adding and enabled when modifying.
        Form_User.Button_clock_update.Enabled = False
        Form_User.ShowDialog()
        ' The grid is reloaded after the modal dialog closes, whatever its outcome, so rows
        ' written by Form_User appear.
        caricaUtenti()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_modify_user.Click, ToolStripMenuItem_modify.Click

        'modifica utente
        If fg_CFR21_part11 = True Then
            fg_verify_Password = -2
            Form_Request_Password.ShowDialog()

            Select Case fg_verify_Password
                Case -2
                    'uscire dalla form
                    Exit Sub
                Case 0
                Case Else
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End If

        ' With an empty grid there is nothing to modify; SelectedRows(0) below needs a selected
        ' row.
        If dataGridView1.Rows.Count > 0 Then
            fg_newUser = False


            ' Form_User is filled from the selected row by column name. Label_ExpirationDate
            ' receives the registration-date column, and ComboBox_stato and TextBox_profile
            ' receive the display texts set in caricaUtenti.
            Form_User.Label_ExpirationDate.Text = dataGridView1.SelectedRows(0).Cells("Col_Date_reg").Value
            Form_User.TextBox_Login.Text = dataGridView1.SelectedRows(0).Cells("Col_Login").Value
            Form_User.TextBox_Password.Text = dataGridView1.SelectedRows(0).Cells("Col_Password").Value
            Form_User.TextBox_ConfirmPassword.Text = dataGridView1.SelectedRows(0).Cells("Col_Password").Value
            Form_User.TextBox_Description.Text = dataGridView1.SelectedRows(0).Cells("Col_Description").Value
            Form_User.ComboBox_stato.Text = dataGridView1.SelectedRows(0).Cells("Col_Inactive").Value
            Form_User.TextBox_Nome.Text = dataGridView1.SelectedRows(0).Cells("Col_Firstname").Value
            Form_User.TextBox_Cognome.Text = dataGridView1.SelectedRows(0).Cells("Col_Surname").Value
            Form_User.TextBox_Email.Text = dataGridView1.SelectedRows(0).Cells("Col_Email").Value
            Form_User.TextBox_profile.Text = dataGridView1.SelectedRows(0).Cells("Col_Profile").Value
            Form_User.TextBox_cambio_password_login.Text = dataGridView1.SelectedRows(0).Cells("Col_Changepasswordatlogon").Value
            Form_User.TextBox_visualizzazione_default.Text = dataGridView1.SelectedRows(0).Cells("Col_Defaultview").Value
            Form_User.TextBox_ultima_scrittura.Text = dataGridView1.SelectedRows(0).Cells("Col_Lastwritetime").Value

            Form_User.Label15.Text = StringaTesto(3391)

            ' ricopia le credenziali OLD
            old_user = New UserDescription
            ' old_user and new_user are filled with the same values, so any later difference
            ' between them comes from changes made after this point.
            new_user = New UserDescription

            old_user.Label_ExpirationDate = dataGridView1.SelectedRows(0).Cells("Col_Date_reg").Value
            old_user.TextBox_Login = dataGridView1.SelectedRows(0).Cells("Col_Login").Value
            old_user.TextBox_Password = dataGridView1.SelectedRows(0).Cells("Col_Password").Value
            old_user.TextBox_Description = dataGridView1.SelectedRows(0).Cells("Col_Description").Value
            old_user.ComboBox_stato = dataGridView1.SelectedRows(0).Cells("Col_Inactive").Value
            old_user.TextBox_Nome = dataGridView1.SelectedRows(0).Cells("Col_Firstname").Value
            old_user.TextBox_Cognome = dataGridView1.SelectedRows(0).Cells("Col_Surname").Value
            old_user.TextBox_Email = dataGridView1.SelectedRows(0).Cells("Col_Email").Value
            old_user.TextBox_profile = dataGridView1.SelectedRows(0).Cells("Col_Profile").Value

            ' ricopia le credenziali NEW
            new_user.Label_ExpirationDate = dataGridView1.SelectedRows(0).Cells("Col_Date_reg").Value
            new_user.TextBox_Login = dataGridView1.SelectedRows(0).Cells("Col_Login").Value
            new_user.TextBox_Password = dataGridView1.SelectedRows(0).Cells("Col_Password").Value
            new_user.TextBox_Description = dataGridView1.SelectedRows(0).Cells("Col_Description").Value
            new_user.ComboBox_stato = dataGridView1.SelectedRows(0).Cells("Col_Inactive").Value
            new_user.TextBox_Nome = dataGridView1.SelectedRows(0).Cells("Col_Firstname").Value
            new_user.TextBox_Cognome = dataGridView1.SelectedRows(0).Cells("Col_Surname").Value
            new_user.TextBox_Email = dataGridView1.SelectedRows(0).Cells("Col_Email").Value
            new_user.TextBox_profile = dataGridView1.SelectedRows(0).Cells("Col_Profile").Value

            ' If() turns a Nothing password from a failed decryption into an empty string. Replace
            ' then drops the Chr(0) characters left by DecryptText's oversized buffer, so the two
            ' snapshots hold only the real characters; the text boxes filled above still got the
            ' raw cell value.
            old_user.TextBox_Password = If(old_user.TextBox_Password, "").Replace(Chr(0), "")
            new_user.TextBox_Password = If(new_user.TextBox_Password, "").Replace(Chr(0), "")


            ' Enabled only on the modify path.
            Form_User.Button_clock_update.Enabled = True
            Form_User.ShowDialog()
            caricaUtenti()

        End If
    End Sub

    ''' <summary>
    ''' Deletes a user: asks for confirmation, finds the stored row whose id equals the selected
    ''' row's id, writes audit entries, deletes the row and reloads the grid.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button_user_delete.Click, ToolStripMenuItem_delete.Click
        'cancella utente
        If fg_CFR21_part11 = True Then

            fg_verify_Password = -2
            Form_Request_Password.ShowDialog()

            Select Case fg_verify_Password
                Case -2
                    'uscire dalla form
                    Exit Sub
                Case 0
                Case Else
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End If

        If dataGridView1.Rows.Count > 0 Then
            ' Button2 as default makes No the preselected answer.
            Dim risposta As DialogResult = MessageBox.Show(StringaTesto(1944), "HDServer1", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If risposta = DialogResult.Yes Then
                Dim mySQL_db_str As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
                Dim conn As MySqlConnection
                conn = New MySqlConnection(mySQL_db_str)
                ' This connection is used only for the delete command; the table read below opens
                ' its own.
                conn.Open()

                Dim ID_RECORD As String = ""

                Dim dt_InfoUSER As New DataTable
                ' The table is read again, so the delete uses the id as it is stored now. If that
                ' row is already gone, no match is found and nothing is deleted.
                dt_InfoUSER = read_DataBase_InfoUSER_MySQL()

                If dt_InfoUSER.Rows.Count > 0 Then
                    Dim index As Integer = 0

                    For index = 0 To dt_InfoUSER.Rows.Count - 1
                        ' Column 0 is id, and the grid's first cell holds the same id, so both are
                        ' compared as strings, e.g. "17" = "17".
                        If dt_InfoUSER.Rows(index)(0).ToString = dataGridView1.SelectedRows(0).Cells(0).Value.ToString Then
                            ID_RECORD = dt_InfoUSER.Rows(index)(0)

                            'scrive nel audittrail la cancellazione dell'utente

                            Info_Activity.dateActivity = Now
                            ' The first entry, built from texts 3980 and 3985, is written before
                            ' the delete is tried. It carries the login from column 2 as old data
                            ' and "-" as new data.
                            Info_Activity.category = Me.Text & "/" & Label14.Text
                            Info_Activity.remark = StringaTesto(3980) & " " & StringaTesto(3985)
                            Info_Activity.old_data = dt_InfoUSER.Rows(index)(2)
                            Info_Activity.new_data = "-"
                            AddTo_AuditTrail_MySQL_Connect(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

                            Try
                                Dim mySQL_cmd_ As String = ""
                                mySQL_cmd_ += "delete from hd35ap_s.members_rev1 where id = @id;"
                                Dim cmd As MySqlCommand
                                cmd = New MySqlCommand(mySQL_cmd_, conn)
                                ' The id is passed as a parameter rather than joined into the SQL
                                ' text.
                                cmd.Parameters.AddWithValue("@id", ID_RECORD)
                                cmd.ExecuteNonQuery()

                                ' The success entry, text 3986, is written only after
                                ' ExecuteNonQuery returns without an exception.
                                Info_Activity.dateActivity = Now
                                Info_Activity.category = Me.Text & "/" & Label14.Text
                                Info_Activity.remark = StringaTesto(3986)
                                Info_Activity.old_data = dt_InfoUSER.Rows(index)(2)
                                Info_Activity.new_data = "-"
                                AddTo_AuditTrail_MySQL_Connect(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                            Catch ex As Exception
                                ' A failed delete is logged with text 3987 instead, and the error
                                ' itself is not shown to the user.
                                Info_Activity.dateActivity = Now
                                Info_Activity.category = Me.Text & "/" & Label14.Text
                                Info_Activity.remark = StringaTesto(3987)
                                Info_Activity.old_data = dt_InfoUSER.Rows(index)(2)
                                Info_Activity.new_data = "-"
                                AddTo_AuditTrail_MySQL_Connect(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                            End Try
                            ' Reloads the grid and ends the loop at the first match, since id is
                            ' the primary key.
                            caricaUtenti()
                            Exit For
                        End If
                    Next
                End If
                ' Reached whether or not a match was found.
                conn.Dispose()
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which resets statoSetUser.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button_exit.Click
        'esci
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checking recommendations forces all three policy checks on, locks them and their values, and
    ''' loads the defaults set in Load. Unchecking clears the three checks and unlocks them, but
    ''' leaves the values as they were.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles check_cfr_raccomandazioni.CheckedChanged
        If check_cfr_raccomandazioni.Checked Then
            ' Each Checked change here also raises CheckBox1_CheckedChanged, which enables Apply
            ' unless fg_load is set.
            check_psw_scadenza.Checked = True
            check_psw_corretta_tentativi.Checked = True
            check_psw_lunghezza_minima.Checked = True
            check_psw_scadenza.Enabled = False
            check_psw_corretta_tentativi.Enabled = False
            check_psw_lunghezza_minima.Enabled = False
            NumericUpDown_value_psw_scadenza.Enabled = False
            NumericUpDown_value_psw_corretta_tentativi.Enabled = False
            NumericUpDown_value_psw_lunghezza_minima.Enabled = False

            ' Setting NumericUpDown.Value throws when the value lies outside the control's
            ' Minimum–Maximum range, so those ranges must admit 90, 3 and 8.
            NumericUpDown_value_psw_scadenza.Value = durata_password_cfr
            NumericUpDown_value_psw_corretta_tentativi.Value = tentativi_password_cfr
            NumericUpDown_value_psw_lunghezza_minima.Value = lunghezza_min_password_cfr

        Else
            check_psw_scadenza.Checked = False
            check_psw_corretta_tentativi.Checked = False
            check_psw_lunghezza_minima.Checked = False

            check_psw_scadenza.Enabled = True
            check_psw_corretta_tentativi.Enabled = True
            check_psw_lunghezza_minima.Enabled = True
            NumericUpDown_value_psw_scadenza.Enabled = True
            NumericUpDown_value_psw_corretta_tentativi.Enabled = True
            NumericUpDown_value_psw_lunghezza_minima.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Saves the policy settings, after the password check when fg_CFR21_part11 requires it.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button_apply.Click
        'Applica

        If fg_CFR21_part11 = True Then

            fg_verify_Password = -2
            Form_Request_Password.ShowDialog()

            Select Case fg_verify_Password
                Case -2
                    'uscire dalla form
                    Exit Sub
                Case 0
                Case Else
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End If


        Scrivi_database_parametri_cfr21()

    End Sub

    ''' <summary>
    ''' Appends a new cfr21 row instead of updating one, so the table keeps a history and readers
    ''' take the newest row by date_reg. Under fg_CFR21_part11 it then logs each field that differs
    ''' from the Info_CFR21 baseline, and finally updates that baseline.
    ''' </summary>
    Private Sub Scrivi_database_parametri_cfr21()
        If fg_mysql_connected = False Then
            Exit Sub
        End If

        ' Creates the table first so the insert has a target.
        CreoDataBase_InfoCfr21_MySQL()

        Dim mySQL_db_str As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim conn As MySqlConnection
        conn = New MySqlConnection(mySQL_db_str)
        conn.Open()

        Try
            Dim mySQL_cmd_ As String = ""
            Dim data_corrente As Date = Now

            'id date_reg  "20210912181802"
            'check_cfr_raccomandazioni 
            'check_psw_scadenza 
            'value_psw_scadenza 
            'check_psw_corretta_tentativi 
            'value_psw_corretta_tentativi 
            'check_psw_lunghezza_minima 
            'value_psw_lunghezza_minima 
            'check_psw_delay_riutilizzo
            'value_psw_delay_riutilizzo 

            Dim date_reg As String = String.Format("{0:00}", data_corrente.Year) &
                String.Format("{0:00}", data_corrente.Month) &
                String.Format("{0:00}", data_corrente.Day) &
                String.Format("{0:00}", data_corrente.Hour) &
                String.Format("{0:00}", data_corrente.Minute) &
                String.Format("{0:00}", data_corrente.Second)

            ' date_reg above is a 14-digit yyyyMMddHHmmss string. Each part is padded to two
            ' digits, e.g. month 3 becomes "03", while the four-digit year passes through
            ' unchanged. MySQL accepts this digit-only form for a datetime column.
            Dim mySQL_insert_ As String = "INSERT INTO hd35ap_s.cfr21(date_reg,check_cfr_raccomandazioni,check_psw_scadenza,value_psw_scadenza,check_psw_corretta_tentativi,value_psw_corretta_tentativi,check_psw_lunghezza_minima,value_psw_lunghezza_minima,check_psw_delay_riutilizzo,value_psw_delay_riutilizzo"

            mySQL_insert_ += ") VALUES("
            '     id date_reg 
            mySQL_insert_ += "@date_reg,"
            'check_cfr_raccomandazioni 
            If check_cfr_raccomandazioni.Checked = True Then
                ' Checkbox states go into the SQL text as literal 1 or 0, while the date and the
                ' three numeric values are passed as parameters.
                mySQL_insert_ += "1,"
            Else
                mySQL_insert_ += "0,"
            End If

            'check_psw_scadenza 
            If check_psw_scadenza.Checked = True Then
                mySQL_insert_ += "1,"
            Else
                mySQL_insert_ += "0,"
            End If

            'value_psw_scadenza 
            mySQL_insert_ += "@value_psw_scadenza,"

            'check_psw_corretta_tentativi 
            If check_psw_corretta_tentativi.Checked = True Then
                mySQL_insert_ += "1,"
            Else
                mySQL_insert_ += "0,"
            End If

            'value_psw_corretta_tentativi 
            mySQL_insert_ += "@value_psw_corretta_tentativi,"

            'check_psw_lunghezza_minima 
            If check_psw_lunghezza_minima.Checked = True Then
                mySQL_insert_ += "1,"
            Else
                mySQL_insert_ += "0,"
            End If

            'value_psw_lunghezza_minima 
            mySQL_insert_ += "@value_psw_lunghezza_minima,"

            'check_psw_delay_riutilizzo
            mySQL_insert_ += "0,"
            'value_psw_delay_riutilizzo 
            mySQL_insert_ += "180"
            ' The reuse-delay fields are written as 0 and 180 on every save; no control on this
            ' form sets them.
            mySQL_insert_ += ");"


            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(mySQL_insert_, conn)
            cmd.Parameters.AddWithValue("@date_reg", date_reg)
            ' NumericUpDown.Value is a Decimal, and the int columns receive it through the
            ' parameter.
            cmd.Parameters.AddWithValue("@value_psw_scadenza", NumericUpDown_value_psw_scadenza.Value)
            cmd.Parameters.AddWithValue("@value_psw_corretta_tentativi", NumericUpDown_value_psw_corretta_tentativi.Value)
            cmd.Parameters.AddWithValue("@value_psw_lunghezza_minima", NumericUpDown_value_psw_lunghezza_minima.Value)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' On failure the connection is disposed and the error is shown. The method returns
            ' before Apply is disabled and before Info_CFR21 changes, so the user can retry and
            ' the baseline still matches the last saved row.
            conn.Dispose()
            MessageBox.Show(ex.Message, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        conn.Dispose()
        ' Disabled after a successful write; the next checkbox change enables it again.
        Button_apply.Enabled = False

        If fg_CFR21_part11 = True Then


            ' Two parallel strings collect the old and the new values, one segment per field whose
            ' form value differs from Info_CFR21; unchanged fields add nothing.
            Dim logStrOld As String = ""
            Dim logStr_OLD_NEW As String = ""

            ' A Boolean segment is the field's text (3977 here), "=", then text 3970 for True or
            ' 3971 for False, and ends with ";".
            If Info_CFR21.check_cfr_raccomandazioni <> check_cfr_raccomandazioni.Checked Then
                logStrOld = StringaTesto(3977)
                logStr_OLD_NEW = StringaTesto(3977)
                If Info_CFR21.check_cfr_raccomandazioni = True Then
                    logStrOld += "=" & StringaTesto(3970)
                Else
                    logStrOld += "=" & StringaTesto(3971)
                End If
                If check_cfr_raccomandazioni.Checked = True Then
                    logStr_OLD_NEW += "=" & StringaTesto(3970)
                Else
                    logStr_OLD_NEW += "=" & StringaTesto(3971)
                End If
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            If Info_CFR21.check_psw_corretta_tentativi <> check_psw_corretta_tentativi.Checked Then
                logStrOld += StringaTesto(3972)
                logStr_OLD_NEW += StringaTesto(3972)
                If Info_CFR21.check_psw_corretta_tentativi = True Then
                    logStrOld += "=" & StringaTesto(3970)
                Else
                    logStrOld += "=" & StringaTesto(3971)
                End If

                If check_psw_corretta_tentativi.Checked = True Then
                    logStr_OLD_NEW += "=" & StringaTesto(3970)
                Else
                    logStr_OLD_NEW += "=" & StringaTesto(3971)
                End If
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            ' CDec lets the stored integer be compared with the Decimal control value. The segment
            ' is text 3973, the number between spaces, then text 3974 and ";". Going from 3 to 5
            ' attempts, the old string gets " 3 " and the new one gets " 5 " between the same two
            ' texts.
            If CDec(Info_CFR21.value_psw_corretta_tentativi) <> NumericUpDown_value_psw_corretta_tentativi.Value Then
                logStrOld += StringaTesto(3973)
                logStrOld += " " & Info_CFR21.value_psw_corretta_tentativi.ToString & " "
                logStrOld += StringaTesto(3974)
                logStr_OLD_NEW += StringaTesto(3973)
                logStr_OLD_NEW += " " & NumericUpDown_value_psw_corretta_tentativi.Value.ToString & " "
                logStr_OLD_NEW += StringaTesto(3974)
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            If Info_CFR21.check_psw_lunghezza_minima <> check_psw_lunghezza_minima.Checked Then
                logStrOld += StringaTesto(3975)
                logStr_OLD_NEW += StringaTesto(3975)
                If Info_CFR21.check_psw_lunghezza_minima = True Then
                    logStrOld += "=" & StringaTesto(3970)
                Else
                    logStrOld += "=" & StringaTesto(3971)
                End If
                If check_psw_lunghezza_minima.Checked = True Then
                    logStr_OLD_NEW += "=" & StringaTesto(3970)
                Else
                    logStr_OLD_NEW += "=" & StringaTesto(3971)
                End If
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            ' Minimum length uses a different form, text 3978 then "=" and the value, e.g. "=8;"
            ' in the old string and "=10;" in the new one.
            If CDec(Info_CFR21.value_psw_lunghezza_minima) <> NumericUpDown_value_psw_lunghezza_minima.Value Then
                logStrOld += StringaTesto(3978) & "="
                logStrOld += Info_CFR21.value_psw_lunghezza_minima.ToString
                logStr_OLD_NEW += StringaTesto(3978) & "="
                logStr_OLD_NEW += NumericUpDown_value_psw_lunghezza_minima.Value.ToString
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            If Info_CFR21.check_psw_scadenza <> check_psw_scadenza.Checked Then
                logStrOld += StringaTesto(3976)
                logStr_OLD_NEW += StringaTesto(3976)
                If Info_CFR21.check_psw_scadenza = True Then
                    logStrOld += "=" & StringaTesto(3970)
                Else
                    logStrOld += "=" & StringaTesto(3971)
                End If
                If check_psw_scadenza.Checked = True Then
                    logStr_OLD_NEW += "=" & StringaTesto(3970)
                Else
                    logStr_OLD_NEW += "=" & StringaTesto(3971)
                End If
                logStrOld += ";"
                logStr_OLD_NEW += ";"
            End If

            ' The expiry-value segment ends with text 1953 and gets no ";", being the last one
            ' built.
            If CDec(Info_CFR21.value_psw_scadenza) <> NumericUpDown_value_psw_scadenza.Value Then
                logStrOld += StringaTesto(3979)
                logStrOld += " " & Info_CFR21.value_psw_scadenza.ToString & " "
                logStrOld += StringaTesto(1953)
                logStr_OLD_NEW += StringaTesto(3979)
                logStr_OLD_NEW += " " & NumericUpDown_value_psw_scadenza.Value.ToString & " "
                logStr_OLD_NEW += StringaTesto(1953)
            End If

            ' An audit entry is written only if at least one field changed. Its category uses
            ' Label13, while the delete entries use Label14.
            If logStrOld <> "" Or logStr_OLD_NEW <> "" Then
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label13.Text
                Info_Activity.remark = ""
                Info_Activity.old_data = logStrOld
                Info_Activity.new_data = logStr_OLD_NEW
                AddTo_AuditTrail_MySQL_Connect(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
            End If

        End If

        ' The baseline is updated after every successful write, whether or not logging is on, so
        ' the next Apply compares against what was just saved. CInt rounds the Decimal control
        ' values.
        Info_CFR21.check_cfr_raccomandazioni = check_cfr_raccomandazioni.Checked
        Info_CFR21.check_psw_scadenza = check_psw_scadenza.Checked
        Info_CFR21.value_psw_scadenza = CInt(NumericUpDown_value_psw_scadenza.Value)
        Info_CFR21.check_psw_corretta_tentativi = check_psw_corretta_tentativi.Checked
        Info_CFR21.value_psw_corretta_tentativi = CInt(NumericUpDown_value_psw_corretta_tentativi.Value)
        Info_CFR21.check_psw_lunghezza_minima = check_psw_lunghezza_minima.Checked
        Info_CFR21.value_psw_lunghezza_minima = CInt(NumericUpDown_value_psw_lunghezza_minima.Value)

    End Sub

    ''' <summary>
    ''' Reads the newest cfr21 row into Info_CFR21 and the controls. With no connection or no stored
    ''' row, the controls keep their current state and Info_CFR21 is left untouched.
    ''' </summary>
    Private Sub Leggi_database_parametri_cfr21()

        Dim dataTable_cfr21 As New DataTable

        If fg_mysql_connected = False Then
            Exit Sub
        End If

        ' Creating the table first means the first run reads an empty table instead of failing on
        ' a missing one.
        CreoDataBase_InfoCfr21_MySQL()
        dataTable_cfr21 = LeggoDataBase_InfoCfr21_MySQL()

        '0 id	
        '1 date_reg	
        '2 check_cfr_raccomandazioni	
        '3 check_psw_scadenza	
        '4 value_psw_scadenza	
        '5 check_psw_corretta_tentativi	
        '6 value_psw_corretta_tentativi	
        '7 check_psw_lunghezza_minima	
        '8 value_psw_lunghezza_minima	
        '9 check_psw_delay_riutilizzo	
        '10 value_psw_delay_riutilizzo	


        If dataTable_cfr21.Rows.Count > 0 Then
            ' The query returns at most one row (limit 1), so index is 0 whenever a row exists.
            Dim index As Integer = dataTable_cfr21.Rows.Count - 1

            Info_CFR21.check_cfr_raccomandazioni = False
            ' A flag becomes True only when the stored value equals 1; any other value leaves it
            ' False.
            If dataTable_cfr21.Rows(index)(2) = 1 Then Info_CFR21.check_cfr_raccomandazioni = True
            ' Recommendations must be set first. Its handler overwrites the three checks and
            ' values with the defaults, and the lines that follow replace them with the stored
            ' ones. Reversing the order would leave the defaults on screen whenever
            ' recommendations are stored as on.
            check_cfr_raccomandazioni.Checked = Info_CFR21.check_cfr_raccomandazioni

            Info_CFR21.check_psw_scadenza = False
            If dataTable_cfr21.Rows(index)(3) = 1 Then Info_CFR21.check_psw_scadenza = True

            ' The stored int goes to Info_CFR21 and, through CDec, to the control. A value outside
            ' the control's range throws when it is assigned.
            Info_CFR21.value_psw_scadenza = CInt(dataTable_cfr21.Rows(index)(4))
            check_psw_scadenza.Checked = Info_CFR21.check_psw_scadenza

            NumericUpDown_value_psw_scadenza.Value = CDec(Info_CFR21.value_psw_scadenza)

            Info_CFR21.check_psw_corretta_tentativi = False
            If dataTable_cfr21.Rows(index)(5) = 1 Then Info_CFR21.check_psw_corretta_tentativi = True

            Info_CFR21.value_psw_corretta_tentativi = CInt(dataTable_cfr21.Rows(index)(6))
            check_psw_corretta_tentativi.Checked = Info_CFR21.check_psw_corretta_tentativi

            NumericUpDown_value_psw_corretta_tentativi.Value = CDec(Info_CFR21.value_psw_corretta_tentativi)

            Info_CFR21.check_psw_lunghezza_minima = False
            If dataTable_cfr21.Rows(index)(7) = 1 Then Info_CFR21.check_psw_lunghezza_minima = True

            Info_CFR21.value_psw_lunghezza_minima = CInt(dataTable_cfr21.Rows(index)(8))
            check_psw_lunghezza_minima.Checked = Info_CFR21.check_psw_lunghezza_minima

            NumericUpDown_value_psw_lunghezza_minima.Value = CDec(Info_CFR21.value_psw_lunghezza_minima)

            Info_CFR21.check_psw_delay_riutilizzo = False
            If dataTable_cfr21.Rows(index)(9) = 1 Then Info_CFR21.check_psw_delay_riutilizzo = True
            ' The reuse-delay fields are loaded only into Info_CFR21; no control on this form
            ' shows them.
            Info_CFR21.value_psw_delay_riutilizzo = dataTable_cfr21.Rows(index)(10)

        End If

        ' Disabled at the end because, on a reload with fg_load False, the Checked changes above
        ' will have enabled Apply.
        Button_apply.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates cfr21 when it is missing, the same way members_rev1 is created, with bit columns for
    ''' the flags and int columns for the values. Connection failures propagate, and creation errors
    ''' are swallowed.
    ''' </summary>
    Private Sub CreoDataBase_InfoCfr21_MySQL()
        'Crea la tabella cfr21 se non esiste
        Dim mySQL_db_str As String

        If fg_mysql_connected = False Then
            Exit Sub
        End If

        mySQL_db_str = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        'uso un database a se, hd35ap_s
        Dim conn As MySqlConnection
        conn = New MySqlConnection(mySQL_db_str)
        conn.Open()

        Try
            Dim str_db As String = "hd35ap_s"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand("create database if not exists " & str_db & ";", conn)
            cmd.ExecuteNonQuery()

            cmd = New MySqlCommand("use " & str_db & ";", conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            conn.Dispose()
            Exit Sub
        End Try

        Try
            Dim mySQL_cmd_ As String = ""

            mySQL_cmd_ += "create table if not exists hd35ap_s.cfr21 (" & Chr(13) & Chr(10)
            mySQL_cmd_ += "id int not null auto_increment," & Chr(13) & Chr(10)
            mySQL_cmd_ += "date_reg datetime," & Chr(13) & Chr(10)
            mySQL_cmd_ += "check_cfr_raccomandazioni bit," & Chr(13) & Chr(10)
            mySQL_cmd_ += "check_psw_scadenza bit," & Chr(13) & Chr(10)
            mySQL_cmd_ += "value_psw_scadenza int," & Chr(13) & Chr(10)
            mySQL_cmd_ += "check_psw_corretta_tentativi bit," & Chr(13) & Chr(10)
            mySQL_cmd_ += "value_psw_corretta_tentativi int," & Chr(13) & Chr(10)
            mySQL_cmd_ += "check_psw_lunghezza_minima bit," & Chr(13) & Chr(10)
            mySQL_cmd_ += "value_psw_lunghezza_minima int," & Chr(13) & Chr(10)
            mySQL_cmd_ += "check_psw_delay_riutilizzo bit," & Chr(13) & Chr(10)
            mySQL_cmd_ += "value_psw_delay_riutilizzo int," & Chr(13) & Chr(10)
            mySQL_cmd_ += "primary key (id)) " & Chr(13) & Chr(10)
            mySQL_cmd_ += ";"

            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(mySQL_cmd_, conn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        conn.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the newest cfr21 row by date_reg. The table is empty when there is no connection or
    ''' when a MySqlException is raised.
    ''' </summary>
    Private Function LeggoDataBase_InfoCfr21_MySQL() As DataTable
        'Legge i parametri dalla tabella cfr21
        Dim dataTable_cfr21 As New DataTable

        If fg_mysql_connected = False Then
            Return dataTable_cfr21
        End If

        Dim mySQL_db_str As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)

        Dim conn As MySqlConnection
        conn = New MySqlConnection(mySQL_db_str)
        conn.Open()

        Try
            ' Ordering by date_reg desc with limit 1 picks the latest saved settings among the
            ' appended rows. Two rows saved in the same second tie, and the query does not fix
            ' which one is returned.
            Dim cmdStr As String = "select * from hd35ap_s.cfr21 order by date_reg desc limit 1"
            Dim cmd As New MySqlDataAdapter(cmdStr, conn)
            Dim cb As New MySqlCommandBuilder(cmd)
            cmd.Fill(dataTable_cfr21)
        Catch myerror As MySqlException
        End Try

        conn.Dispose()
        Return dataTable_cfr21

    End Function

    ''' <summary>
    ''' Shared handler for the four policy checkboxes; check_cfr_raccomandazioni also raises
    ''' CheckBox5_CheckedChanged. It only enables Apply. NumericUpDown changes are not wired here,
    ''' so changing only a value does not enable Apply.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles check_psw_scadenza.CheckedChanged, check_psw_corretta_tentativi.CheckedChanged, check_psw_lunghezza_minima.CheckedChanged, check_cfr_raccomandazioni.CheckedChanged

        ' Changes made while loading are ignored.
        If fg_load = True Then
            Exit Sub
        End If

        Button_apply.Enabled = True

    End Sub

    ''' <summary>
    ''' Opens Form_privileges after the same password check; the handler does nothing while fg_load
    ''' is set.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button_privileges.Click, ToolStripMenuItem_privileges.Click
        If fg_load = True Then
            Exit Sub
        End If

        If fg_CFR21_part11 = True Then

            fg_verify_Password = -2
            Form_Request_Password.ShowDialog()

            Select Case fg_verify_Password
                Case -2
                    'uscire dalla form
                    Exit Sub
                Case 0
                Case Else
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End If
        Form_privileges.ShowDialog()
        ' Reset to False once the dialog closes, whatever happened inside it.
        fg_on_cfr = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button_reload.Click
        ' Reads the stored settings again, replacing unsaved edits in the controls and refreshing
        ' Info_CFR21.
        Leggi_database_parametri_cfr21()
    End Sub
End Class
