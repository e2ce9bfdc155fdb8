' Shows rows of the audit_trail_rev2 MySQL table in a list view, lets the user narrow them by
' period or by the value of one column, and copies the shown rows to the clipboard.
' selectAuditTrail is the only path to the database: it opens its own connection, creates the
' database and table if they are absent, and runs a query chosen by ComboBox1. It keeps the result
' in ds and rebuilds both the list view and seven distinct-value lists. The filter controls never
' query again; viewdatifiltrati rebuilds the list view from ds, using a column picked in ComboBox2
' and a value picked in ComboBox3 from those lists. Every event handler first checks fg_load so
' that setting controls during Load runs nothing, and a one-second timer reloads whenever the
' shared Variabili.fg_refresh_AuditTrail flag has been raised.
Imports MySql.Data.MySqlClient
Imports System.Text

Public Class FormAuditTrail
    ''' <summary>
    ''' Result of the last successful query; viewdatifiltrati filters this copy instead of querying
    ''' again, so it stays valid until the next successful Fill.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' True while Load is setting up controls; every change handler exits early while it is set, so
    ''' programmatic changes such as ComboBox1.SelectedIndex = 2 trigger no query.
    ''' </summary>
    Dim fg_load As Boolean = True

    ''' <summary>
    ''' 12-digit yyMMddHHmmss strings built by SetDateFromTo, used only by the custom-range query.
    ''' </summary>
    Dim From_DateMySQL As String = ""
    Dim To_DateMySQL As String = ""
    ''' <summary>
    ''' A new connection is created on every selectAuditTrail call and closed on every exit path
    ''' after it opens.
    ''' </summary>
    Dim MySQL_AuditTrail_Connection As MySqlConnection
    ''' <summary>
    ''' Distinct values of computer, user, access_point, category, remark, old_data and new_data, in
    ''' that order, collected from the loaded rows and fed into ComboBox3.
    ''' </summary>
    Dim list_1 As List(Of String)
    Dim list_2 As List(Of String)
    Dim list_3 As List(Of String)
    Dim list_4 As List(Of String)
    Dim list_5 As List(Of String)
    Dim list_6 As List(Of String)
    Dim list_7 As List(Of String)


    Private Sub FormListaAttivita_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub FormListaAttivita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fg_load = True

        ' The initial query already covers the default period, so Button1 only becomes usable
        ' after ComboBox1 changes.
        Button1.Enabled = False

        list_1 = New List(Of String)
        list_2 = New List(Of String)
        list_3 = New List(Of String)
        list_4 = New List(Of String)
        list_5 = New List(Of String)
        list_6 = New List(Of String)
        list_7 = New List(Of String)


        Me.Text = "HDServer1"

        'Panel1
        Label15.Text = Dizionario.StringaTesto(1984)

        'ListViewAuditTrail
        data_ora.Text = Dizionario.StringaTesto(1986) & " " & Dizionario.StringaTesto(1987)
        computer.Text = Dizionario.StringaTesto(1988)
        utente.Text = Dizionario.StringaTesto(1989)
        access_point.Text = Dizionario.StringaTesto(1900)
        categoria.Text = Dizionario.StringaTesto(1990)
        commento.Text = Dizionario.StringaTesto(1991)
        old_data.Text = Dizionario.StringaTesto(3470)
        new_data.Text = Dizionario.StringaTesto(3471)
        'Panel2
        Button1.Text = Dizionario.StringaTesto(73)
        Button2.Text = Dizionario.StringaTesto(6)
        Button3.Text = Dizionario.StringaTesto(1612)

        CheckBox1.Text = Dizionario.StringaTesto(3466)

        ' Item order matters: indexes 1 to 7 select list_1 to list_7 in
        ' ComboBox2_SelectedIndexChanged, and the item texts are matched again in
        ' viewdatifiltrati.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("-")
        ComboBox2.Items.Add(Dizionario.StringaTesto(1988)) ' computer
        ComboBox2.Items.Add(Dizionario.StringaTesto(1989)) ' user
        ComboBox2.Items.Add(Dizionario.StringaTesto(1900)) ' access_point
        ComboBox2.Items.Add(Dizionario.StringaTesto(1990)) ' category
        ComboBox2.Items.Add(Dizionario.StringaTesto(1991)) ' remark
        ComboBox2.Items.Add(Dizionario.StringaTesto(3470)) ' old_data
        ComboBox2.Items.Add(Dizionario.StringaTesto(3471)) ' new_data

        ComboBox2.Text = "-"

        CheckBox1.Checked = False
        ComboBox2.Enabled = CheckBox1.Checked
        ComboBox3.Enabled = CheckBox1.Checked

        ComboBox1.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox1.Items.Add(Dizionario.StringaTesto(3121))
        ComboBox1.Items.Add(Dizionario.StringaTesto(1999))
        ComboBox1.Items.Add(Dizionario.StringaTesto(2000))
        ComboBox1.Items.Add(Dizionario.StringaTesto(2001))
        ComboBox1.Items.Add(Dizionario.StringaTesto(2002))
        ComboBox1.Items.Add(Dizionario.StringaTesto(2003))
        ' Index 2 is the current-day period; the SelectedIndexChanged event this raises returns at
        ' once because fg_load is still True.
        ComboBox1.SelectedIndex = 2

        'Panel3


        Label1.Text = Dizionario.StringaTesto(2004)
        Label2.Text = Dizionario.StringaTesto(2005)

        ' Cleared before the first load so the timer's first tick does not repeat the query about
        ' to run.
        Variabili.fg_refresh_AuditTrail = False


        Cursor = Cursors.WaitCursor

        selectAuditTrail()

        Cursor = Cursors.Default

        ' The timer only polls the shared refresh flag once a second; it does not reload unless
        ' the flag is set.
        Timer1.Interval = 1000
        Timer1.Enabled = True


        ' From here on the change handlers respond to the user.
        fg_load = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes the day from the *_0 pickers and the time of day from the *_1 pickers, so date and
    ''' time are chosen separately. The year keeps only its last two digits, giving yyMMddHHmmss; a
    ''' time of 9:05:03, for example, contributes "090503".
    ''' </summary>
    Private Sub SetDateFromTo()

        Dim dataA As Date = dt_picker_DA_0.Value
        Dim dataA1 As Date = dt_picker_DA_1.Value

        From_DateMySQL = String.Format("{0:0000}", dataA.Year).Substring(2) & String.Format("{0:00}", dataA.Month) & String.Format("{0:00}", dataA.Day) & String.Format("{0:00}", dataA1.Hour) & String.Format("{0:00}", dataA1.Minute) & String.Format("{0:00}", dataA1.Second)

        Dim dataB As Date = dt_picker_A_0.Value
        Dim dataB1 As Date = dt_picker_A_1.Value

        To_DateMySQL = String.Format("{0:0000}", dataB.Year).Substring(2) & String.Format("{0:00}", dataB.Month) & String.Format("{0:00}", dataB.Day) & String.Format("{0:00}", dataB1.Hour) & String.Format("{0:00}", dataB1.Minute) & String.Format("{0:00}", dataB1.Second)

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If fg_load Then

            Exit Sub

        End If

        ' If the filter box was checked, clearing it raises CheckBox1_CheckedChanged, which runs
        ' selectAuditTrail itself before the call below.
        CheckBox1.Checked = False
        ComboBox2.Enabled = CheckBox1.Checked
        ComboBox3.Enabled = CheckBox1.Checked

        selectAuditTrail()
        Button1.Enabled = False

    End Sub

    ''' <summary>
    ''' Loads rows for the period chosen in ComboBox1 and refreshes ds, the list view and the
    ''' distinct-value lists. It returns silently on any connection, schema or query failure.
    ''' </summary>
    Private Sub selectAuditTrail()

        ' With no monitor connection the method does nothing, and the list keeps whatever it
        ' showed before.
        If Variabili.fg_mysql_connected_monitor = False Then
            Exit Sub
        End If


        Dim database_name As String
        database_name = "hd35ap_s"

        Dim sSQL As String
        Dim da_audit As MySqlDataAdapter
        Dim cb_audit As MySqlCommandBuilder

        Try
            Dim connStr2 As String
            connStr2 = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)
            MySQL_AuditTrail_Connection = New MySqlConnection(connStr2)
            MySQL_AuditTrail_Connection.Open()

            Dim command2 As MySqlCommand
            ' Creating the database and table on demand lets the form open against an empty server
            ' without failing.
            command2 = New MySqlCommand("create database if not exists " & database_name & ";", MySQL_AuditTrail_Connection)
            command2.ExecuteNonQuery()

            command2 = New MySqlCommand("use hd35ap_s;", MySQL_AuditTrail_Connection)
            command2.ExecuteNonQuery()

        Catch ep As Exception
            ' The connection may not exist if building it threw, hence the check before closing.
            If MySQL_AuditTrail_Connection IsNot Nothing Then MySQL_AuditTrail_Connection.Close()
            Exit Sub
        End Try

        Try
            Dim cmSQL As String

            cmSQL = ""
            cmSQL = "create table if not exists " & database_name & ".audit_trail_rev2 (" & vbCrLf

            cmSQL = cmSQL & "DATE_TIME datetime," & vbCrLf
            cmSQL = cmSQL & "DATE_TIME_DOUBLE double," & vbCrLf
            cmSQL = cmSQL & "computer varchar(255)," & vbCrLf
            cmSQL = cmSQL & "user varchar(255)," & vbCrLf
            cmSQL = cmSQL & "access_point varchar(10)," & vbCrLf
            cmSQL = cmSQL & "category varchar(255)," & vbCrLf
            cmSQL = cmSQL & "remark varchar(255)," & vbCrLf
            cmSQL = cmSQL & "old_data varchar(255)," & vbCrLf
            cmSQL = cmSQL & "new_data varchar(255)," & vbCrLf
            ' DATE_TIME_DOUBLE is the key, so two rows with the same value of that column cannot
            ' both be stored.
            cmSQL = cmSQL & "primary key (DATE_TIME_DOUBLE)) " & vbCrLf
            cmSQL = cmSQL & ";"

            Dim command2 As MySqlCommand
            command2 = New MySqlCommand(cmSQL, MySQL_AuditTrail_Connection)
            command2.ExecuteNonQuery()

        Catch eq As Exception
            MySQL_AuditTrail_Connection.Close()
            Exit Sub
        End Try

        sSQL = ""
        ' Recomputed on every call, even for periods that do not use the custom range.
        SetDateFromTo()

        ' The custom-range panel is hidden here and shown again only for Case 1.
        Panel3.Visible = False

        Select Case ComboBox1.SelectedIndex

            Case 0
                sSQL = "select * from " & database_name & ".audit_trail_rev2;"

            Case 1
                ' The bounds are unquoted 12-digit numbers that MySQL compares against the
                ' datetime column, reading them as yyMMddHHmmss.
                sSQL = "select * from " & database_name & ".audit_trail_rev2 where DATE_TIME between " & From_DateMySQL & " and " & To_DateMySQL & " order BY DATE_TIME;"
                Panel3.Visible = True

            Case 2
                Dim DataFormD As DateTime
                DataFormD = Now
                ' Here the year pattern "{0:00}" still prints all four digits, so the bounds are
                ' 14-digit yyyyMMddHHmmss numbers covering the whole current day.
                Dim dataFrom As String = String.Format("{0:00}", DataFormD.Year) & String.Format("{0:00}", DataFormD.Month) & String.Format("{0:00}", DataFormD.Day) & "000000"
                Dim dataTo As String = String.Format("{0:00}", DataFormD.Year) & String.Format("{0:00}", DataFormD.Month) & String.Format("{0:00}", DataFormD.Day) & "235959"
                sSQL = "select * from " & database_name & ".audit_trail_rev2 where DATE_TIME between " & dataFrom & " and " & dataTo & " order by DATE_TIME;"

            Case 3
                Dim DataFormD As DateTime
                DataFormD = Now

                Dim LastMonday As DateTime = DataFormD
                ' DayOfWeek counts Sunday as 0, so Monday gives 0 days back and Wednesday gives 2.
                ' Sunday gives -1 and is mapped to 6, so the week runs Monday to Sunday.
                Dim numero_giorno As Integer = DataFormD.DayOfWeek - 1
                If numero_giorno < 0 Then
                    numero_giorno = 6
                End If
                LastMonday = LastMonday.AddDays(-numero_giorno)

                Dim dataFrom As String = String.Format("{0:00}", LastMonday.Year) & String.Format("{0:00}", LastMonday.Month) & String.Format("{0:00}", LastMonday.Day) & "000000"
                Dim dataTo As String = String.Format("{0:00}", DataFormD.Year) & String.Format("{0:00}", DataFormD.Month) & String.Format("{0:00}", DataFormD.Day) & "235959"
                sSQL = "select * from " & database_name & ".audit_trail_rev2 where DATE_TIME between " & dataFrom & " and " & dataTo & " order by DATE_TIME;"

            Case 4
                Dim DataFormD As DateTime
                DataFormD = Now

                ' The range starts on day 01 of the current month at midnight and ends at the end
                ' of today.
                Dim dataFrom As String = String.Format("{0:00}", DataFormD.Year) & String.Format("{0:00}", DataFormD.Month) & "01" & "000000"
                Dim dataTo As String = String.Format("{0:00}", DataFormD.Year) & String.Format("{0:00}", DataFormD.Month) & String.Format("{0:00}", DataFormD.Day) & "235959"
                sSQL = "select * from " & database_name & ".audit_trail_rev2 where DATE_TIME between " & dataFrom & " and " & dataTo & " order by DATE_TIME;"
            Case 5
                ' Returns just the single newest row by DATE_TIME.
                sSQL = "select * from " & database_name & ".audit_trail_rev2 order by DATE_TIME desc limit 1;" & vbCrLf
        End Select

        da_audit = New MySqlDataAdapter(sSQL, MySQL_AuditTrail_Connection)
        cb_audit = New MySqlCommandBuilder(da_audit)

        ' The same query is also placed on the shared Variabili adapter and command builder, bound
        ' to Variabili.MySQL_Connection rather than the local connection; that adapter is not
        ' filled here.
        Variabili.da = New MySqlDataAdapter(sSQL, Variabili.MySQL_Connection)
        Variabili.cb = New MySqlCommandBuilder(Variabili.da)

        Try
            ' Filling a fresh DataSet means a failed Fill leaves ds, the list view and the lists
            ' with their previous contents.
            Dim ds_new As New DataSet
            da_audit.Fill(ds_new)
            ds = ds_new
            ListViewAuditTrail.Items.Clear()
            list_1.Clear()
            list_2.Clear()
            list_3.Clear()
            list_4.Clear()
            list_5.Clear()
            list_6.Clear()
            list_7.Clear()

            If ds.Tables(0).Rows.Count > 0 Then
                For count As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    Dim dataRow As DataRow = ds.Tables(0).Rows(count)
                    ' Rows marked deleted are skipped both here and in viewdatifiltrati.
                    If dataRow.RowState = DataRowState.Deleted Then
                    Else
                        Dim ListedItem As ListViewItem
                        ListedItem = New ListViewItem(dataRow("DATE_TIME").ToString)
                        ListedItem.SubItems.Add(dataRow("computer").ToString)
                        ListedItem.SubItems.Add(dataRow("user").ToString)
                        ListedItem.SubItems.Add(dataRow("access_point").ToString)
                        ListedItem.SubItems.Add(dataRow("category").ToString)
                        ListedItem.SubItems.Add(dataRow("remark").ToString)
                        ListedItem.SubItems.Add(dataRow("old_data").ToString)
                        ListedItem.SubItems.Add(dataRow("new_data").ToString)
                        ListViewAuditTrail.Items.Add(ListedItem)

                        ' Each column's values are collected here so ComboBox3 can offer only
                        ' values that occur in the loaded rows.
                        add_lista_1(dataRow("computer").ToString)
                        add_lista_2(dataRow("user").ToString)
                        add_lista_3(dataRow("access_point").ToString)
                        add_lista_4(dataRow("category").ToString)
                        add_lista_5(dataRow("remark").ToString)
                        add_lista_6(dataRow("old_data").ToString)
                        add_lista_7(dataRow("new_data").ToString)

                    End If
                Next

            End If

        Catch ey As Exception
            MySQL_AuditTrail_Connection.Close()
            Exit Sub
        End Try

        MySQL_AuditTrail_Connection.Close()

    End Sub

    ''' <summary>
    ''' Adds the value only if it is not already present, using a linear scan, so the list keeps
    ''' first-seen order without duplicates. For example, the inputs A, B, A give [A, B].
    ''' add_lista_2 to add_lista_7 do the same for their own lists.
    ''' </summary>
    Private Sub add_lista_1(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_1.Count - 1
            If list_1.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_1.Add(val)
        End If
    End Sub

    Private Sub add_lista_2(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_2.Count - 1
            If list_2.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_2.Add(val)
        End If
    End Sub

    Private Sub add_lista_3(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_3.Count - 1
            If list_3.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_3.Add(val)
        End If
    End Sub

    Private Sub add_lista_4(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_4.Count - 1
            If list_4.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_4.Add(val)
        End If
    End Sub

    Private Sub add_lista_5(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_5.Count - 1
            If list_5.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_5.Add(val)
        End If
    End Sub

    Private Sub add_lista_6(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_6.Count - 1
            If list_6.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_6.Add(val)
        End If
    End Sub

    Private Sub add_lista_7(ByVal val As String)
        Dim fg_presente As Boolean = False
        For k As Integer = 0 To list_7.Count - 1
            If list_7.Item(k) = val Then
                fg_presente = True
                Exit For
            End If
        Next
        If fg_presente = False Then
            list_7.Add(val)
        End If
    End Sub

    ''' <summary>
    ''' Choosing a period only shows or hides the custom-range panel and enables Button1; the query
    ''' runs when Button1 is clicked.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        If fg_load Then

            Exit Sub

        End If

        Select Case ComboBox1.SelectedIndex

            Case 1

                Panel3.Visible = True

            Case Else

                Panel3.Visible = False

        End Select

        Button1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Timer1.Interval = 1000

        ' The flag is set outside this form; it is cleared before querying so a request raised
        ' during the reload is served on the next tick.
        If Variabili.fg_refresh_AuditTrail = True Then

            Cursor = Cursors.WaitCursor

            Variabili.fg_refresh_AuditTrail = False

            selectAuditTrail()
            ' Reapplies the active filter to the reloaded rows so a refresh does not silently drop
            ' the user's selection.
            If CheckBox1.Checked = True Then
                viewdatifiltrati(ComboBox3.Text)
            End If


            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Copies the header and every shown row as tab-separated text. A tab follows each cell,
    ''' including the last one, and CRLF ends each line. It assumes each item has at least as many
    ''' sub-items as the list view has columns.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Clipboard.Clear()
        Dim str As New StringBuilder
        For iC As Integer = 0 To ListViewAuditTrail.Columns.Count - 1
            str.Append(ListViewAuditTrail.Columns.Item(iC).Text)
            str.Append(ControlChars.Tab)
        Next

        str.Append(ControlChars.CrLf)
        For iR As Integer = 0 To ListViewAuditTrail.Items.Count - 1
            For iC As Integer = 0 To ListViewAuditTrail.Columns.Count - 1
                str.Append(ListViewAuditTrail.Items.Item(iR).SubItems(iC).Text)
                str.Append(ControlChars.Tab)
            Next
            str.Append(ControlChars.CrLf)
        Next

        Clipboard.SetText(str.ToString())

        stampa()

    End Sub

    Private Sub stampa()


        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the list view from ds, keeping rows whose chosen column's text equals val exactly,
    ''' without querying the server.
    ''' </summary>
    Private Sub viewdatifiltrati(ByVal val As String)

        Dim number As Integer = 1 ' indice colonna

        ' Maps the ComboBox2 text to a column index in the create-table order: 0 DATE_TIME, 1
        ' DATE_TIME_DOUBLE, 2 computer through 8 new_data. For example, choosing the user entry
        ' gives 3, so rows are compared on their user column. "-" and unknown texts fall back to
        ' DATE_TIME.
        Select Case ComboBox2.Text

            Case "-"

                number = 0

            Case Dizionario.StringaTesto(1988) ' pc name
                number = 2

            Case Dizionario.StringaTesto(1989) ' user
                number = 3

            Case Dizionario.StringaTesto(1900) ' access point
                number = 4

            Case Dizionario.StringaTesto(1990) ' Categoria
                number = 5

            Case Dizionario.StringaTesto(1991) ' remark
                number = 6

            Case Dizionario.StringaTesto(3470) ' old data
                number = 7

            Case Dizionario.StringaTesto(3471) ' new data
                number = 8

            Case Else

                number = 0

        End Select


        ListViewAuditTrail.Items.Clear()


        ' ds starts as an empty DataSet, so this guard avoids indexing a missing table before any
        ' query has succeeded.
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For count As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Dim dataRow As DataRow = ds.Tables(0).Rows(count)
                If dataRow.RowState = DataRowState.Deleted Then
                Else
                    ' A NULL field converts to an empty string, so an empty val matches rows whose
                    ' column is empty or NULL.
                    If dataRow(number).ToString = val Then
                        Dim ListedItem As ListViewItem
                        ListedItem = New ListViewItem(dataRow("DATE_TIME").ToString)
                        ListedItem.SubItems.Add(dataRow("computer").ToString)
                        ListedItem.SubItems.Add(dataRow("user").ToString)
                        ListedItem.SubItems.Add(dataRow("access_point").ToString)
                        ListedItem.SubItems.Add(dataRow("category").ToString)
                        ListedItem.SubItems.Add(dataRow("remark").ToString)
                        ListedItem.SubItems.Add(dataRow("old_data").ToString)
                        ListedItem.SubItems.Add(dataRow("new_data").ToString)
                        ListViewAuditTrail.Items.Add(ListedItem)
                    End If
                End If
            Next
        End If


    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        If fg_load Then

            Exit Sub

        End If

        ' ComboBox3 always lists values for the column just chosen; index 0 ("-") leaves it empty.
        ComboBox3.Items.Clear()

        Select Case ComboBox2.SelectedIndex

            Case 0
            Case 1
                For k As Integer = 0 To list_1.Count - 1
                    ComboBox3.Items.Add(list_1.Item(k))
                Next
            Case 2
                For k As Integer = 0 To list_2.Count - 1
                    ComboBox3.Items.Add(list_2.Item(k))
                Next
            Case 3
                For k As Integer = 0 To list_3.Count - 1
                    ComboBox3.Items.Add(list_3.Item(k))
                Next
            Case 4
                For k As Integer = 0 To list_4.Count - 1
                    ComboBox3.Items.Add(list_4.Item(k))
                Next
            Case 5
                For k As Integer = 0 To list_5.Count - 1
                    ComboBox3.Items.Add(list_5.Item(k))
                Next
            Case 6
                For k As Integer = 0 To list_6.Count - 1
                    ComboBox3.Items.Add(list_6.Item(k))
                Next
            Case 7
                For k As Integer = 0 To list_7.Count - 1
                    ComboBox3.Items.Add(list_7.Item(k))
                Next
        End Select

        ' Filters at once with whatever text ComboBox3 currently holds, before the user picks a
        ' value.
        viewdatifiltrati(ComboBox3.Text)

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

        If fg_load Then

            Exit Sub

        End If

        viewdatifiltrati(ComboBox3.Text)

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If fg_load Then

            Exit Sub

        End If


        ComboBox2.Enabled = CheckBox1.Checked
        ComboBox3.Enabled = CheckBox1.Checked


        ' Checking the box filters the rows already loaded; unchecking it queries again to restore
        ' the unfiltered list.
        If CheckBox1.Checked = True Then
            viewdatifiltrati(ComboBox3.Text)
        Else
            selectAuditTrail()
        End If

    End Sub
End Class
