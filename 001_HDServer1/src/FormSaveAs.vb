' Shows a dialog that asks for a save name, checks it, and compares it with the names stored in
' the MySQL table hd35ap_s.infonet_server_list. The result is passed out only through nameSaveAs.
' It is reset to empty on open, on exit and on every rejected attempt, and it holds the trimmed
' name only when the dialog closes after accepting it. The Save button and the Return key both run
' saveas, which works in three steps: a character check, an existence lookup, and, for an existing
' name the user agrees to overwrite, truncation of that entry's data table before the dialog
' closes.
Imports MySql.Data.MySqlClient
Public Class FormSaveAs
    Sub New()
        ' Chiamata richiesta dal progettista.
        InitializeComponent()
        ' Captions are read from Dizionario by numeric key. Clearing nameSaveAs here means that
        ' closing the window with its own close box, which does not run Bt_exit_Click, still
        ' leaves it empty.
        Me.Text = Dizionario.StringaTesto(3832)
        Label_fileName.Text = Dizionario.StringaTesto(3859)
        TextBox_fileName.Text = ""
        Bt_save.Text = Dizionario.StringaTesto(3793)
        Bt_exit.Text = Dizionario.StringaTesto(3764)
        nameSaveAs = ""
    End Sub
    Private Sub Bt_exit_Click(sender As Object, e As EventArgs) Handles Bt_exit.Click
        nameSaveAs = ""
        Me.Close()
    End Sub

    Private Sub saveas()
        ' Cleared first so that any rejected or failed attempt leaves no name behind.
        nameSaveAs = ""
        If verificaFileName(TextBox_fileName.Text) = False Then
            MessageBox.Show(Dizionario.StringaTesto(3861), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' For -1 (the monitor flag is off, or the connection or query failed), nothing is shown
        ' and the dialog stays open.
        Select Case verificaEsistenzaFile(TextBox_fileName.Text)
            Case -1 '   errore mysql
            Case 0  '   non esiste
                nameSaveAs = TextBox_fileName.Text.Trim
                Me.Close()
            Case 1  '   il file esiste
                ' The default button is Cancel. Only Yes overwrites; No and Cancel both select the
                ' text so it can be edited again.
                Dim dlg = MessageBox.Show(Dizionario.StringaTesto(3862), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
                If dlg = DialogResult.Yes Then
                    Dim connStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
                    Dim conn As New MySqlConnection(connStr)
                    Try
                        conn.Open()
                    Catch ex As Exception
                        conn.Dispose()
                        Exit Sub
                    End Try
                    Dim dt As New DataTable
                    Dim sql As String
                    Try
                        ' The name is bound as a parameter, and the id found is formatted into the
                        ' table name. For example, an entry with id 7 truncates
                        ' hd35ap_s.infonet_server_7.
                        sql = "select id from hd35ap_s.infonet_server_list where name=@name;"
                        Dim da As New MySqlDataAdapter(sql, conn)
                        da.SelectCommand.Parameters.AddWithValue("@name", TextBox_fileName.Text.Trim)
                        Dim cb As New MySqlCommandBuilder(da)
                        da.Fill(dt)
                    Catch ex As Exception
                        conn.Dispose()
                        Exit Sub
                    End Try
                    Try
                        ' If no row matches, nothing is truncated, but the name is still accepted
                        ' below.
                        If dt.Rows.Count > 0 Then
                            sql = String.Format("truncate hd35ap_s.infonet_server_{0};", dt.Rows(0)(0).ToString.Trim)
                            Dim command As MySqlCommand = New MySqlCommand(sql, conn)
                            ' A timeout of 0 removes the command time limit, so truncating a large
                            ' table is not stopped partway.
                            command.CommandTimeout = 0
                            command.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        conn.Dispose()
                        Exit Sub
                    End Try
                    ' If the lookup or the truncate fails, the dialog stays open and no name is
                    ' returned.
                    conn.Dispose()
                    nameSaveAs = TextBox_fileName.Text.Trim
                    Me.Close()
                Else
                    TextBox_fileName.SelectAll()
                    nameSaveAs = ""
                    Exit Sub
                End If
            Case 2  '   il file è "infonet_server", non si deve sovrascrivere, per i file di workcenter
                ' This case is returned before any database access, so the reserved name is
                ' refused even when MySQL is unreachable.
                MessageBox.Show(Dizionario.StringaTesto(3866), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                nameSaveAs = ""
        End Select
    End Sub
    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles Bt_save.Click
        saveas()
    End Sub
    Private Function verificaFileName(str As String) As Boolean
        ' The text is checked untrimmed. It is rejected only when it is empty or contains one of
        ' the characters listed below; everything else passes.
        If str = "" Then Return False
        If str.Contains("~") Then Return False
        If str.Contains("#") Then Return False
        If str.Contains("%") Then Return False
        If str.Contains("&") Then Return False
        If str.Contains("*") Then Return False
        If str.Contains("{") Then Return False
        If str.Contains("}") Then Return False
        If str.Contains("\") Then Return False
        If str.Contains(":") Then Return False
        If str.Contains("<") Then Return False
        If str.Contains(">") Then Return False
        If str.Contains("?") Then Return False
        If str.Contains("/") Then Return False
        If str.Contains("+") Then Return False
        If str.Contains("|") Then Return False
        If str.Contains("""") Then Return False
        Return True
    End Function
    Private Function verificaEsistenzaFile(str As String) As Integer
        'restituisce -1     errore mysql
        '             0     non esiste
        '             1     Il file esiste
        '             2     il file è "infonet_server" non si deve sovrascrivere
        If str.Trim = "infonet_server" Then Return 2
        ' When the flag is False, -1 is returned without attempting a connection.
        If fg_mysql_connected_monitor = False Then Return -1
        Dim ds = New DataSet
        Dim connStr As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim conn As New MySqlConnection(connStr)
        Try
            conn.Open()
        Catch ex As Exception
            conn.Dispose()
            Return -1
        End Try
        Dim sql As String
        ' Every row of the list is read, and the names are compared in the loop below with both
        ' sides trimmed. The first match returns 1, and an empty table returns 0.
        sql = String.Format("select * from hd35ap_s.infonet_server_list;")
        Dim da As New MySqlDataAdapter(sql, conn)
        Dim cb As New MySqlCommandBuilder(da)
        ds.Clear()
        Try
            da.Fill(ds, "temp")
        Catch ex As Exception
            conn.Dispose()
            Return -1
        End Try
        conn.Dispose()
        If ds.Tables("temp").Rows.Count > 0 Then
            For t = 0 To ds.Tables("temp").Rows.Count - 1
                If str.Trim = ds.Tables("temp").Rows(t)("name").ToString.Trim Then
                    Return 1
                End If
            Next
        End If
        Return 0

    End Function

    Private Sub TextBox_fileName_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_fileName.KeyDown
        ' Pressing Return in the text box does the same as clicking Save.
        If e.KeyCode = Keys.Return Then
            saveas()
        End If
    End Sub
    Private Sub Panel_body_Paint(sender As Object, e As PaintEventArgs) Handles Panel_body.Paint

    End Sub
End Class
