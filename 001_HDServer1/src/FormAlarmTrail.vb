' Loads the rows of the hd35ap_s.alarms_trail MySQL table into two parallel views, a DataGridView
' and a checkable ListView, and lets the user mark checked alarms as viewed or delete them. The
' constructor builds the grid columns by hand, and Load calls viewAlarmTrail, which creates the
' table if it is absent, fills a DataSet and copies each table row into both views at the same
' index. saveAlarmTrail and deleteAlarmTrail walk the ListView check boxes and read the
' date_time_double key from the grid row at the same index. They use that key in parameterized
' UPDATE or DELETE statements. Each of these three methods opens its own connection from the
' settings in Variabili and returns at once when Variabili.fg_mysql_connected is False.
Imports MySql.Data.MySqlClient
Public Class FormAlarmTrail
    ''' <summary>
    ''' Holds the result of the last viewAlarmTrail call and is replaced by a new DataSet on each
    ''' load.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' True from the start of Load until viewAlarmTrail has returned.
    ''' </summary>
    Dim fg_load As Boolean = True
    Dim From_DateMySQL As String = "" 'Data dalla quale visualizzare gli allarmi
    Dim To_DateMySQL As String = "" 'Data alla quale visualizzare gli allarmi
    ''' <summary>
    ''' Reassigned to a new connection object by viewAlarmTrail, saveAlarmTrail and
    ''' deleteAlarmTrail, so it refers to whichever of them ran last.
    ''' </summary>
    Dim MySQL_AlarmTrail_Connection As MySqlConnection

    ''' <summary>
    ''' Builds every grid column in code, localizes the toolbar captions and sets the ListView
    ''' column widths before the form loads.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dataGridView_AlarmList.Rows.Clear()
        Me.dataGridView_AlarmList.Dock = DockStyle.Fill
        '
        Dim t As Integer = 0
        t = 0
        ' The check box column is added first, so it is Cells(0), the cell that the Select all and
        ' Select none handlers write.
        Dim c0 As New DataGridViewCheckBoxColumn
        c0.DataPropertyName = "al_check"
        c0.Name = "al_check"
        c0.FlatStyle = FlatStyle.Standard
        c0.HeaderText = ""
        c0.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(c0)
        ' Columns are added in the same order as t, so display index, add index and cell index
        ' agree; for example date_time is index 3 in all three.
        Me.dataGridView_AlarmList.Columns(c0.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c0.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c0.Name).ReadOnly = False
        '
        t = 1
        ' The two button columns are hidden, but viewAlarmTrail still writes a value into each of
        ' their cells on every row.
        Dim bt_ok As New DataGridViewButtonColumn
        bt_ok.DataPropertyName = "bt_ok"
        bt_ok.Name = "bt_ok"
        bt_ok.FlatStyle = FlatStyle.Standard
        bt_ok.HeaderText = Dizionario.StringaTesto(3918) 'Ok
        bt_ok.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(bt_ok)
        Me.dataGridView_AlarmList.Columns(bt_ok.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(bt_ok.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(bt_ok.Name).ReadOnly = False
        '
        t = 2
        Dim bt_del As New DataGridViewButtonColumn
        bt_del.DataPropertyName = "bt_del"
        bt_del.Name = "bt_del"
        bt_del.FlatStyle = FlatStyle.Standard
        bt_del.HeaderText = Dizionario.StringaTesto(3919) 'Delete
        bt_del.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(bt_del)
        Me.dataGridView_AlarmList.Columns(bt_del.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(bt_del.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(bt_del.Name).ReadOnly = False
        '
        t = 3
        ' viewAlarmTrail fills cells by column Name rather than through binding, so each Name must
        ' match the table column whose value it copies.
        Dim c1 As New DataGridViewTextBoxColumn
        c1.DataPropertyName = "date_time"
        c1.Name = "date_time"
        c1.HeaderText = Dizionario.StringaTesto(3920) 'Data/ora
        c1.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c1)
        Me.dataGridView_AlarmList.Columns(c1.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c1.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c1.Name).ReadOnly = True
        '
        t = 4
        ' Hidden from the user, but this cell supplies the primary key that saveAlarmTrail and
        ' deleteAlarmTrail use to find the database row.
        Dim c2 As New DataGridViewTextBoxColumn
        c2.DataPropertyName = "date_time_double"
        c2.Name = "date_time_double"
        c2.HeaderText = "date_time_double"
        c2.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c2)
        Me.dataGridView_AlarmList.Columns(c2.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c2.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(c2.Name).ReadOnly = True
        '
        t = 5
        Dim c3 As New DataGridViewTextBoxColumn
        c3.DataPropertyName = "ap_name"
        c3.Name = "ap_name"
        c3.HeaderText = Dizionario.StringaTesto(3921)
        c3.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c3)
        Me.dataGridView_AlarmList.Columns(c3.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c3.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c3.Name).ReadOnly = True
        '
        t = 6
        Dim c4 As New DataGridViewTextBoxColumn
        c4.DataPropertyName = "al_name"
        c4.Name = "al_name"
        c4.HeaderText = "al_name"
        c4.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c4)
        Me.dataGridView_AlarmList.Columns(c4.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c4.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(c4.Name).ReadOnly = True
        '
        t = 7
        Dim c5 As New DataGridViewTextBoxColumn
        c5.DataPropertyName = "al_tag"
        c5.Name = "al_tag"
        c5.HeaderText = "al_tag"
        c5.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c5)
        Me.dataGridView_AlarmList.Columns(c5.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c5.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(c5.Name).ReadOnly = True
        '
        t = 8
        Dim c6 As New DataGridViewTextBoxColumn
        c6.DataPropertyName = "al_text"
        c6.Name = "al_text"
        c6.HeaderText = "al_text"
        c6.ReadOnly = True
        Me.dataGridView_AlarmList.Columns.Add(c6)
        Me.dataGridView_AlarmList.Columns(c6.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c6.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c6.Name).ReadOnly = True
        '
        t = 9
        Dim c7 As New DataGridViewTextBoxColumn
        c7.DataPropertyName = "al_category"
        c7.Name = "al_category"
        c7.HeaderText = "al_category"
        c7.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(c7)
        Me.dataGridView_AlarmList.Columns(c7.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c7.Name).Visible = False
        ' The assignment through Columns(...) runs last and wins, so this column and the three
        ' after it end up read-only even though the column object was first set editable.
        Me.dataGridView_AlarmList.Columns(c7.Name).ReadOnly = True
        '
        t = 10
        Dim c8 As New DataGridViewTextBoxColumn
        c8.DataPropertyName = "al_marker"
        c8.Name = "al_marker"
        c8.HeaderText = "al_marker"
        c8.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(c8)
        Me.dataGridView_AlarmList.Columns(c8.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c8.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c8.Name).ReadOnly = True
        '
        t = 11
        Dim c9 As New DataGridViewTextBoxColumn
        c9.DataPropertyName = "al_marker_text"
        c9.Name = "al_marker_text"
        c9.HeaderText = Dizionario.StringaTesto(3922) 'Note
        c9.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(c9)
        Me.dataGridView_AlarmList.Columns(c9.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c9.Name).Visible = True
        Me.dataGridView_AlarmList.Columns(c9.Name).ReadOnly = True
        '
        t = 12
        Dim c10 As New DataGridViewTextBoxColumn
        c10.DataPropertyName = "al_user"
        c10.Name = "al_user"
        c10.HeaderText = "al_user"
        c10.ReadOnly = False
        Me.dataGridView_AlarmList.Columns.Add(c10)
        Me.dataGridView_AlarmList.Columns(c10.Name).DisplayIndex = t
        Me.dataGridView_AlarmList.Columns(c10.Name).Visible = False
        Me.dataGridView_AlarmList.Columns(c10.Name).ReadOnly = True
        '
        Me.dataGridView_AlarmList.RowHeadersVisible = False
        Me.dataGridView_AlarmList.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        '
        Me.ListView_alarms.Columns(0).Width = 50
        Me.ListView_alarms.Columns(1).Width = 50
        Me.ListView_alarms.Columns(2).Width = 120
        Me.ListView_alarms.Columns(3).Width = 660
        '
        Me.ToolStripButton_Select_all.Text = Dizionario.StringaTesto(3925) 'Select all
        Me.ToolStripButton_select_none.Text = Dizionario.StringaTesto(3926) 'Select none
        Me.ToolStripButton_Select_all.ToolTipText = Dizionario.StringaTesto(3923) 'Select all
        Me.ToolStripButton_select_none.ToolTipText = Dizionario.StringaTesto(3924) 'Select none
        Me.ToolStripButton_Delete.Text = Dizionario.StringaTesto(3919) 'Delete
        Me.ToolStripButton_Delete.ToolTipText = Dizionario.StringaTesto(3927) 'Permanent delete
        Me.ToolStripButton_Viewed.Text = Dizionario.StringaTesto(3918) 'Ok
        Me.ToolStripButton_Viewed.ToolTipText = Dizionario.StringaTesto(3928) 'Set as viewed

        '
    End Sub

    Private Sub FormListaAttivita_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Sets the title and labels, starts the timer and then fills both views from the database.
    ''' </summary>
    Private Sub FormListaAttivita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fg_load = True
        Me.Text = "HDServer1"
        Me.Label15.Text = Dizionario.StringaTesto(3917) 'Lista Allarmi
        Me.ToolStripButton_exit.Text = Dizionario.StringaTesto(6) 'Esci
        Me.ToolStripButton_exit.ToolTipText = Dizionario.StringaTesto(6) 'Esci
        ' Clears the shared refresh flag in Variabili when this form opens.
        Variabili.fg_refresh_AuditTrail = False
        'aggiorno
        Me.Cursor = Cursors.WaitCursor
        '
        Me.Cursor = Cursors.Default
        '
        Timer1.Interval = 1000
        Timer1.Enabled = True
        'Carico gli allarmi da aprire
        viewAlarmTrail()
        fg_load = False

    End Sub

    '
    Private Sub Bt_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_exit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Creates the alarms table if needed, then reads all of its rows into ds and copies them into
    ''' the grid and the ListView. If the connect or create step fails, it returns with both views
    ''' untouched.
    ''' </summary>
    Private Sub viewAlarmTrail()
        If Variabili.fg_mysql_connected = False Then Return
        Dim sql As String = ""
        '
        Dim da As MySqlDataAdapter
        Dim cb As MySqlCommandBuilder
        Try
            Dim sqc As String = ""
            ' The connection string names no database, so every statement qualifies the table with
            ' the hd35ap_s schema.
            sqc &= "create table if not exists hd35ap_s.alarms_trail (" '
            sqc &= "date_time datetime null default null,"
            sqc &= "date_time_double double null default null,"
            sqc &= "ap_name varchar(50) null default null,"
            sqc &= "al_name varchar(255) null default null,"
            sqc &= "al_tag varchar(255) null default null,"
            sqc &= "al_text varchar(255) null default null,"
            sqc &= "al_category varchar(255) null default null,"
            sqc &= "al_marker varchar(255) null default null,"
            sqc &= "al_marker_text varchar(255) null default null,"
            sqc &= "al_user varchar(255) null default null,"

            ' The primary key allows at most one row for each date_time_double value, and that
            ' value is the key that the update and delete statements match on.
            sqc &= "primary key (date_time_double)" 'doppi non ammessi: mette l'ultimo
            sqc &= ");"
            Dim conString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
            MySQL_AlarmTrail_Connection = New MySqlConnection(conString)
            MySQL_AlarmTrail_Connection.Open()
            Dim cmd As New MySqlCommand(sqc, MySQL_AlarmTrail_Connection)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed connect or create closes the connection if one was made and skips the load
            ' entirely.
            If MySQL_AlarmTrail_Connection IsNot Nothing Then MySQL_AlarmTrail_Connection.Close()
            Exit Sub
        End Try
        '
        sql = "select * from hd35ap_s.alarms_trail;"
        '
        da = New MySqlDataAdapter(sql, MySQL_AlarmTrail_Connection)
        cb = New MySqlCommandBuilder(da)
        '
        Variabili.da = New MySqlDataAdapter(sql, Variabili.MySQL_Connection)
        Variabili.cb = New MySqlCommandBuilder(Variabili.da)
        'Aggiorno il Dataset
        Me.dataGridView_AlarmList.Rows.Clear()
        '
        Try
            ds = New DataSet
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Adds as many empty rows as there are table rows in one call, so grid row i pairs
                ' with table row i in the loop below.
                Me.dataGridView_AlarmList.Rows.Add(ds.Tables(0).Rows.Count)
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim row As DataRow = ds.Tables(0).Rows(i)
                    If row.RowState <> DataRowState.Deleted Then
                        Dim bt_ok As DataGridViewButtonCell = Me.dataGridView_AlarmList.Rows(i).Cells("bt_ok")
                        bt_ok.Value = "bt_ok" '
                        '
                        Dim bt_del As DataGridViewButtonCell = Me.dataGridView_AlarmList.Rows(i).Cells("bt_del")
                        bt_del.Value = "bt_del" '
                        '
                        Dim date_time As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("date_time")
                        ' ToString turns a DBNull into an empty string and formats dates with the
                        ' current culture.
                        date_time.Value = ds.Tables(0).Rows(i)("date_time").ToString()
                        '
                        Dim date_time_double As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("date_time_double")
                        ' The double is formatted with the current culture, so it may contain a
                        ' comma as decimal separator. That is why save and delete convert the
                        ' separator back to a point before querying.
                        date_time_double.Value = ds.Tables(0).Rows(i)("date_time_double").ToString()
                        '
                        Dim ap_name As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("ap_name")
                        ap_name.Value = ds.Tables(0).Rows(i)("ap_name").ToString()
                        '
                        Dim al_name As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_name")
                        al_name.Value = ds.Tables(0).Rows(i)("al_name").ToString()
                        '
                        Dim al_tag As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_tag")
                        al_tag.Value = ds.Tables(0).Rows(i)("al_tag").ToString()
                        '
                        Dim al_text As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_text")
                        al_text.Value = ds.Tables(0).Rows(i)("al_text").ToString()
                        '
                        Dim al_category As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_category")
                        al_category.Value = ds.Tables(0).Rows(i)("al_category").ToString()
                        '
                        Dim al_marker As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_marker")
                        al_marker.Value = ds.Tables(0).Rows(i)("al_marker").ToString()
                        '
                        Dim al_marker_text As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_marker_text")
                        al_marker_text.Value = ds.Tables(0).Rows(i)("al_marker_text").ToString()
                        '
                        Dim al_user As DataGridViewTextBoxCell = Me.dataGridView_AlarmList.Rows(i).Cells("al_user")
                        al_user.Value = ds.Tables(0).Rows(i)("al_user").ToString()
                        '
                        Dim row_str As String() = New String(3) {i.ToString(), ds.Tables(0).Rows(i)("al_marker").ToString(), ds.Tables(0).Rows(i)("date_time").ToString(), ds.Tables(0).Rows(i)("al_text").ToString()}
                        '
                        Dim listViewItemX As New ListViewItem(row_str)
                        ' Lets each subitem keep its own colors and font instead of taking the
                        ' item's style.
                        listViewItemX.UseItemStyleForSubItems = False
                        listViewItemX.Checked = False ' togliere per avere il check di default
                        Me.ListView_alarms.Items.Add(listViewItemX)
                    End If
                Next
                '
            End If
        Catch ex As Exception
            ' On a read error the connection is closed, and any rows already copied stay in both
            ' views.
            MySQL_AlarmTrail_Connection.Close()
            Exit Sub
        End Try

        'chiudo il database
        MySQL_AlarmTrail_Connection.Close()
    End Sub
    '
    Private Sub saveAlarmTrail()
        ' Sets al_marker to "1" in the database for each checked ListView item. The connection is
        ' opened outside any Try, so a connect failure goes up to the caller.
        If Variabili.fg_mysql_connected = False Then Return
        Dim sql As String = ""
        Dim conString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
        MySQL_AlarmTrail_Connection = New MySqlConnection(conString)
        MySQL_AlarmTrail_Connection.Open()
        '
        For i = 0 To Me.ListView_alarms.Items.Count - 1
            If ListView_alarms.Items(i).Checked = True Then
                Dim al_marker As String = "1"
                ' The grid row at index i supplies the key for list item i, so the two must stay
                ' index-aligned: viewAlarmTrail adds both in the same loop, nothing reorders them,
                ' and deleteAlarmTrail removes a grid row and its list item together.
                Dim date_time_double As String = Me.dataGridView_AlarmList.Rows(i).Cells("date_time_double").Value.ToString()
                ' Example: with SeparatoreDecimale "," the key "45123,25" becomes "45123.25". With
                ' "." as separator the string is left as it is.
                If date_time_double.Contains(Variabili.SeparatoreDecimale) Then
                    If Variabili.SeparatoreDecimale <> "." Then date_time_double = date_time_double.Replace(Variabili.SeparatoreDecimale, ".") 'il MySQL vuole solo il punto
                End If
                ' The key goes in as a parameter, so the decimal point set above is the only
                ' formatting that the text needs.
                Dim sqlq As String = "update hd35ap_s.alarms_trail set al_marker=@al_marker where date_time_double=@date_time_double"

                ' A failed update for one item is swallowed: that item keeps its old marker text
                ' and the loop goes on with the next item.
                Try
                    Dim cmd As New MySqlCommand(sqlq, MySQL_AlarmTrail_Connection)
                    cmd = New MySqlCommand(sqlq, MySQL_AlarmTrail_Connection)
                    cmd.Parameters.AddWithValue("@al_marker", al_marker)
                    cmd.Parameters.AddWithValue("@date_time_double", date_time_double)
                    cmd.ExecuteNonQuery()
                    ' Only the ListView subitem is updated here. The grid's al_marker cell keeps
                    ' its loaded value until the next viewAlarmTrail call.
                    Me.ListView_alarms.Items(i).SubItems(1).Text = "1" 'Set to viewed
                Catch ex As Exception

                End Try
            End If
        Next
        '
        MySQL_AlarmTrail_Connection.Dispose()

    End Sub
    '
    Private Sub deleteAlarmTrail()
        ' Deletes the database row of each checked item, then removes the matching ListView item
        ' and grid row for each delete that succeeded.
        If Variabili.fg_mysql_connected = False Then Return
        Dim conString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
        MySQL_AlarmTrail_Connection = New MySqlConnection(conString)
        MySQL_AlarmTrail_Connection.Open()
        '
        Dim sqlq As String = ""
        Dim date_time_double As String = ""
        ' Collects, in ascending order, the indices whose DELETE ran without error.
        Dim deleted As New List(Of Integer)
        For i = 0 To Me.ListView_alarms.Items.Count - 1
            If ListView_alarms.Items(i).Checked = True Then
                date_time_double = Me.dataGridView_AlarmList.Rows(i).Cells("date_time_double").Value.ToString()
                ' Unlike saveAlarmTrail, this replacement has no separate check for "."; when the
                ' separator is already a point, Replace changes nothing.
                If date_time_double.Contains(Variabili.SeparatoreDecimale) Then date_time_double = date_time_double.Replace(Variabili.SeparatoreDecimale, ".") 'il MySQL vuole solo il punto
                sqlq = "delete from hd35ap_s.alarms_trail where date_time_double=@date_time_double"
                '
                Try
                    Dim cmd As New MySqlCommand(sqlq, MySQL_AlarmTrail_Connection)
                    cmd = New MySqlCommand(sqlq, MySQL_AlarmTrail_Connection)
                    cmd.Parameters.AddWithValue("@date_time_double", date_time_double)
                    cmd.ExecuteNonQuery()
                    ' Checked items are not removed inside the loop, so the indices of later
                    ' items still match their grid rows for the rest of the loop.
                    deleted.Add(i)
                Catch ex As Exception
                    ' A failed delete is reported, and that item is left out of deleted, so it
                    ' stays in both views.
                    MessageBox.Show(ex.Message, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Next
        MySQL_AlarmTrail_Connection.Dispose()
        ' Removes from the highest index down so that earlier removals do not shift indices still
        ' waiting. Example: with deleted {1, 4}, index 4 goes first; removing 1 first would move
        ' the item at 4 to 3.
        For k = deleted.Count - 1 To 0 Step -1
            Me.ListView_alarms.Items.RemoveAt(deleted(k))
            Me.dataGridView_AlarmList.Rows.RemoveAt(deleted(k))
        Next

    End Sub
    '
    '
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Sets the same one-second interval again; the tick does nothing else.
        Timer1.Interval = 1000 'parte una volta al secondo
    End Sub
    '
    Private Sub set_marker(rows As List(Of Integer))
        '
        For i = 0 To ListView_alarms.Items.Count - 1
            ' rows is read by the same index as the ListView items, so it needs at least as many
            ' entries as there are items, and an entry of 1 marks that item.
            If rows(i) = 1 Then
                ListView_alarms.Items(i).SubItems("al_marker").Text = "1"
                Me.dataGridView_AlarmList.Rows(i).Cells("al_marker").Value = 1
            End If
        Next
        ' saveAlarmTrail acts on the checked items, not on the rows list passed in here.
        Me.saveAlarmTrail() 'lo salvo
        '
    End Sub
    '
    Private Sub ToolStripButton_Select_all_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Select_all.Click
        '
        If Me.dataGridView_AlarmList.Rows.Count > 0 Then
            ' Clears all row selection and then selects only row 0; the highlight is separate from
            ' the check boxes set below.
            Me.dataGridView_AlarmList.Rows(0).Selected = False
            For i = 0 To Me.dataGridView_AlarmList.Rows.Count - 1
                Me.dataGridView_AlarmList.Rows(i).Selected = False
            Next
            Me.dataGridView_AlarmList.Rows(0).Selected = True
            '
            For i = 0 To Me.dataGridView_AlarmList.Rows.Count - 1
                ' Cells(0) is the al_check check box column added first in the constructor.
                Me.dataGridView_AlarmList.Rows(i).Cells(0).Value = True
            Next
        End If
        ' The ListView check boxes are what saveAlarmTrail and deleteAlarmTrail read, so this loop
        ' decides what those actions touch.
        If ListView_alarms.Items.Count > 0 Then
            For i = 0 To Me.ListView_alarms.Items.Count - 1
                Me.ListView_alarms.Items(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears both the grid check boxes and the ListView checks, which leaves nothing for save or
    ''' delete to act on.
    ''' </summary>
    Private Sub ToolStripButton_select_none_Click(sender As Object, e As EventArgs) Handles ToolStripButton_select_none.Click
        If Me.dataGridView_AlarmList.Rows.Count > 0 Then
            For i = 0 To Me.dataGridView_AlarmList.Rows.Count - 1
                Me.dataGridView_AlarmList.Rows(i).Cells(0).Value = False
            Next
        End If
        If ListView_alarms.Items.Count > 0 Then
            For i = 0 To Me.ListView_alarms.Items.Count - 1
                Me.ListView_alarms.Items(i).Checked = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Marks the checked alarms as viewed only if at least one item is checked; the loop stops at
    ''' the first checked item.
    ''' </summary>
    Private Sub ToolStripButton_Viewed_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Viewed.Click
        Dim selected As Boolean = False
        If Me.ListView_alarms.Items.Count > 0 Then
            For i = 0 To Me.ListView_alarms.Items.Count - 1
                If Me.ListView_alarms.Items(i).Checked = True Then
                    selected = True
                    Exit For
                End If
            Next
        End If
        If selected = True Then
            Me.saveAlarmTrail()
        Else
            ' With no item checked, the user gets an information message and no database work is
            ' done.
            MessageBox.Show(Dizionario.StringaTesto(3929), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before deleting the checked alarms, and only if at least one item is
    ''' checked.
    ''' </summary>
    Private Sub ToolStripButton_Delete_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Delete.Click
        Dim selected As Boolean = False
        If Me.ListView_alarms.Items.Count > 0 Then
            For i = 0 To Me.ListView_alarms.Items.Count - 1
                If Me.ListView_alarms.Items(i).Checked = True Then
                    selected = True
                    Exit For
                End If
            Next
        End If
        If selected = True Then
            ' The default button is the third one (Cancel); only Yes deletes, while No and Cancel
            ' both leave the data unchanged.
            Dim xd As DialogResult = MessageBox.Show(Dizionario.StringaTesto(3864), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3) '
            If xd = DialogResult.Yes Then
                deleteAlarmTrail()
            End If
        Else
            MessageBox.Show(Dizionario.StringaTesto(3929), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
