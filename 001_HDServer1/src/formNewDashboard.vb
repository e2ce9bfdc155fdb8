' Drives a wizard dialog in three steps, each on its own docked panel, chosen by the step number
' passed to the constructor. Step 1 takes a dashboard name, checks it against the dashboard_list
' table in the hd35ap_s schema, then records the name and creates a per-dashboard table. Step 2
' takes an item name for a new graph. Step 3 lists devices from infonet_server with their
' parameters. Results leave the form through shared state (nameSaveAs, newNameGraph,
' fg_close_with_saving) rather than through a return value, and fg_load keeps the TextChanged
' handlers from enabling the save buttons while Load fills the controls.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System
Imports System.Math
Public Class FormNewDashboard

    Private mNewNodeName As String
    Private mNewNodeText As String
    Private mNewNodeTag As String
    Public Property NewNodeName() As String
        Get
            Return mNewNodeName
        End Get
        Set(ByVal value As String)
            mNewNodeName = value
        End Set
    End Property
    Public Property NewNodeText() As String
        Get
            Return mNewNodeText
        End Get
        Set(ByVal value As String)
            mNewNodeText = value
        End Set
    End Property
    Public Property NewNodeTag() As String
        Get
            Return mNewNodeTag
        End Get
        Set(ByVal value As String)
            mNewNodeTag = value
        End Set
    End Property

    ''' <summary>
    ''' Stays True from construction until the end of Load, so text set during setup does not count
    ''' as user input for enabling Bt_save or Bt_save_graph.
    ''' </summary>
    Dim fg_load As Boolean = True
    ''' <summary>
    ''' Wizard step shown by select_step; the constructor overwrites the default with its argument.
    ''' </summary>
    Dim type As Integer = 1
    ''' <summary>
    ''' Holds the infonet_server table read by leggoListaDevicesDB; CreoListaDevices and
    ''' CreoListaParameters find it there by table name.
    ''' </summary>
    Dim ds_temp As New DataSet
#Region "Form load"
    ''' <summary>
    ''' Sets captions from StringaTesto and hides all three panels. Load later shows one of them
    ''' based on the stored step number. The save buttons start disabled and only the TextChanged
    ''' handlers turn them on. Bt_save and Bt_save_graph share caption 3793, and the three exit
    ''' buttons share 3764.
    ''' </summary>
    Public Sub New(ByVal n As Integer)
        InitializeComponent()
        Me.Text = "HDServer1"
        type = n

        Me.Size = New Size(800, 600)

        Bt_save_graph.Text = StringaTesto(3793)
        Bt_save.Text = StringaTesto(3793)
        Bt_next3.Text = StringaTesto(3898)

        Bt_exit1.Text = StringaTesto(3764)
        Bt_exit2.Text = StringaTesto(3764)
        Bt_exit3.Text = StringaTesto(3764)
        Bt_save.Enabled = False
        Bt_save_graph.Enabled = False
        Label_dashboard_item_name.Text = StringaTesto(3890)
        Label_new_dashboard.Text = StringaTesto(3886)
        Label_device_list.Text = StringaTesto(3774)
        Label_dashboard_setup.Text = StringaTesto(3887)

        TextBox_dashboard_item_name.Text = ""
        RB_new_graph.Text = StringaTesto(3888)
        RB_new_table.Text = StringaTesto(3889)
        RB_new_graph.Checked = True
        Panel1.Dock = DockStyle.Fill
        Panel2.Dock = DockStyle.Fill
        Panel3.Dock = DockStyle.Fill
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
    End Sub
    ''' <summary>
    ''' The order matters: the DB read must fill ds_temp before either list builder runs. If MySQL
    ''' is not connected, ds_temp has no infonet_server table, so both builders return False and
    ''' leave the lists empty.
    ''' </summary>
    Private Sub FormNewDashboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fg_load = True

        leggoListaDevicesDB()
        CreoListaDevices(ds_temp)
        CreoListaParameters(ds_temp, 0)

        select_step(type)
        TextBox_dashboard_fileName.Focus()
        fg_load = False
    End Sub
    ''' <summary>
    ''' Steps 1 and 2 fix the window size (450x200, 450x300) by pinning the minimum and maximum
    ''' sizes. Step 3 resets both limits to 0x0, which makes the 800x600 window resizable again. Any
    ''' other value matches no case, so the three panels stay hidden as the constructor left them.
    ''' </summary>
    Private Sub select_step(ByVal n As Integer)
        Select Case n
            Case 1
                Me.Size = New Size(450, 200)
                Me.MaximumSize = New Size(450, 200)
                Me.MinimumSize = New Size(450, 200)
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Panel1.Visible = True
                Panel2.Visible = False
                Panel3.Visible = False
            Case 2
                Me.Size = New Size(450, 300)
                Me.MaximumSize = New Size(450, 300)
                Me.MinimumSize = New Size(450, 300)
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Panel1.Visible = False
                Panel2.Visible = True
                Panel3.Visible = False
            Case 3
                Me.Size = New Size(800, 600)
                Me.MaximumSize = New Size(0, 0)
                Me.MinimumSize = New Size(0, 0)
                Me.MinimizeBox = True
                Me.MaximizeBox = True
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = True
        End Select
    End Sub
#End Region

#Region "Bottom"

    Private Sub Bt_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_exit1.Click, Bt_exit2.Click, Bt_exit3.Click
        ' Marks the close as a cancel for whatever reads fg_close_with_saving after the dialog.
        fg_close_with_saving = False

        Me.Close()
    End Sub
    Private Sub Bt_next3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_next3.Click
        saveConfig()

        Me.Close()

    End Sub
#End Region

#Region "step 3 funzioni"
    Private Sub saveConfig()

    End Sub
#End Region

#Region "Salva nuova configurazione"
    ''' <summary>
    ''' Decides nameSaveAs first; callers close the form only when it ends non-empty. "Not
    ''' connected" (-1) leaves it empty because Case -1 does nothing. An existing name is kept only
    ''' if the user answers Yes. On success it upserts the name row, reads its numeric id and
    ''' creates the table dashboard_&lt;id&gt;.
    ''' </summary>
    Private Sub saveNewDashboard()
        Dim ds As New DataSet
        ' Reset up front, so every early exit or rejection leaves the form open.
        nameSaveAs = ""
        If VerificaFileName(TextBox_dashboard_fileName.Text) = False Then
            MessageBox.Show(StringaTesto(3861), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Select Case VerificaEsistenzaFile(TextBox_dashboard_fileName.Text)
            Case -1
                'non connesso al database
            Case 0
                nameSaveAs = TextBox_dashboard_fileName.Text
            Case 1
                Dim n As DialogResult
                n = MessageBox.Show(StringaTesto(3862), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If n = Windows.Forms.DialogResult.Yes Then
                    nameSaveAs = TextBox_dashboard_fileName.Text
                Else
                    ' Selecting the text lets the user type a different name straight away after
                    ' answering No or Cancel.
                    TextBox_dashboard_fileName.SelectAll()
                    nameSaveAs = ""
                End If
            Case 2
                MessageBox.Show(StringaTesto(3866), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error)
                nameSaveAs = ""
        End Select

        If nameSaveAs <> "" Then
            Dim MyConString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
            Dim conn As New MySqlConnection(MyConString)
            ' One connection is shared by the insert, the id lookup and the CREATE TABLE; every
            ' path after it ends in conn.Dispose.
            conn.Open()

            Try
                'salvo nome dashboard nella tabella delle dashboard
                Dim cmd As String = "insert into hd35ap_s.dashboard_list (name, last_date) values(@name, now()) on duplicate key update last_date = now();"
                Dim sqlcmd As New MySqlCommand(cmd, conn)
                sqlcmd.Parameters.AddWithValue("@name", nameSaveAs)
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed insert disposes the connection and skips table creation. nameSaveAs is
                ' still set, so the caller closes the form anyway.
                conn.Dispose()
                Exit Sub
            End Try

            'creo tabella dashboard_nome
            Try
                'leggo id associato
                Dim select_cmd As String = "select id from hd35ap_s.dashboard_list where name=@name;"
                Dim select_adapter As New MySqlDataAdapter(select_cmd, conn)
                ' The name is bound as a parameter. Only the numeric id read back is placed into
                ' the table name below, never the user's text.
                select_adapter.SelectCommand.Parameters.AddWithValue("@name", nameSaveAs)
                Dim mysql_build As New MySqlCommandBuilder(select_adapter)
                select_adapter.Fill(ds)
            Catch ex As Exception

            End Try
            Try
                ' Example: if the select returned id 7, this creates hd35ap_s.dashboard_7. When
                ' that table already exists, the statement throws and the empty Catch ignores it,
                ' so overwriting keeps the old item rows. New rows default to position 0,0 and
                ' size 300x150.
                Dim cmd As String = String.Format("create table hd35ap_s.dashboard_{0}(id int(11)" & _
                                                  " not null auto_increment,object_name int(11) null default null,object_tag varchar(50)" & _
                                                  " null default null,object_text varchar(50) null default null,apaddress" & _
                                                  " varchar(255) null default null,edaddress varchar(255) null default" & _
                                                  " null,groupname varchar(50) null default null,usercode varchar(50) null" & _
                                                  " default null,serialnum varchar(50) null default null,model varchar(50)" & _
                                                  " null default null,fg_meas int(11) null default null,meas_name varchar(50)" & _
                                                  " null default null,meas_tag varchar(50) null default null,meas_text" & _
                                                  " varchar(50) null default null,meas_um int(11) null default null,meas_al_low" & _
                                                  " double null default null,meas_al_high double null default null,meas_min_y" & _
                                                  " double null default null,meas_max_y double null default null,meas_color" & _
                                                  " int(11) null default null,meas_res int(11) null default null,x_pos" & _
                                                  " int(11) null default 0,y_pos int(11) null default 0,w_pos int(11) null" & _
                                                  " default 300,h_pos int(11) null default 150,primary key (id));", ds.Tables(0).Rows(0).Item(0).ToString)

                Dim sqlcmd As New MySqlCommand(cmd, conn)
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            conn.Dispose()
        End If



    End Sub
    Private Function VerificaFileName(ByVal str As String) As Boolean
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
        If str.Contains(Chr(34)) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Returns -1 when MySQL is not connected or the query fails, 1 when a stored name matches, and
    ''' 0 otherwise. It reads the whole dashboard_list table and compares trimmed values, so " Plant
    ''' " matches a stored "Plant" row.
    ''' </summary>
    Private Function VerificaEsistenzaFile(ByVal str As String) As Integer
        If fg_mysql_connected_monitor = False Then Return -1
        Dim ds As New DataSet
        Dim MyConString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim conn As New MySqlConnection(MyConString)
        conn.Open()

        Dim cmd As String = String.Format("select * from hd35ap_s.dashboard_list;")
        Dim dat As New MySqlDataAdapter(cmd, conn)
        Dim mysql_build As New MySqlCommandBuilder(dat)
        ds.Clear()
        Try
            dat.Fill(ds, "temp")
        Catch ex As Exception
            conn.Dispose()
            Return -1
        End Try

        conn.Dispose()
        If ds.Tables("temp").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("temp").Rows.Count - 1
                If str.Trim = ds.Tables("temp").Rows(i).Item("name").ToString.Trim Then Return 1
            Next
        End If
        Return 0
    End Function

#End Region

#Region "step 2 funzioni"

    ''' <summary>
    ''' Although its name says otherwise, this handler watches the item-name box of step 2 and
    ''' enables Bt_save_graph once the user edits it after Load.
    ''' </summary>
    Private Sub TextBox_dashboard_name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_dashboard_item_name.TextChanged
        If fg_load = True Then Exit Sub
        Bt_save_graph.Enabled = True
    End Sub
    ''' <summary>
    ''' Wired to Bt_save_graph. A valid name becomes both the Name and the Text of newNameGraph,
    ''' with Tag "1". The close is flagged as saving. An invalid name keeps the dialog open and
    ''' returns focus to the box.
    ''' </summary>
    Private Sub Bt_next2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_save_graph.Click
        If VerificaFileName(TextBox_dashboard_item_name.Text) = True Then
            newNameGraph.Text = TextBox_dashboard_item_name.Text
            newNameGraph.Name = TextBox_dashboard_item_name.Text
            newNameGraph.Tag = "1"
            fg_close_with_saving = True
            Me.Close()
        Else
            MessageBox.Show(StringaTesto(3861), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox_dashboard_item_name.Focus()
        End If
    End Sub
#End Region

#Region "step 1"

    ''' <summary>
    ''' Enables Bt_save on the first user edit of the step 1 name; edits made while fg_load is set
    ''' are ignored.
    ''' </summary>
    Private Sub TextBox_dashboard_fileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_dashboard_fileName.TextChanged
        If fg_load = True Then Exit Sub
        Bt_save.Enabled = True
    End Sub


#End Region

#Region "step 3 selezione parametri"
    ''' <summary>
    ''' Clears every table in ds_temp before filling, so a repeated call does not leave duplicate
    ''' rows. Returns False without touching ds_temp when not connected, and on a query failure
    ''' after clearing it.
    ''' </summary>
    Private Function leggoListaDevicesDB() As Boolean
        If fg_mysql_connected_monitor = False Then Return False
        Dim MyConString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim conn As New MySqlConnection(MyConString)
        conn.Open()
        ds_temp.Tables.Clear()
        Dim str As String = "select * from hd35ap_s.infonet_server;"
        Try
            Dim adapter As New MySqlDataAdapter(str, conn)
            Dim commandBuilder As New MySqlCommandBuilder(adapter)
            adapter.Fill(ds_temp, "infonet_server")
        Catch ex As Exception
            conn.Dispose()
            Return False
        End Try
        conn.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Each device row shows a 1-based ordinal, InstrSN, InstrModel, UserCode and GroupName. The
    ''' checkbox is ticked only when fgViewSN reads "1".
    ''' </summary>
    Private Function CreoListaDevices(ByVal ds As DataSet) As Boolean 'devono già essere andato a ricercare info su ds e riempito ds
        Dim infonet_server As DataTable = ds.Tables("infonet_server")
        If infonet_server Is Nothing Then Return False
        Dim count As Integer = infonet_server.Rows.Count
        Dim lvi As ListViewItem
        Dim count_i As Integer
        ListView_devices.Items.Clear()
        If count > 0 Then

            For i As Integer = 0 To infonet_server.Rows.Count - 1
                Dim arr() As String = {(i + 1).ToString, infonet_server.Rows(i).Item("InstrSN").ToString, infonet_server.Rows(i).Item("InstrModel").ToString, infonet_server.Rows(i).Item("UserCode").ToString, infonet_server.Rows(i).Item("GroupName").ToString}
                lvi = New ListViewItem(arr)
                If infonet_server.Rows(i).Item("fgViewSN").ToString = "1" Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
                ListView_devices.Items.Add(lvi)

            Next
            ListView_devices.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ' Selecting the first item raises ListView_devices_SelectedIndexChanged, which
            ' rebuilds the parameter list for that device.
            If ListView_devices.Items.Count > 0 Then ListView_devices.Items(0).Selected = True
            Me.Refresh()

            count_i = 0
            For i As Integer = 0 To ListView_devices.Columns.Count - 1
                count_i = count_i + ListView_devices.Columns(i).Width
            Next
            ' The splitter is set to the summed width of the auto-sized device columns, so the
            ' left pane fits the device list exactly.
            SplitContainer1.SplitterDistance = count_i

            For i As Integer = 0 To ListView_parameters.Columns.Count - 1
                count_i = count_i + ListView_parameters.Columns(i).Width
            Next


            ListView_devices.Items(0).Selected = True
        End If
        Return True
    End Function
    ''' <summary>
    ''' index is the device's row in infonet_server. -1 only clears the list and resizes its
    ''' columns. The row holds 12 parameter slots spaced 10 columns apart. For slot k, the code in
    ''' column 13+10k gives the name, column 15+10k the unit, and column 12+10k the checkbox. So k=0
    ''' reads columns 13, 15, 12 and k=11 reads 123, 125, 122.
    ''' </summary>
    Private Function CreoListaParameters(ByVal ds As DataSet, ByVal index As Integer) As Boolean 'devono già essere andato a ricercare info su ds e riempito ds
        Dim infonet_server As DataTable = ds.Tables("infonet_server")
        If infonet_server Is Nothing Then Return False
        Dim count As Integer = infonet_server.Rows.Count
        Dim lvi As ListViewItem
        Dim index_param As Integer = 1
        ListView_parameters.Items.Clear()
        If count > 0 Then
            If index <> -1 Then
                ' The label shows serial and user code, keeps the MAC address in its Tag, and the
                ' list's Tag holds the serial.
                Label_device_parameter.Text = infonet_server.Rows(index).Item("InstrSN").ToString + " " + infonet_server.Rows(index).Item("UserCode").ToString
                Label_device_parameter.Tag = infonet_server.Rows(index).Item("macaddress").ToString
                ListView_parameters.Tag = infonet_server.Rows(index).Item("InstrSN").ToString
                For k As Integer = 0 To 11
                    Try
                        ' Slots whose code reads "255" are skipped, and index_param counts only
                        ' the listed ones. The per-slot Try means a missing column or bad value
                        ' drops just that slot.
                        If infonet_server.Rows(index).Item(13 + (10 * k)).ToString <> "255" Then
                            Dim arr() As String = {index_param.ToString, StringaMisura(CInt(infonet_server.Rows(index).Item(13 + (10 * k)))), unitMeas(CInt(infonet_server.Rows(index).Item(15 + (10 * k))))}
                            index_param += 1
                            lvi = New ListViewItem(arr)
                            If infonet_server.Rows(index).Item(12 + (10 * k)).ToString = "1" Then
                                lvi.Checked = True
                            Else
                                lvi.Checked = False
                            End If

                            ListView_parameters.Items.Add(lvi)
                            ' Each parameter item records the device row index it came from.
                            ListView_parameters.Items(ListView_parameters.Items.Count - 1).Tag = index
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
            ListView_parameters.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ' Columns are first fitted to content, then to headers; the second call sets the final
            ' widths.
            ListView_parameters.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Layout is suspended while the list is rebuilt and rows are recoloured. SelectedGraph_index
    ''' keeps the selected device's row index, and only that row gets the caption colours. All other
    ''' rows return to the normal window colours.
    ''' </summary>
    Private Sub ListView_devices_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView_devices.SelectedIndexChanged
        Me.SuspendLayout()
        If ListView_devices.Items.Count > 0 Then
            If ListView_devices.SelectedItems.Count <> 0 Then
                Dim lvi As ListViewItem
                lvi = ListView_devices.SelectedItems(0)
                CreoListaParameters(ds_infonet_server, ListView_devices.SelectedItems(0).Index)

                SelectedGraph_index = ListView_devices.SelectedItems(0).Index
                For Each item As ListViewItem In ListView_devices.Items
                    If item.Index = SelectedGraph_index Then
                        item.ForeColor = SystemColors.ActiveCaptionText
                        item.BackColor = SystemColors.ActiveCaption
                    Else
                        item.ForeColor = SystemColors.WindowText
                        item.BackColor = Color.White
                    End If
                Next
                lvi = Nothing
            End If
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Fills newNameGraph from the current pair of selections. The device serial (column 1) becomes
    ''' the Name and the parameter's name becomes the Text. The device's UserCode (column 3) becomes
    ''' the Tag. If no device is selected, indexing SelectedItems(0) throws, and the empty Catch
    ''' leaves newNameGraph unchanged.
    ''' </summary>
    Private Sub ListView_parameters_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListView_parameters.SelectedIndexChanged
        Try
            If ListView_parameters.Items.Count > 0 Then
                If ListView_parameters.SelectedItems.Count <> 0 Then
                    Dim lvi As ListViewItem
                    lvi = ListView_parameters.SelectedItems(0)
                    newNameGraph.Name = ListView_devices.SelectedItems(0).SubItems(1).Text
                    newNameGraph.Text = ListView_parameters.SelectedItems(0).SubItems(1).Text
                    newNameGraph.Tag = ListView_devices.SelectedItems(0).SubItems(3).Text
                    lvi = Nothing
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Enter does the same as Bt_save. The form closes only when saveNewDashboard leaves a name in
    ''' nameSaveAs.
    ''' </summary>
    Private Sub TextBox_dashboard_fileName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_dashboard_fileName.KeyDown
        If e.KeyCode = Keys.Enter Then

            saveNewDashboard()
            If nameSaveAs <> "" Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Wired to Bt_save. The dialog stays open after a rejected, cancelled or unconnected save,
    ''' because nameSaveAs is then empty.
    ''' </summary>
    Private Sub Bt_next1_Click(sender As System.Object, e As System.EventArgs) Handles Bt_save.Click
        saveNewDashboard()
        If nameSaveAs <> "" Then Me.Close()
    End Sub
End Class
