''' <summary>
''' Edits which of 21 numbered options are enabled for the administrator, superuser and user roles,
''' shown as three checkbox columns of one grid and stored in MySQL. On load the grid is built, the
''' newest saved row of each role's table is read into dt_admin, dt_superuser and dt_user, and that
''' row is copied into the grid. A role with no saved row gets its built-in defaults, which are
''' saved at once. Saving compares each role column with its loaded row, appends a new timestamped
''' row only for roles that differ, then reloads all three roles. The flags fg_admin, fg_superuser
''' and fg_user carry the comparison result from Verifico_cambiamenti to Salva_abilitazioni_database
''' and are cleared after each save.
''' </summary>
Public Class Form_privileges

	''' <summary>
	''' One flag per role, set by Verifico_cambiamenti when that role's column differs from its
	''' loaded row or the role has no row yet. Only a set flag makes a save insert a row for that
	''' role.
	''' </summary>
	Private fg_admin As Boolean
	Private fg_superuser As Boolean
	Private fg_user As Boolean

	''' <summary>
	''' Cells are addressed by index everywhere, so column order matters: 0 number, 1 description, 2
	''' administrator, 3 superuser, 4 user. The load handler replaces these instances with new ones.
	''' </summary>
	Dim Col_Id As New DataGridViewTextBoxColumn
	Dim Col_Text As New DataGridViewTextBoxColumn
	Dim Col_Enabled_Administrator As New DataGridViewCheckBoxColumn
	Dim Col_Enabled_Superuser As New DataGridViewCheckBoxColumn
	Dim Col_Enabled_User As New DataGridViewCheckBoxColumn

	Private fg_load As Boolean
	Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
		Me.Close()
	End Sub

	''' <summary>
	''' The defaults and select-all buttons change only the grid, so nothing reaches the database
	''' until this runs.
	''' </summary>
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Aggiorna_privilegi_utenti()
	End Sub

	''' <summary>
	''' The compare must come first because it sets the flags that decide which tables get a row.
	''' Leggi_abilitazioni_database also calls this to persist defaults, so a read can run again
	''' nested inside itself.
	''' </summary>
	Private Sub Aggiorna_privilegi_utenti()
		Verifico_cambiamenti()

		' When the save fails (not connected, database step failed or an insert threw), the grid
		' keeps the edits and nothing is reloaded.
		If Salva_abilitazioni_database() Then
			' The confirmation shows only if at least one role was written; a save with no
			' differences still returns True but stays silent.
			If fg_admin Or fg_superuser Or fg_user Then MessageBox.Show(Dizionario.StringaTesto(3445), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
			' New tables are needed because Fill adds rows to a table that already has some, so
			' Rows(0) would still be the old row.
			dt_admin = New DataTable
			dt_superuser = New DataTable
			dt_user = New DataTable
			If Leggi_abilitazioni_database() Then Load_datagridview()
		End If

		' Flags are cleared whether or not the save succeeded.
		fg_admin = False
		fg_superuser = False
		fg_user = False

	End Sub

	''' <summary>
	''' Grid row ind maps to data column ind + 2 because the first two columns are id and date_reg,
	''' so grid row 0 compares with n01. The scan for each role stops at its first difference.
	''' </summary>
	Private Sub Verifico_cambiamenti()
		fg_admin = False
		fg_superuser = False
		fg_user = False
		Dim pg_check As Integer = 0

		' An empty table means the role was never saved, so it always counts as changed.
		If dt_admin.Rows.Count = 0 Then
			fg_admin = True
		Else
			pg_check = 0
			For ind As Integer = 0 To dataGridView1.Rows.Count - 1
				' An unchecked or never-set cell counts as 0.
				If dataGridView1.Rows(ind).Cells(2).Value = True Then
					pg_check = 1
				Else
					pg_check = 0
				End If
				' The loop assumes the grid has no more rows than the 21 bit columns after
				' date_reg.
				If pg_check <> dt_admin.Rows(0)(ind + 2) Then
					fg_admin = True
					Exit For
				End If
			Next
		End If

		' Same check for the superuser column 3.
		If dt_superuser.Rows.Count = 0 Then
			fg_superuser = True
		Else
			pg_check = 0
			For ind As Integer = 0 To dataGridView1.Rows.Count - 1
				If dataGridView1.Rows(ind).Cells(3).Value = True Then
					pg_check = 1
				Else
					pg_check = 0
				End If
				If pg_check <> dt_superuser.Rows(0)(ind + 2) Then
					fg_superuser = True
					Exit For
				End If
			Next
		End If

		' Same check for the user column 4.
		If dt_user.Rows.Count = 0 Then
			fg_user = True
		Else
			pg_check = 0
			For ind As Integer = 0 To dataGridView1.Rows.Count - 1
				If dataGridView1.Rows(ind).Cells(4).Value = True Then
					pg_check = 1
				Else
					pg_check = 0
				End If
				If pg_check <> dt_user.Rows(0)(ind + 2) Then
					fg_user = True
					Exit For
				End If
			Next
		End If

	End Sub

	''' <summary>
	''' Creates the tables if needed and reads the newest row per role into dt_admin, dt_superuser
	''' and dt_user. Returns False when MySQL is not connected, the schema step fails or a role
	''' still has no saved row after its defaults were saved.
	''' </summary>
	Private Function Leggi_abilitazioni_database() As Boolean
		' When this returns False, the load handler skips Load_datagridview, so the role columns
		' keep whatever the read left.
		If fg_mysql_connected = False Then Return False
		If creoDataBase_abilitazioni_MySQL() = False Then Return False

		' The connection string names no database, so every statement qualifies its tables with
		' hd35ap_s.
		Dim connstring As String = ""
		connstring = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True",
			 Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
		Dim conn As New MySql.Data.MySqlClient.MySqlConnection(connstring)
		conn.Open()

		Try
			Dim s_field As String = ""

			' Column layout shared by all three tables: id and date_reg, then n01 to n21, one bit
			' per grid row. Reading depends on this order, since field ind + 2 holds grid row ind.
			s_field &= "id int not null auto_increment," & vbCrLf
			s_field &= "date_reg datetime," & vbCrLf

			s_field &= "n01 bit," & vbCrLf
			s_field &= "n02 bit," & vbCrLf
			s_field &= "n03 bit," & vbCrLf

			s_field &= "n04 bit," & vbCrLf
			s_field &= "n05 bit," & vbCrLf
			s_field &= "n06 bit," & vbCrLf

			s_field &= "n07 bit," & vbCrLf
			s_field &= "n08 bit," & vbCrLf
			s_field &= "n09 bit," & vbCrLf

			s_field &= "n10 bit," & vbCrLf
			s_field &= "n11 bit," & vbCrLf
			s_field &= "n12 bit," & vbCrLf

			s_field &= "n13 bit," & vbCrLf
			s_field &= "n14 bit," & vbCrLf
			s_field &= "n15 bit," & vbCrLf

			s_field &= "n16 bit," & vbCrLf
			s_field &= "n17 bit," & vbCrLf
			s_field &= "n18 bit," & vbCrLf

			s_field &= "n19 bit," & vbCrLf
			s_field &= "n20 bit," & vbCrLf
			s_field &= "n21 bit," & vbCrLf

			s_field &= "primary key (id)) " & vbCrLf
			s_field &= ";"

			Dim s_comando As String = ""
			' create table if not exists leaves existing tables and their rows untouched.
			s_comando = "create table if not exists hd35ap_s.cfr21_en_admin (" & vbCrLf
			Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd1.ExecuteNonQuery()

			s_comando = "create table if not exists hd35ap_s.cfr21_en_superuser (" & vbCrLf
			Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd2.ExecuteNonQuery()

			s_comando = "create table if not exists hd35ap_s.cfr21_en_user (" & vbCrLf
			Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd3.ExecuteNonQuery()

		Catch ex As Exception
			' Schema errors close the connection and propagate to the caller instead of returning
			' False.
			conn.Dispose()
			Throw
		End Try

		Try
			' Set when any role had no saved row and received defaults in the grid.
			Dim fg_set_default As Boolean = False
			Dim dataA1 As MySql.Data.MySqlClient.MySqlDataAdapter
			Dim commandBuilderA1 As MySql.Data.MySqlClient.MySqlCommandBuilder
			' Only the newest row by date_reg counts, with id deciding between rows of the same
			' second. Saves only ever append rows, so older rows remain in the table.
			dataA1 = New MySql.Data.MySqlClient.MySqlDataAdapter("select * from hd35ap_s.cfr21_en_admin order by date_reg desc, id desc limit 1", conn)
			commandBuilderA1 = New MySql.Data.MySqlClient.MySqlCommandBuilder(dataA1)
			dataA1.Fill(dt_admin)
			If dt_admin.Rows.Count = 0 Then
				' Index 2 writes the administrator defaults into column 2; the table itself stays
				' empty until those defaults are saved below.
				Set_default_opzioni(2)
				fg_set_default = True
			Else
				Carica_colonna(dt_admin, 2)
			End If

			Dim dataA2 As MySql.Data.MySqlClient.MySqlDataAdapter
			Dim commandBuilderA2 As MySql.Data.MySqlClient.MySqlCommandBuilder
			dataA2 = New MySql.Data.MySqlClient.MySqlDataAdapter("select * from hd35ap_s.cfr21_en_superuser order by date_reg desc, id desc limit 1", conn)
			commandBuilderA2 = New MySql.Data.MySqlClient.MySqlCommandBuilder(dataA2)
			dataA2.Fill(dt_superuser)
			If dt_superuser.Rows.Count = 0 Then
				' Index 1 writes the superuser defaults into column 3.
				Set_default_opzioni(1)
				fg_set_default = True
			Else
				Carica_colonna(dt_superuser, 3)
			End If

			Dim dataU As MySql.Data.MySqlClient.MySqlDataAdapter
			Dim commandBuilderU As MySql.Data.MySqlClient.MySqlCommandBuilder
			dataU = New MySql.Data.MySqlClient.MySqlDataAdapter("select * from hd35ap_s.cfr21_en_user order by date_reg desc, id desc limit 1", conn)
			commandBuilderU = New MySql.Data.MySqlClient.MySqlCommandBuilder(dataU)
			dataU.Fill(dt_user)
			If dt_user.Rows.Count = 0 Then
				' Index 0 writes the user defaults into column 4.
				Set_default_opzioni(0)
				fg_set_default = True
			Else
				Carica_colonna(dt_user, 4)
			End If

			' Saving the defaults re-enters this function through Aggiorna_privilegi_utenti, which
			' replaces the three tables with freshly read ones. This outer connection stays open
			' meanwhile, and the nested call opens its own.
			If fg_set_default Then Aggiorna_privilegi_utenti()
			' Checks the tables as they stand after any nested reload, so False here means a role
			' still has no row, for example when the default insert failed.
			If dt_admin.Rows.Count = 0 OrElse dt_superuser.Rows.Count = 0 OrElse dt_user.Rows.Count = 0 Then Return False

		Finally
			' Runs on every exit, including the early Return False and exceptions from Fill.
			conn.Dispose()
		End Try
		Return True

	End Function

	''' <summary>
	''' Requires all three tables to hold at least one row, since Carica_colonna reads Rows(0).
	''' </summary>
	Private Sub Load_datagridview()
		Carica_colonna(dt_admin, 2)
		Carica_colonna(dt_superuser, 3)
		Carica_colonna(dt_user, 4)

	End Sub

	Private Sub Carica_colonna(dt As DataTable, i_col As Integer)
		' Copies the newest saved row of one role into its grid column.
		For ind As Integer = 0 To 20
			' Field ind + 2 is the bit for grid row ind; a stored 1 checks the box and 0 clears
			' it. The loop is fixed at 21 rows, matching n01 to n21.
			If dt.Rows(0)(ind + 2) = 1 Then
				dataGridView1.Rows(ind).Cells(i_col).Value = True
			Else
				dataGridView1.Rows(ind).Cells(i_col).Value = False
			End If
		Next
	End Sub

	''' <summary>
	''' Appends one row per flagged role holding the current checkbox states. Earlier rows are kept,
	''' so each table holds a history and reading takes the newest. Returns False when not
	''' connected, the database step fails or any insert throws; roles inserted before the failing
	''' one stay saved.
	''' </summary>
	Private Function Salva_abilitazioni_database() As Boolean
		If fg_mysql_connected = False Then Return False
		If creoDataBase_abilitazioni_MySQL() = False Then Return False

		Dim connstring As String = ""
		connstring = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True",
			 Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
		Dim conn As New MySql.Data.MySqlClient.MySqlConnection(connstring)
		conn.Open()

		' Unlike the read path, errors creating tables here are ignored and the inserts are still
		' tried.
		Try
			Dim s_field As String = ""

			s_field &= "id int not null auto_increment," & vbCrLf
			s_field &= "date_reg datetime," & vbCrLf

			s_field &= "n01 bit," & vbCrLf
			s_field &= "n02 bit," & vbCrLf
			s_field &= "n03 bit," & vbCrLf

			s_field &= "n04 bit," & vbCrLf
			s_field &= "n05 bit," & vbCrLf
			s_field &= "n06 bit," & vbCrLf

			s_field &= "n07 bit," & vbCrLf
			s_field &= "n08 bit," & vbCrLf
			s_field &= "n09 bit," & vbCrLf

			s_field &= "n10 bit," & vbCrLf
			s_field &= "n11 bit," & vbCrLf
			s_field &= "n12 bit," & vbCrLf

			s_field &= "n13 bit," & vbCrLf
			s_field &= "n14 bit," & vbCrLf
			s_field &= "n15 bit," & vbCrLf

			s_field &= "n16 bit," & vbCrLf
			s_field &= "n17 bit," & vbCrLf
			s_field &= "n18 bit," & vbCrLf

			s_field &= "n19 bit," & vbCrLf
			s_field &= "n20 bit," & vbCrLf
			s_field &= "n21 bit," & vbCrLf

			s_field &= "primary key (id)) " & vbCrLf
			s_field &= ";"

			Dim s_comando As String = ""
			s_comando = "create table if not exists hd35ap_s.cfr21_en_admin (" & vbCrLf
			Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd1.ExecuteNonQuery()

			s_comando = "create table if not exists hd35ap_s.cfr21_en_superuser (" & vbCrLf
			Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd2.ExecuteNonQuery()

			s_comando = "create table if not exists hd35ap_s.cfr21_en_user (" & vbCrLf
			Dim cmd3 As New MySql.Data.MySqlClient.MySqlCommand(s_comando & s_field, conn)
			cmd3.ExecuteNonQuery()


		Catch ex As Exception
		End Try

		Try
			Dim query As String = ""

			Dim data As Date = Now
			' Digits only: four-digit year, then two-digit month, day, hour, minute and second, so
			' 9:05:07 ends in 090507. Precision is one second, so two saves in the same second
			' share a date_reg and the read orders them by id.
			Dim dt As String = Format(data.Year, "00") & Format(data.Month, "00") & Format(data.Day, "00") & Format(data.Hour, "00") & Format(data.Minute, "00") & Format(data.Second, "00")

			Dim inserisci_admin As String = "insert into hd35ap_s.cfr21_en_admin("
			Dim inserisci_superuser As String = "insert into hd35ap_s.cfr21_en_superuser("
			Dim inserisci_user As String = "insert into hd35ap_s.cfr21_en_user("

			Dim intestaz_dati As String = ""
			' One column list serves all three inserts; id is left to auto_increment.
			intestaz_dati = "date_reg,n01,n02,n03,n04,n05,n06,n07,n08,n09,n10," &
									"n11,n12,n13,n14,n15,n16,n17,n18,n19,n20,n21) values("

			Dim dati As String = ""
			Dim ind As Integer

			' Only roles marked changed get a row; with no flag set no statement runs and the
			' function still returns True.
			If fg_admin Then
				ind = 2
				dati = "'" & dt & "',"
				' Builds 21 comma-separated 0/1 literals after the quoted timestamp; the last one
				' closes the values list, as in ...,1,0,1);
				For i As Integer = 0 To 20
					If dataGridView1.Rows(i).Cells(ind).Value = True Then
						dati &= "1"
					Else
						dati &= "0"
					End If
					If i < 20 Then
						dati &= ","
					Else
						dati &= ");"
					End If
				Next
				query = inserisci_admin & intestaz_dati & dati
				Dim cmd_a As New MySql.Data.MySqlClient.MySqlCommand(query, conn)
				cmd_a.ExecuteNonQuery()
			End If

			If fg_superuser Then
				ind = 3
				dati = "'" & dt & "',"
				For i As Integer = 0 To 20
					' Same construction from the superuser column 3.
					If dataGridView1.Rows(i).Cells(ind).Value = True Then
						dati &= "1"
					Else
						dati &= "0"
					End If
					If i < 20 Then
						dati &= ","
					Else
						dati &= ");"
					End If
				Next
				query = inserisci_superuser & intestaz_dati & dati
				Dim cmd_s As New MySql.Data.MySqlClient.MySqlCommand(query, conn)
				cmd_s.ExecuteNonQuery()
			End If

			If fg_user Then
				ind = 4
				dati = "'" & dt & "',"
				For i As Integer = 0 To 20
					' Same construction from the user column 4.
					If dataGridView1.Rows(i).Cells(ind).Value = True Then
						dati &= "1"
					Else
						dati &= "0"
					End If
					If i < 20 Then
						dati &= ","
					Else
						dati &= ");"
					End If
				Next
				query = inserisci_user & intestaz_dati & dati
				Dim cmd_u As New MySql.Data.MySqlClient.MySqlCommand(query, conn)
				cmd_u.ExecuteNonQuery()
			End If

		Catch ex As Exception

			conn.Dispose()
			' Any failure returns False, so Aggiorna_privilegi_utenti skips the message and the
			' reload.
			Return False
		End Try

		conn.Dispose()
		Return True

	End Function

	''' <summary>
	''' Makes sure the hd35ap_s database exists, using its own short-lived connection. The use
	''' statement affects only this connection, which is why the other methods name tables as
	''' hd35ap_s.table. Returns False when not connected or either statement throws.
	''' </summary>
	Private Function creoDataBase_abilitazioni_MySQL() As Boolean
		If fg_mysql_connected = False Then Return False
		Dim connstring As String = ""
		connstring = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True",
			 Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
		Dim conn As New MySql.Data.MySqlClient.MySqlConnection(connstring)
		conn.Open()

		Try
			Dim create_db As String = "hd35ap_s"
			Dim cmd As New MySql.Data.MySqlClient.MySqlCommand("create database if not exists " & create_db & ";", conn)
			cmd.ExecuteNonQuery()
			cmd = New MySql.Data.MySqlClient.MySqlCommand("use " & create_db & ";", conn)
			cmd.ExecuteNonQuery()

		Catch ex As Exception
			conn.Dispose()
			Return False
		End Try

		conn.Dispose()
		Return True

	End Function

	''' <summary>
	''' Builds the grid from scratch on each load, then fills the role columns from the database.
	''' </summary>
	Private Sub Form_privileges_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		fg_load = True
		dt_admin = New DataTable
		dt_superuser = New DataTable
		dt_user = New DataTable

		' Clearing first keeps designer columns or earlier rows from shifting the fixed indexes 0
		' to 4.
		dataGridView1.Rows.Clear()
		dataGridView1.Columns.Clear()
		Col_Id = New DataGridViewTextBoxColumn
		dataGridView1.Columns.AddRange(New DataGridViewColumn() {Col_Id})
		Col_Id.HeaderText = ""
		Col_Id.Name = "Col_Id"

		Col_Text = New DataGridViewTextBoxColumn
		dataGridView1.Columns.AddRange(New DataGridViewColumn() {Col_Text})
		Col_Text.HeaderText = Dizionario.StringaTesto(3405)
		Col_Text.Name = "Col_Text"

		Col_Enabled_Administrator = New DataGridViewCheckBoxColumn
		dataGridView1.Columns.AddRange(New DataGridViewColumn() {Col_Enabled_Administrator})
		Col_Enabled_Administrator.HeaderText = Dizionario.StringaTesto(3402)
		Col_Enabled_Administrator.Name = "Col_Enabled_Administrator"

		Col_Enabled_Superuser = New DataGridViewCheckBoxColumn
		dataGridView1.Columns.AddRange(New DataGridViewColumn() {Col_Enabled_Superuser})
		Col_Enabled_Superuser.HeaderText = Dizionario.StringaTesto(3403)
		Col_Enabled_Superuser.Name = "Col_Enabled_Superuser"
		Col_Enabled_User = New DataGridViewCheckBoxColumn
		dataGridView1.Columns.AddRange(New DataGridViewColumn() {Col_Enabled_User})
		Col_Enabled_User.HeaderText = Dizionario.StringaTesto(3404)
		Col_Enabled_User.Name = "Col_Enabled_user"

		' Only the description column stretches; the number and checkbox columns keep their
		' widths.
		dataGridView1.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
		'
		'Descrizioni tooltip
		'
		ToolTip1.SetToolTip(Button3, Dizionario.StringaTesto(3420))
		ToolTip1.SetToolTip(Button5, Dizionario.StringaTesto(3419))
		ToolTip1.SetToolTip(Button6, Dizionario.StringaTesto(3413))

		'
		'Assegnazione dei testi tramite la lingua
		'
		Text = "HDServer1 - " & Dizionario.StringaTesto(3410)
		Label15.Text = Dizionario.StringaTesto(3411)
		Button2.Text = Dizionario.StringaTesto(1545)
		Button4.Text = Dizionario.StringaTesto(1157)
		Button3.Text = Dizionario.StringaTesto(3412)
		Button5.Text = Dizionario.StringaTesto(3412)
		Button6.Text = Dizionario.StringaTesto(3412)
		Button1.Text = Dizionario.StringaTesto(3414)
		Button7.Text = Dizionario.StringaTesto(3414)
		Button8.Text = Dizionario.StringaTesto(3414)

		ToolTip1.SetToolTip(Button1, Dizionario.StringaTesto(3421))
		ToolTip1.SetToolTip(Button7, Dizionario.StringaTesto(3422))
		ToolTip1.SetToolTip(Button8, Dizionario.StringaTesto(3423))

		Label1.Text = Dizionario.StringaTesto(3416)
		Label2.Text = Dizionario.StringaTesto(3417)
		Label3.Text = Dizionario.StringaTesto(3418)

		' Exactly 21 rows, one per bit column n01 to n21.
		dataGridView1.Rows.Add(21)
		Dim pg_traduz As Integer = 3424
		Dim conta As Integer = 1

		' Row i shows number i + 1 as two digits and text id 3424 + i, so row 0 is 01 with 3424
		' and row 20 is 21 with 3444.
		For i As Integer = 0 To 20
			dataGridView1.Rows(i).Cells(0).Value = Format(conta, "00")
			dataGridView1.Rows(i).Cells(1).Value = Dizionario.StringaTesto(pg_traduz)

			pg_traduz += 1
			conta += 1
		Next
		' Must run after the rows exist, because reading may write defaults into them.
		If Leggi_abilitazioni_database() Then Load_datagridview()
		fg_load = False
	End Sub

	''' <summary>
	''' Reset buttons load one role's defaults into the grid without saving.
	''' </summary>
	Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
		Set_default_opzioni(2)
	End Sub
	Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
		Set_default_opzioni(1)
	End Sub
	Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
		Set_default_opzioni(0)
	End Sub

	''' <summary>
	''' Select-all buttons check every row of one role without saving.
	''' </summary>
	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		Seleziona_tutte_opzioni(2)
	End Sub
	Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
		Seleziona_tutte_opzioni(1)
	End Sub
	Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
		Seleziona_tutte_opzioni(0)
	End Sub

	''' <summary>
	''' Indexes 0, 1 and 2 map to the user, superuser and administrator columns 4, 3 and 2, the same
	''' mapping Set_default_opzioni uses.
	''' </summary>
	Private Sub Seleziona_tutte_opzioni(index As Integer)
		Dim i_col As Integer = 0
		Select Case index
			Case 0 'User
				i_col = 4
			Case 1 'Superuser
				i_col = 3
			Case 2 'Administrator
				i_col = 2
		End Select

		For ind As Integer = 0 To dataGridView1.Rows.Count - 1
			dataGridView1.Rows(ind).Cells(i_col).Value = True
		Next

	End Sub

	''' <summary>
	''' Clears every row of one role column, with the same index mapping.
	''' </summary>
	Private Sub Deseleziona_tutte_opzioni(index As Integer)
		Dim i_col As Integer = 0
		Select Case index
			Case 0 'User
				i_col = 4
			Case 1 'Superuser
				i_col = 3
			Case 2 'Administrator
				i_col = 2
		End Select

		For ind As Integer = 0 To dataGridView1.Rows.Count - 1
			dataGridView1.Rows(ind).Cells(i_col).Value = False
		Next

	End Sub

	''' <summary>
	''' Writes the built-in default pattern for one role into its grid column, rows 0 to 20, with
	''' conta stepping one row per assignment. Administrator: all 21 on. Superuser: rows shown as 01
	''' to 13 and 16 to 19 on; 14, 15, 20 and 21 off. User: only 01, 03, 04, 05, 07, 10 and 11 on.
	''' </summary>
	Private Sub Set_default_opzioni(index As Integer)
		Dim conta As Integer = 0
		Dim i_col As Integer = 0

		Select Case index
			Case 2 'Administrator

				i_col = 2
				conta = conta + 0
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True

			Case 1 'Superuser

				i_col = 3
				conta = conta + 0
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				' Indexes 13 and 14, shown as rows 14 and 15, are the first superuser rows left
				' off.
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False

			Case 0 'User

				i_col = 4
				conta = conta + 0
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				' Indexes 9 and 10, shown as rows 10 and 11, are the last rows the user gets by
				' default; every row after them stays off.
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = True
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False
				conta = conta + 1
				dataGridView1.Rows(conta).Cells(i_col).Value = False

		End Select

	End Sub

End Class
