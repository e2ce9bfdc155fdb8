' Renames a dashboard record in the MySQL table hd35ap_s.dashboard_list. The constructor fills the
' text box from the shared selectedDashboard: its Text becomes the editable name and its Tag holds
' the row id. The Save button or the Enter key runs saveNewDashboard, which checks the name and
' then runs a parameterized UPDATE. Only when that succeeds does it copy the new name back into
' selectedDashboard and close the form.
Imports MySql.Data.MySqlClient
Public Class FormModifyName_Dashboard
    Public Sub New()
        InitializeComponent()
        Me.Text = StringaTesto(3832)
        TextBox_dasboard.Text = selectedDashboard.Text
        ' The Tag carries the dashboard id that saveNewDashboard binds to @id in the WHERE clause.
        TextBox_dasboard.Tag = selectedDashboard.Tag
        Label_fileName.Text = StringaTesto(3859)
        Bt_save.Text = StringaTesto(3793)
        Bt_exit.Text = StringaTesto(3764)
    End Sub
    Private Sub Bt_save_graph_Click(sender As Object, e As EventArgs) Handles Bt_save.Click
        saveNewDashboard()
    End Sub

    ''' <summary>
    ''' Returns False for an empty name or one containing any listed character, double quote
    ''' included; for example "Sales/2024" fails on "/", while "Sales 2024" passes.
    ''' </summary>
    Private Function verificaFileName(str As String) As Boolean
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
        If str.Contains(ChrW(34)) Then Return False

        Return True
    End Function
    Private Sub saveNewDashboard()
        ' nameSaveAs is cleared before validation, so it stays empty even when the rename is
        ' rejected.
        nameSaveAs = ""
        If Not verificaFileName(TextBox_dasboard.Text) Then
            MessageBox.Show(StringaTesto(3861), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim newDasboardName As String = TextBox_dasboard.Text
        Dim id As String = TextBox_dasboard.Tag.ToString
        Dim comando As String = "update hd35ap_s.dashboard_list set name=@name WHERE  id=@id;"

        ' With no monitor connection the method returns silently: no message is shown and the form
        ' stays open.
        If fg_mysql_connected_monitor = False Then Exit Sub
        Dim connectionString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim connessione As New MySqlConnection(connectionString)
        Dim command As MySqlCommand

        Try
            connessione.Open()
            command = New MySqlCommand(comando, connessione)
            command.Parameters.AddWithValue("@name", newDasboardName)
            command.Parameters.AddWithValue("@id", id)
            ' A timeout of 0 lets the update wait without limit.
            command.CommandTimeout = 0
            command.ExecuteNonQuery()

        Catch ex As Exception
            ' After a failure selectedDashboard is left unchanged and the form stays open, so the
            ' user can retry.
            connessione.Dispose()
            MessageBox.Show(ex.Message, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try
        ' This runs only after ExecuteNonQuery returned without an exception, even if no row
        ' matched the id.
        selectedDashboard.Text = TextBox_dasboard.Text
        selectedDashboard.Name = TextBox_dasboard.Text
        selectedDashboard.Tag = TextBox_dasboard.Tag.ToString

        connessione.Dispose()
        Me.Close()
    End Sub

    Private Sub Bt_exit2_Click(sender As Object, e As EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

    Private Sub TextBox_fileName_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_dasboard.KeyDown
        ' Enter follows the same save path as the Save button.
        If e.KeyCode = Keys.Enter Then
            saveNewDashboard()
        End If
    End Sub

    Private Sub FormModifyName_Dashboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
