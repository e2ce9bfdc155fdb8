' Saves the current device layout as a named configuration in MySQL, nudges the selected device
' window, bulk-checks list items and tiles the monitor and graph windows. On a save, saveconfigAs
' copies every row of ds_infonet_server whose fgViewSN is "1" into a dataset that has the live
' table's column layout, then overwrites its layout columns with the current bounds of form_device
' and form_graph. It passes that dataset to salvaInTabella, which first calls
' save_infonet_server_list to register the name and get its numeric id. Only then can it call
' CreaTabella_infonet_server, because the table name is built from that id, and it writes every
' row with one parameterised REPLACE. fg_load stays raised while a save and the reload that
' follows it run, and nameSaveAs carries the chosen name from the dialog to the writer.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports TcpComm
Imports Ionic.Zip
Imports System.Threading.Thread

Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the selected device window one pixel left, but only in view 0; in views 1 and 2 the
    ''' call has no effect. SelectedGraph_index is used directly as the index into form_device.
    ''' </summary>
    Private Sub move_left()
        Dim index As Integer
        index = SelectedGraph_index
        Select Case fg_View_global
            Case 0
                ' Only X changes: a window at (10,20) ends at (9,20).
                form_device(index).Location = New Point(form_device(index).Location.X - 1, form_device(index).Location.Y)
            Case 1

            Case 2

        End Select

    End Sub
    ''' <summary>
    ''' Same as move_left but one pixel up, and only in view 0. A window at (10,20) ends at (10,19).
    ''' </summary>
    Private Sub move_up()
        Dim index As Integer
        index = SelectedGraph_index
        Select Case fg_View_global
            Case 0
                form_device(index).Location = New Point(form_device(index).Location.X, form_device(index).Location.Y - 1)
            Case 1

            Case 2

        End Select

    End Sub
    ''' <summary>
    ''' Same as move_up but one pixel down. A window at (10,20) ends at (10,21); views 1 and 2 are
    ''' ignored.
    ''' </summary>
    Private Sub move_down()
        Dim index As Integer
        index = SelectedGraph_index
        Select Case fg_View_global
            Case 0
                form_device(index).Location = New Point(form_device(index).Location.X, form_device(index).Location.Y + 1)
            Case 1

            Case 2

        End Select

    End Sub

    ''' <summary>
    ''' Checks every device row. Each Checked change makes the ListView raise its ItemCheck and
    ''' ItemChecked events once per item, so any handlers run once per row. An empty list is left as
    ''' it is.
    ''' </summary>
    Private Sub Tb_selectAll_device_Click(sender As Object, e As EventArgs) Handles Tb_selectAll_device.Click
        Dim i As Integer
        If ListView_devices.Items.Count > 0 Then
            For i = 0 To ListView_devices.Items.Count - 1
                ListView_devices.Items.Item(i).Checked = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Unchecks every device row, raising the ListView check events once per row whose state
    ''' changes.
    ''' </summary>
    Private Sub Tb_select_none_device_Click(sender As Object, e As EventArgs) Handles Tb_select_none_device.Click
        Dim i As Integer
        If ListView_devices.Items.Count > 0 Then
            For i = 0 To ListView_devices.Items.Count - 1
                ListView_devices.Items.Item(i).Checked = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks every parameter row in ListView_parameters; an empty list is left unchanged.
    ''' </summary>
    Private Sub Tb_select_All_parameters_Click(sender As Object, e As EventArgs) Handles Tb_select_All_parameters.Click
        Dim i As Integer
        If ListView_parameters.Items.Count > 0 Then
            For i = 0 To ListView_parameters.Items.Count - 1
                ListView_parameters.Items.Item(i).Checked = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Unchecks every parameter row in ListView_parameters; an empty list is left unchanged.
    ''' </summary>
    Private Sub Tb_select_None_parameters_Click(sender As Object, e As EventArgs) Handles Tb_select_None_parameters.Click
        Dim i As Integer
        If ListView_parameters.Items.Count > 0 Then
            For i = 0 To ListView_parameters.Items.Count - 1
                ListView_parameters.Items.Item(i).Checked = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Saves the visible devices and their window layout under a name. If nome is empty, the name
    ''' is asked for in FormSaveAs. After saving, it reopens the saved configuration and refreshes
    ''' the file list.
    ''' </summary>
    Private Sub saveconfigAs(Optional nome As String = "")
        Dim ds21 As New DataSet
        Dim command As MySqlCommand
        Dim query_str As String
        Dim adp As MySqlDataAdapter
        Dim builder As MySqlCommandBuilder
        Dim i As Integer
        Dim j As Integer
        Dim c As Integer
        Dim mysql_cn_p As MySqlConnection

        ' Returns at once without touching the cursor or fg_load, so nothing needs to be restored
        ' on this path.
        If fg_mysql_connected_monitor = False Then
            Exit Sub
        End If
        ' fg_load is lowered again on every later exit: in the Catch after the fill fails, and at
        ' the end of the method.
        fg_load = True
        Me.Cursor = Cursors.WaitCursor
        ' nameSaveAs is preset to nome and read only after the dialog closes. If it is still empty
        ' at that point, for example after a cancel, nothing is saved, but the timer and cursor
        ' reset below still run.
        nameSaveAs = nome
        If nome = "" Then
        ' The dialog opens with the current device list label as the proposed name.
        FormSaveAs.TextBox_fileName.Text = Label_device_list.Text
        FormSaveAs.TextBox_fileName.Select()
        FormSaveAs.ShowDialog()
        End If
        If nameSaveAs <> "" Then
            ds21.Clear()
            mysql_cn_p = New MySqlConnection(connStr_MySQL)
            mysql_cn_p.Open()
            ' The select on hd35ap_s.infonet_server is run only to get the column layout for the
            ' "temp" table; its rows are thrown away right after the fill.
            query_str = "select * from hd35ap_s." & ds_infonet_server.Tables("infonet_server").TableName & ";"
            adp = New MySqlDataAdapter(query_str, mysql_cn_p)
            builder = New MySqlCommandBuilder(adp)
            Try
                ' If the fill fails, the connection is disposed, the cursor and fg_load are reset,
                ' the error is shown and nothing is saved.
                adp.Fill(ds21, "temp")
            Catch ex As Exception
                mysql_cn_p.Dispose()
                Me.Cursor = Cursors.Default
                fg_load = False
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            mysql_cn_p.Dispose()
            ' Emptying the rows keeps the columns, so rows added below have the same column order
            ' as the live table.
            ds21.Tables("temp").Rows.Clear()
            c = 0
            ' i indexes both the rows of infonet_server and the form_device and form_graph arrays,
            ' so those arrays must line up with the table rows position by position.
            For i = 0 To ds_infonet_server.Tables("infonet_server").Rows.Count - 1

                ' Only rows whose fgViewSN is "1" are copied, and c counts copied rows separately
                ' from i. Example: with flags 1,0,1,1, source rows 0, 2 and 3 become temp rows 0,
                ' 1 and 2.
                If ds_infonet_server.Tables("infonet_server").Rows(i)("fgViewSN").ToString = "1" Then
                    ds21.Tables("temp").Rows.Add()

                    ' The copy goes by column position, not by name. It relies on "temp" having at
                    ' least as many columns as ds_infonet_server, in the same order.
                    For j = 0 To ds_infonet_server.Tables("infonet_server").Columns.Count - 1
                        ds21.Tables("temp").Rows(c)(j) = ds_infonet_server.Tables("infonet_server").Rows(i)(j)
                    Next
                    ' These columns are overwritten after the copy, so the saved layout is always
                    ' the windows' current bounds and never the values held in the table.
                    ds21.Tables("temp").Rows(c)("x_form") = form_device(i).Bounds.Location.X
                    ds21.Tables("temp").Rows(c)("y_form") = form_device(i).Bounds.Location.Y
                    ds21.Tables("temp").Rows(c)("w_form") = form_device(i).Bounds.Width
                    ds21.Tables("temp").Rows(c)("h_form") = form_device(i).Bounds.Height

                    ds21.Tables("temp").Rows(c)("x_graph") = form_graph(i).Bounds.Location.X
                    ds21.Tables("temp").Rows(c)("y_graph") = form_graph(i).Bounds.Location.Y
                    ds21.Tables("temp").Rows(c)("w_graph") = form_graph(i).Bounds.Width
                    ds21.Tables("temp").Rows(c)("h_graph") = form_graph(i).Bounds.Height

                    c = c + 1
                End If
            Next

            ' Writes the collected rows under the chosen name; see salvaInTabella for what happens
            ' when it fails.
            salvaInTabella(ds21, nameSaveAs)
            ' fg_load is raised again around the reload, so openConfiguration and
            ' Refresh_file_list run while it is set. It is then lowered before the common exit
            ' below.
            fg_load = True
            openConfiguration(nameSaveAs)
            Refresh_file_list()
            fg_load = False

        End If

        ' Runs on every path past the connection check, including a cancelled dialog.
        timer1.Interval = 100
        Me.Cursor = Cursors.Default
        fg_load = False

    End Sub
    ''' <summary>
    ''' Registers nometabella in infonet_server_list, makes sure a table named
    ''' infonet_server_&lt;id&gt; exists, and writes all rows of ds.Tables("temp") into it with one
    ''' REPLACE statement. It checks fg_mysql_connected, a different flag from the
    ''' fg_mysql_connected_monitor flag checked in saveconfigAs.
    ''' </summary>
    Private Sub salvaInTabella(ByVal ds As DataSet, nometabella As String)
        Dim str_riga As String = ""
        Dim configurazione(12) As String
        Dim str_app As String
        Dim j As Integer
        Dim k As Integer
        Dim index_macaddress_get As Integer
        Dim str_macaddress_get As String
        Dim id As Integer
        Dim fgIsNew As Boolean
        Dim fg_update As Boolean
        Dim str_id As String
        Dim fg_insert_riga As Boolean
        Dim fg_update_riga As Boolean
        Dim fg_insert_str As String
        Dim fg_update_str As String
        Dim str_app2 As String
        Dim fgIsEmpty As Boolean
        Dim query As String
        Dim mysqlconnection As MySqlConnection
        Dim mySqlCommand As MySqlCommand
        Dim mysql_command1 As String
        Dim nome_tabella As String
        Dim param_name As String

        If fg_mysql_connected = False Then
            Exit Sub
        End If
        ' A result of -1 means registration failed or the name was not found. The method then
        ' stops with no message and no write.
        id = save_infonet_server_list(nometabella)
        If id = -1 Then Exit Sub
        ' Example: an id of 7 gives the table hd35ap_s.infonet_server_7.
        nome_tabella = "infonet_server_" + id.ToString
        ' With zero rows, no table is created and nothing is written, yet the name is already
        ' registered in infonet_server_list with a fresh last_date.
        If (ds.Tables("temp").Rows.Count > 0) Then
            CreaTabella_infonet_server(nome_tabella)
            ' The list holds 231 columns: 12 instrument fields, 12 channel blocks of 10, 9 layout
            ' and address fields, 6 groups of 12 per-channel settings, 6 log fields and 12 name
            ' flags. Values are bound by column position k, so "temp" must have exactly these
            ' columns in this order. A different count makes MySQL reject the statement.
            str_riga = " (macaddress,apmacaddress,fgviewsn,instrsn,addrid,instrtype,instrmodel,groupname,usercode,instrfirmver,instrfirmdate,recstruct," _
                & "fgtype_1,type_1,text_1,um_1,al_low_1,al_high_1,min_y_1,max_y_1,color_1,res_1," _
               & "fgtype_2,type_2,text_2,um_2,al_low_2,al_high_2,min_y_2,max_y_2,color_2,res_2," _
               & "fgtype_3,type_3,text_3,um_3,al_low_3,al_high_3,min_y_3,max_y_3,color_3,res_3," _
               & "fgtype_4,type_4,text_4,um_4,al_low_4,al_high_4,min_y_4,max_y_4,color_4,res_4," _
               & "fgtype_5,type_5,text_5,um_5,al_low_5,al_high_5,min_y_5,max_y_5,color_5,res_5," _
               & "fgtype_6,type_6,text_6,um_6,al_low_6,al_high_6,min_y_6,max_y_6,color_6,res_6," _
               & "fgtype_7,type_7,text_7,um_7,al_low_7,al_high_7,min_y_7,max_y_7,color_7,res_7," _
               & "fgtype_8,type_8,text_8,um_8,al_low_8,al_high_8,min_y_8,max_y_8,color_8,res_8," _
               & "fgtype_9,type_9,text_9,um_9,al_low_9,al_high_9,min_y_9,max_y_9,color_9,res_9," _
               & "fgtype_10,type_10,text_10,um_10,al_low_10,al_high_10,min_y_10,max_y_10,color_10,res_10," _
               & "fgtype_11,type_11,text_11,um_11,al_low_11,al_high_11,min_y_11,max_y_11,color_11,res_11," _
               & "fgtype_12,type_12,text_12,um_12,al_low_12,al_high_12,min_y_12,max_y_12,color_12,res_12," _
               & "x_form,y_form,w_form,h_form,ipaddress,x_graph,y_graph,w_graph,h_graph," _
               & "ch0_fgchpresent,ch1_fgchpresent,ch2_fgchpresent,ch3_fgchpresent,ch4_fgchpresent,ch5_fgchpresent," _
               & "ch6_fgchpresent,ch7_fgchpresent,ch8_fgchpresent,ch9_fgchpresent,ch10_fgchpresent,ch11_fgchpresent," _
               & "ch0_maxth,ch1_maxth,ch2_maxth,ch3_maxth,ch4_maxth,ch5_maxth,ch6_maxth,ch7_maxth,ch8_maxth," _
               & "ch9_maxth,ch10_maxth,ch11_maxth," _
               & "ch0_minth,ch1_minth,ch2_minth,ch3_minth,ch4_minth,ch5_minth,ch6_minth,ch7_minth,ch8_minth," _
               & "ch9_minth,ch10_minth,ch11_minth," _
               & "ch0_increment,ch1_increment,ch2_increment,ch3_increment,ch4_increment,ch5_increment,ch6_increment,ch7_increment,ch8_increment," _
               & "ch9_increment,ch10_increment,ch11_increment," _
               & "ch0_isteresi_soglia,ch1_isteresi_soglia,ch2_isteresi_soglia,ch3_isteresi_soglia,ch4_isteresi_soglia,ch5_isteresi_soglia," _
               & "ch6_isteresi_soglia,ch7_isteresi_soglia,ch8_isteresi_soglia,ch9_isteresi_soglia,ch10_isteresi_soglia,ch11_isteresi_soglia," _
               & "ch0_isteresi_temporale,ch1_isteresi_temporale,ch2_isteresi_temporale,ch3_isteresi_temporale,ch4_isteresi_temporale,ch5_isteresi_temporale," _
               & "ch6_isteresi_temporale,ch7_isteresi_temporale,ch8_isteresi_temporale,ch9_isteresi_temporale,ch10_isteresi_temporale,ch11_isteresi_temporale," _
               & "rf_log_time,meas_time,logmode,logstatus,nlog_page,fg_presenza_isteresi," _
               & "ch0_fgmeasname_config,ch1_fgmeasname_config,ch2_fgmeasname_config,ch3_fgmeasname_config,ch4_fgmeasname_config,ch5_fgmeasname_config," _
               & "ch6_fgmeasname_config,ch7_fgmeasname_config,ch8_fgmeasname_config,ch9_fgmeasname_config,ch10_fgmeasname_config,ch11_fgmeasname_config)" _
                & " values "
            ' One command holds the parameters for every row, so all rows go to the server in a
            ' single statement.
            mySqlCommand = New MySqlCommand()
            str_app = ""
            ' Builds one group of placeholders per row. With two rows the text is
            ' "(@p0_0,...,@p0_230),(@p1_0,...,@p1_230)", and every name is unique because it
            ' carries both the row and the column index.
            For j = 0 To ds.Tables("temp").Rows.Count - 1
                str_app = str_app & " ("

                For k = 0 To ds.Tables("temp").Columns.Count - 1
                    param_name = "@p" & j.ToString & "_" & k.ToString
                    str_app = str_app & param_name
                    ' Every non-null value is sent as its string form, and MySQL converts it to the column
                    ' type on insert. A DBNull is sent as NULL.
                    If IsDBNull(ds.Tables("temp").Rows(j)(k)) Then
                        mySqlCommand.Parameters.AddWithValue(param_name, DBNull.Value)
                    Else
                        mySqlCommand.Parameters.AddWithValue(param_name, ds.Tables("temp").Rows(j)(k).ToString)
                    End If
                    ' A comma goes after every placeholder except the last one in the row.
                    If k <> ds.Tables("temp").Columns.Count - 1 Then
                        str_app = str_app & ","
                    End If
                Next

                ' Groups are separated by commas, and the last group closes without one, so the
                ' VALUES list stays valid for any row count of one or more.
                If j = ds.Tables("temp").Rows.Count - 1 Then
                    str_app = str_app & ")"
                Else
                    str_app = str_app & "),"
                End If
            Next
            ' REPLACE works on the primary key macaddress. An existing row with the same
            ' macaddress is deleted and inserted again. If two rows in "temp" share a macaddress,
            ' the later one in the statement is the one kept.
            mysql_command1 = "replace into hd35ap_s." & nome_tabella & str_riga & str_app
            mysqlconnection = New MySqlConnection(connStr_MySQL)
            Try
                mysqlconnection.Open()
                mySqlCommand.CommandText = mysql_command1
                mySqlCommand.Connection = mysqlconnection
                mySqlCommand.ExecuteNonQuery()
            Catch ex As Exception
                mysqlconnection.Dispose()
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            mysqlconnection.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Adds nometabella to infonet_server_list, or refreshes last_date when the insert hits an
    ''' existing key, and returns the row id stored for that name. It returns -1 when the statement
    ''' fails or no row matches.
    ''' </summary>
    Private Function save_infonet_server_list(ByVal nometabella As String) As Integer
        Dim mysqlconnection As MySqlConnection
        Dim query As String
        Dim mySqlCommand As MySqlCommand
        Dim index_macaddress_get As Integer
        Dim ds As DataSet
        Dim adp As MySqlDataAdapter
        Dim builder As MySqlCommandBuilder
        Dim id As Integer

        id = -1
        mysqlconnection = New MySqlConnection(connStr_MySQL)
        ' Open is outside both Try blocks, so a connection failure raises an exception to the
        ' caller instead of returning -1.
        mysqlconnection.Open()
        Try
            ' Only last_date is touched on a duplicate key, so an existing entry keeps its id.
            ' Saving again under the same name therefore reuses the same infonet_server_<id>
            ' table.
            query = "insert into hd35ap_s.infonet_server_list (name, last_date) values(@name, now()) on duplicate key update last_date = now();"
            mySqlCommand = New MySqlCommand(query, mysqlconnection)
            mySqlCommand.Parameters.AddWithValue("@name", nometabella)
            mySqlCommand.ExecuteNonQuery()

        Catch ex As Exception
            mysqlconnection.Dispose()
            Return -1
        End Try


        Try
            ' The name is passed as a parameter, so quotes in a configuration name do not change
            ' the SQL.
            query = "select id,name from hd35ap_s.infonet_server_list where name=@name"
            adp = New MySqlDataAdapter(query, mysqlconnection)
            adp.SelectCommand.Parameters.AddWithValue("@name", nometabella)
            builder = New MySqlCommandBuilder(adp)
            ds = New DataSet

            adp.Fill(ds, "temp")
            If (ds.Tables("temp").Rows.Count > 0) Then
                For index_macaddress_get = 0 To ds.Tables("temp").Rows.Count - 1
                    ' Both sides are trimmed before the comparison, and when several rows match,
                    ' the id of the last matching row is kept. Example: ids 3 and 9 both named "A"
                    ' give 9.
                    If ds.Tables("temp").Rows(index_macaddress_get)("name").ToString.Trim = nometabella.Trim Then
                        ' An id that does not parse as an integer throws, and the Catch below
                        ' turns that into -1.
                        id = CInt(ds.Tables("temp").Rows(index_macaddress_get)("id").ToString.Trim)
                    End If
                Next
            Else
                ' No matching row gives -1, so salvaInTabella writes nothing.
                id = -1
            End If

        Catch ex As Exception
            mysqlconnection.Dispose()
            Return -1
        End Try

        mysqlconnection.Dispose()
        Return id
    End Function
    ''' <summary>
    ''' Creates the per-configuration table if it is missing. An existing table is left as it is,
    ''' even if its columns differ from this definition.
    ''' </summary>
    Private Sub CreaTabella_infonet_server(ByVal nome_tabella As String)
        Dim mysqlconnection As MySqlConnection
        Dim query As String
        Dim mySqlCommand As MySqlCommand
        Dim nome_database As String = "hd35ap_s"

        mysqlconnection = New MySqlConnection(connStr_MySQL)
        ' Open is outside the Try, so a failed connection raises an exception to salvaInTabella. A
        ' failing CREATE is caught and ignored, and a missing table then shows up as the error
        ' message from the REPLACE that follows.
        mysqlconnection.Open()
        Try
            query = ""
            query = "create table if not exists " & nome_database & "." & nome_tabella & " (" & vbCrLf
            query &= "macaddress varchar(255)," & vbCrLf
            query &= "apmacaddress varchar(255)," & vbCrLf
            query &= "fgviewsn int," & vbCrLf
            query &= "instrsn varchar(8)," & vbCrLf
            query &= "addrid varchar(3)," & vbCrLf
            query &= "instrtype varchar(4)," & vbCrLf
            query &= "instrmodel varchar(50)," & vbCrLf
            query &= "groupname varchar(20)," & vbCrLf
            query &= "usercode varchar(20)," & vbCrLf
            query &= "instrfirmver varchar(50)," & vbCrLf
            query &= "instrfirmdate varchar(50)," & vbCrLf
            query &= "recstruct varchar(50)," & vbCrLf

            ' Each of the 12 channel blocks has the same ten columns, in the same order as the
            ' column list in salvaInTabella.
            query &= "fgtype_1 int," & vbCrLf
            query &= "type_1 int," & vbCrLf
            query &= "text_1 varchar(50)," & vbCrLf
            query &= "um_1 int," & vbCrLf
            query &= "al_low_1 double," & vbCrLf
            query &= "al_high_1 double," & vbCrLf
            query &= "min_y_1 double," & vbCrLf
            query &= "max_y_1 double," & vbCrLf
            query &= "color_1 int," & vbCrLf
            query &= "res_1 int," & vbCrLf

            query &= "fgtype_2 int," & vbCrLf
            query &= "type_2 int," & vbCrLf
            query &= "text_2 varchar(50)," & vbCrLf
            query &= "um_2 int," & vbCrLf
            query &= "al_low_2 double," & vbCrLf
            query &= "al_high_2 double," & vbCrLf
            query &= "min_y_2 double," & vbCrLf
            query &= "max_y_2 double," & vbCrLf
            query &= "color_2 int," & vbCrLf
            query &= "res_2 int," & vbCrLf

            query &= "fgtype_3 int," & vbCrLf
            query &= "type_3 int," & vbCrLf
            query &= "text_3 varchar(50)," & vbCrLf
            query &= "um_3 int," & vbCrLf
            query &= "al_low_3 double," & vbCrLf
            query &= "al_high_3 double," & vbCrLf
            query &= "min_y_3 double," & vbCrLf
            query &= "max_y_3 double," & vbCrLf
            query &= "color_3 int," & vbCrLf
            query &= "res_3 int," & vbCrLf

            query &= "fgtype_4 int," & vbCrLf
            query &= "type_4 int," & vbCrLf
            query &= "text_4 varchar(50)," & vbCrLf
            query &= "um_4 int," & vbCrLf
            query &= "al_low_4 double," & vbCrLf
            query &= "al_high_4 double," & vbCrLf
            query &= "min_y_4 double," & vbCrLf
            query &= "max_y_4 double," & vbCrLf
            query &= "color_4 int," & vbCrLf
            query &= "res_4 int," & vbCrLf

            query &= "fgtype_5 int," & vbCrLf
            query &= "type_5 int," & vbCrLf
            query &= "text_5 varchar(50)," & vbCrLf
            query &= "um_5 int," & vbCrLf
            query &= "al_low_5 double," & vbCrLf
            query &= "al_high_5 double," & vbCrLf
            query &= "min_y_5 double," & vbCrLf
            query &= "max_y_5 double," & vbCrLf
            query &= "color_5 int," & vbCrLf
            query &= "res_5 int," & vbCrLf

            query &= "fgtype_6 int," & vbCrLf
            query &= "type_6 int," & vbCrLf
            query &= "text_6 varchar(50)," & vbCrLf
            query &= "um_6 int," & vbCrLf
            query &= "al_low_6 double," & vbCrLf
            query &= "al_high_6 double," & vbCrLf
            query &= "min_y_6 double," & vbCrLf
            query &= "max_y_6 double," & vbCrLf
            query &= "color_6 int," & vbCrLf
            query &= "res_6 int," & vbCrLf

            query &= "fgtype_7 int," & vbCrLf
            query &= "type_7 int," & vbCrLf
            query &= "text_7 varchar(50)," & vbCrLf
            query &= "um_7 int," & vbCrLf
            query &= "al_low_7 double," & vbCrLf
            query &= "al_high_7 double," & vbCrLf
            query &= "min_y_7 double," & vbCrLf
            query &= "max_y_7 double," & vbCrLf
            query &= "color_7 int," & vbCrLf
            query &= "res_7 int," & vbCrLf

            query &= "fgtype_8 int," & vbCrLf
            query &= "type_8 int," & vbCrLf
            query &= "text_8 varchar(50)," & vbCrLf
            query &= "um_8 int," & vbCrLf
            query &= "al_low_8 double," & vbCrLf
            query &= "al_high_8 double," & vbCrLf
            query &= "min_y_8 double," & vbCrLf
            query &= "max_y_8 double," & vbCrLf
            query &= "color_8 int," & vbCrLf
            query &= "res_8 int," & vbCrLf

            query &= "fgtype_9 int," & vbCrLf
            query &= "type_9 int," & vbCrLf
            query &= "text_9 varchar(50)," & vbCrLf
            query &= "um_9 int," & vbCrLf
            query &= "al_low_9 double," & vbCrLf
            query &= "al_high_9 double," & vbCrLf
            query &= "min_y_9 double," & vbCrLf
            query &= "max_y_9 double," & vbCrLf
            query &= "color_9 int," & vbCrLf
            query &= "res_9 int," & vbCrLf

            query &= "fgtype_10 int," & vbCrLf
            query &= "type_10 int," & vbCrLf
            query &= "text_10 varchar(50)," & vbCrLf
            query &= "um_10 int," & vbCrLf
            query &= "al_low_10 double," & vbCrLf
            query &= "al_high_10 double," & vbCrLf
            query &= "min_y_10 double," & vbCrLf
            query &= "max_y_10 double," & vbCrLf
            query &= "color_10 int," & vbCrLf
            query &= "res_10 int," & vbCrLf

            query &= "fgtype_11 int," & vbCrLf
            query &= "type_11 int," & vbCrLf
            query &= "text_11 varchar(50)," & vbCrLf
            query &= "um_11 int," & vbCrLf
            query &= "al_low_11 double," & vbCrLf
            query &= "al_high_11 double," & vbCrLf
            query &= "min_y_11 double," & vbCrLf
            query &= "max_y_11 double," & vbCrLf
            query &= "color_11 int," & vbCrLf
            query &= "res_11 int," & vbCrLf

            query &= "fgtype_12 int," & vbCrLf
            query &= "type_12 int," & vbCrLf
            query &= "text_12 varchar(50)," & vbCrLf
            query &= "um_12 int," & vbCrLf
            query &= "al_low_12 double," & vbCrLf
            query &= "al_high_12 double," & vbCrLf
            query &= "min_y_12 double," & vbCrLf
            query &= "max_y_12 double," & vbCrLf
            query &= "color_12 int," & vbCrLf
            query &= "res_12 int," & vbCrLf
            ' These defaults apply only to inserts that leave out the layout columns. The REPLACE
            ' in salvaInTabella always names them, and a DBNull there is stored as NULL, not as
            ' the default.
            query &= "x_form int default '0'," & vbCrLf
            query &= "y_form int default '0'," & vbCrLf
            query &= "w_form int default '300'," & vbCrLf
            query &= "h_form int default '600'," & vbCrLf

            query &= "ipaddress varchar(50)," & vbCrLf
            query &= "x_graph int default '0'," & vbCrLf
            query &= "y_graph int default '0'," & vbCrLf
            query &= "w_graph int default '300'," & vbCrLf
            query &= "h_graph int default '300'," & vbCrLf
            ' The per-channel settings are stored as varchar(50). The string forms that
            ' salvaInTabella sends are kept as written.
            query &= "ch0_fgchpresent varchar(50)," & vbCrLf
            query &= "ch1_fgchpresent varchar(50)," & vbCrLf
            query &= "ch2_fgchpresent varchar(50)," & vbCrLf
            query &= "ch3_fgchpresent varchar(50)," & vbCrLf
            query &= "ch4_fgchpresent varchar(50)," & vbCrLf
            query &= "ch5_fgchpresent varchar(50)," & vbCrLf
            query &= "ch6_fgchpresent varchar(50)," & vbCrLf
            query &= "ch7_fgchpresent varchar(50)," & vbCrLf
            query &= "ch8_fgchpresent varchar(50)," & vbCrLf
            query &= "ch9_fgchpresent varchar(50)," & vbCrLf
            query &= "ch10_fgchpresent varchar(50)," & vbCrLf
            query &= "ch11_fgchpresent varchar(50)," & vbCrLf
            query &= "ch0_maxth varchar(50)," & vbCrLf
            query &= "ch1_maxth varchar(50)," & vbCrLf
            query &= "ch2_maxth varchar(50)," & vbCrLf
            query &= "ch3_maxth varchar(50)," & vbCrLf
            query &= "ch4_maxth varchar(50)," & vbCrLf
            query &= "ch5_maxth varchar(50)," & vbCrLf
            query &= "ch6_maxth varchar(50)," & vbCrLf
            query &= "ch7_maxth varchar(50)," & vbCrLf
            query &= "ch8_maxth varchar(50)," & vbCrLf
            query &= "ch9_maxth varchar(50)," & vbCrLf
            query &= "ch10_maxth varchar(50)," & vbCrLf
            query &= "ch11_maxth varchar(50)," & vbCrLf
            query &= "ch0_minth varchar(50)," & vbCrLf
            query &= "ch1_minth varchar(50)," & vbCrLf
            query &= "ch2_minth varchar(50)," & vbCrLf
            query &= "ch3_minth varchar(50)," & vbCrLf
            query &= "ch4_minth varchar(50)," & vbCrLf
            query &= "ch5_minth varchar(50)," & vbCrLf
            query &= "ch6_minth varchar(50)," & vbCrLf
            query &= "ch7_minth varchar(50)," & vbCrLf
            query &= "ch8_minth varchar(50)," & vbCrLf
            query &= "ch9_minth varchar(50)," & vbCrLf
            query &= "ch10_minth varchar(50)," & vbCrLf
            query &= "ch11_minth varchar(50)," & vbCrLf
            query &= "ch0_increment varchar(50)," & vbCrLf
            query &= "ch1_increment varchar(50)," & vbCrLf
            query &= "ch2_increment varchar(50)," & vbCrLf
            query &= "ch3_increment varchar(50)," & vbCrLf
            query &= "ch4_increment varchar(50)," & vbCrLf
            query &= "ch5_increment varchar(50)," & vbCrLf
            query &= "ch6_increment varchar(50)," & vbCrLf
            query &= "ch7_increment varchar(50)," & vbCrLf
            query &= "ch8_increment varchar(50)," & vbCrLf
            query &= "ch9_increment varchar(50)," & vbCrLf
            query &= "ch10_increment varchar(50)," & vbCrLf
            query &= "ch11_increment varchar(50)," & vbCrLf
            query &= "ch0_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch1_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch2_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch3_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch4_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch5_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch6_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch7_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch8_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch9_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch10_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch11_isteresi_soglia varchar(50)," & vbCrLf
            query &= "ch0_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch1_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch2_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch3_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch4_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch5_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch6_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch7_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch8_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch9_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch10_isteresi_temporale varchar(50)," & vbCrLf
            query &= "ch11_isteresi_temporale varchar(50)," & vbCrLf
            query &= "rf_log_time varchar(50)," & vbCrLf
            query &= "meas_time varchar(50)," & vbCrLf
            query &= "logmode varchar(50)," & vbCrLf
            query &= "logstatus varchar(50)," & vbCrLf
            query &= "nlog_page varchar(50)," & vbCrLf
            query &= "fg_presenza_isteresi varchar(50)," & vbCrLf
            query &= "ch0_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch1_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch2_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch3_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch4_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch5_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch6_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch7_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch8_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch9_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch10_fgmeasname_config varchar(50)," & vbCrLf
            query &= "ch11_fgmeasname_config varchar(50)," & vbCrLf
            ' macaddress is the primary key, so MySQL makes it NOT NULL. A row with a null
            ' macaddress makes the whole multi-row REPLACE fail, and each macaddress can appear
            ' only once per configuration.
            query &= "primary key (macaddress)) " & vbCrLf
            query &= ";"

            mySqlCommand = New MySqlCommand(query, mysqlconnection)
            mySqlCommand.ExecuteNonQuery()

        Catch ex As Exception


        End Try

        mysqlconnection.Dispose()

    End Sub


    ''' <summary>
    ''' Handles both the toolbar button and the menu item. Nothing happens unless verificaPassword
    ''' returns True, and in view 2 the dashboard is renamed instead of the device configuration
    ''' being saved.
    ''' </summary>
    Private Sub ToolStripButton_SaveAs_Click(sender As Object, e As EventArgs) Handles ToolStripButton_SaveAs.Click, SaveAsToolStripMenuItem.Click
        If verificaPassword() = False Then
            Exit Sub
        End If
        If fg_View_global <> 2 Then
            saveconfigAs()
        Else
            Modifyname_dashboard()
        End If

    End Sub
    ''' <summary>
    ''' Shrinks every Form inside Panel_device to its minimum size and tiles the forms left to right
    ''' in Controls order. A new row starts when the next form of the same width would reach the
    ''' panel's right edge.
    ''' </summary>
    Private Sub ResizeAllMonitor()
        Dim cntrl1 As Control
        Dim countForm As Integer
        Dim x As Integer
        Dim y As Integer
        countForm = 0
        For Each cntrl1 In Panel_device.Controls
            If (TypeOf cntrl1 Is Form) Then
                countForm = countForm + 1
            End If
        Next
        y = 0
        x = 0
        For Each cntrl1 In Panel_device.Controls
            If (TypeOf cntrl1 Is Form) Then
                Dim fDestro As Form = CType(cntrl1, Form)
                ' Each form is placed at its own minimum size, so tiling undoes any manual
                ' resizing.
                fDestro.Size = New Size(fDestro.MinimumSize.Width, fDestro.MinimumSize.Height)
                fDestro.Location = New Point(x, y)
                ' Example: panel width 1000 and minimum width 300. Forms go to x = 0, 300 and 600.
                ' After the third, x is 900, and 900 + 300 ≥ 1000 wraps to x = 0.
                x = x + fDestro.MinimumSize.Width
                If (x + fDestro.MinimumSize.Width) >= Panel_device.Width Then
                    x = 0
                    ' The row step is the minimum height of the form that caused the wrap, so rows
                    ' line up only when all forms share one minimum height.
                    y = y + fDestro.MinimumSize.Height
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Same tiling as ResizeAllMonitor, applied to the Form children of Panel_graph_view_2. It
    ''' wraps against that panel's width.
    ''' </summary>
    Private Sub ResizeAllGraph()
        Dim cntrl1 As Control
        Dim countForm As Integer
        Dim x As Integer
        Dim y As Integer
        countForm = 0
        For Each cntrl1 In Panel_graph_view_2.Controls
            If (TypeOf cntrl1 Is Form) Then
                countForm = countForm + 1
            End If
        Next
        y = 0
        x = 0
        For Each cntrl1 In Panel_graph_view_2.Controls
            If (TypeOf cntrl1 Is Form) Then
                Dim fDestro As Form = CType(cntrl1, Form)
                fDestro.Size = New Size(fDestro.MinimumSize.Width, fDestro.MinimumSize.Height)
                fDestro.Location = New Point(x, y)
                x = x + fDestro.MinimumSize.Width
                If (x + fDestro.MinimumSize.Width) >= Panel_graph_view_2.Width Then
                    x = 0
                    ' As in ResizeAllMonitor, the next row starts one minimum height of the
                    ' wrapping form lower.
                    y = y + (fDestro.MinimumSize.Height)
                End If


            End If
        Next
    End Sub

    ''' <summary>
    ''' Only the monitor panel is tiled here; the graph panel is arranged by ResizeAllGraph.
    ''' </summary>
    Private Sub ToolStripButton_resize_Click(sender As Object, e As EventArgs) Handles ToolStripButton_resize.Click
        ResizeAllMonitor()
    End Sub
    ''' <summary>
    ''' Enables the new-configuration button only while fg_new_configuration_arrived is True.
    ''' fg_blink_new_configuration is passed to Set_ToolStripButton_config_Image, and the value it
    ''' returns is stored back, so each call starts from the state the previous call left.
    ''' </summary>
    Private Sub View_new_configuration()

        If fg_new_configuration_arrived = True Then
            Tb_New_Confoguration.Enabled = True
            fg_blink_new_configuration = Set_ToolStripButton_config_Image(fg_blink_new_configuration)

        Else
            ' When no new configuration is pending, the button is disabled and the blink flag is
            ' left unchanged.
            Tb_New_Confoguration.Enabled = False
        End If

    End Sub

End Class
