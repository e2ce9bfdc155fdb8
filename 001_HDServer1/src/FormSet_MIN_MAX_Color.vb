' Lets the user edit, for one device row of the shared dataset ds_infonet_server, each used
' channel's Y-axis minimum, maximum and display color, then writes them back to that row and to a
' MySQL table. Each of the 12 channels occupies a block of 10 dataset columns starting at column
' 13, and a measure code of 255 in the block's first column marks it unused. Load builds the grid
' columns and fills one row per used channel. The loader and the saver skip unused channels in the
' same order, so grid row n always maps to the nth used channel. Edits enable Bt_save, which also
' serves as the unsaved-changes flag checked on closing.
Imports MySql.Data.MySqlClient

Public Class FormSet_MIN_MAX_Color

    ''' <summary>
    ''' True while Load builds and fills the grid, so the cell event handlers ignore these
    ''' programmatic changes and Bt_save stays disabled.
    ''' </summary>
    Dim fg_load As Boolean = True
    ''' <summary>
    ''' Built once from the shared settings when the form instance is created, so later changes to
    ''' those settings are not seen by this instance.
    ''' </summary>
    Dim connStr_MySQL As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
    Dim colr() As Color
    ''' <summary>
    ''' Working color per grid row; the color picker starts from it and updates it, but save reads
    ''' the cell back color instead.
    ''' </summary>
    Dim colorName() As Color
    Dim apx_name As String = ""
    Dim edx_name As String = ""
    Dim _color() As Color
    Dim colorGraph() As Color
    ''' <summary>
    ''' Row of ds_infonet_server.Tables(0) for this device; stays 0 when no macaddress matches
    ''' edx_name.
    ''' </summary>
    Dim index As Integer = 0
    ''' <summary>
    ''' Yes saves and lets the form close even if the save fails, because the save reports its error
    ''' and returns without cancelling the close; No discards; Cancel keeps the form open.
    ''' </summary>
    Private Sub FormSet_MIN_MAX_Color_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Bt_save.Enabled Then
            Dim s = MessageBox.Show(StringaTesto(1559), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
            Select Case s
                Case DialogResult.No
                Case DialogResult.Cancel
                    e.Cancel = True
                    Return
                Case DialogResult.Yes
                    save_infonet_server()
            End Select
        End If
    End Sub
    Private Sub FormSet_MIN_MAX_Color_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        fg_load = True
        Me.Text = "HDServer1"
        Label_setMinMax.Text = Lbl_device_parameter
        Dim tmp() As String
        ' The name must contain a "." or reading tmp(1) throws; the part after the first dot is
        ' the "ed_" + macaddress key used to find the dataset row.
        tmp = LV_parameters.Name.Trim.Split(".")
        apx_name = tmp(0).Trim
        edx_name = tmp(1).Trim
        Bt_save.Text = StringaTesto(3793)
        Bt_exit.Text = StringaTesto(3764)
        Bt_save.Enabled = False
        Label1.Text = StringaTesto(3916)
        dataGridView_SelectColor.Rows.Clear()
        dataGridView_SelectColor.Dock = DockStyle.Fill
        ' Columns are added in display order, so column index equals num_col (0 ap_name … 7
        ' bt_color); the loader, the saver and both handlers address cells by these indices.
        Dim num_col = 0
        Dim colGen As New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "ap_name"
        colGen.Name = "ap_name"
        colGen.HeaderText = StringaTesto(2636)
        colGen.ReadOnly = True
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).Visible = False
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = True
        num_col = 1
        colGen = New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "ed_name"
        colGen.Name = "ed_name"
        colGen.HeaderText = StringaTesto(2637)
        colGen.ReadOnly = True
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).Visible = False
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = True

        num_col = 2
        colGen = New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "meas_name"
        colGen.Name = "meas_name"
        colGen.HeaderText = StringaTesto(3785)
        colGen.ReadOnly = True
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).Visible = True
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = True
        dataGridView_SelectColor.Columns(colGen.Name).Width = 20

        num_col = 3
        colGen = New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "meas_text"
        colGen.Name = "meas_text"
        colGen.HeaderText = StringaTesto(3786)
        colGen.ReadOnly = True
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = True
        '_________________________________________________________________________________
        num_col = 4
        ' Hidden, read-only column that the loader always fills with "0".
        Dim colBox As New DataGridViewCheckBoxColumn
        colBox.DataPropertyName = "auto_y"
        colBox.Name = "auto_y"
        colBox.HeaderText = StringaTesto(2633)
        colBox.ReadOnly = False
        dataGridView_SelectColor.Columns.Add(colBox)
        dataGridView_SelectColor.Columns(colBox.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colBox.Name).ReadOnly = True
        dataGridView_SelectColor.Columns(colBox.Name).Visible = False
        num_col = 5
        colGen = New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "min_y"
        colGen.Name = "min_y"
        colGen.HeaderText = StringaTesto(2634)
        colGen.ReadOnly = False
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = False
        num_col = 6
        colGen = New DataGridViewTextBoxColumn
        colGen.DataPropertyName = "max_y"
        colGen.Name = "max_y"
        colGen.HeaderText = StringaTesto(2635)
        colGen.ReadOnly = False
        dataGridView_SelectColor.Columns.Add(colGen)
        dataGridView_SelectColor.Columns(colGen.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colGen.Name).ReadOnly = False
        '______________________________________________________________________________
        num_col = 7
        ' The channel color is carried by this button cell's back color, not by its value.
        Dim colButton As New DataGridViewButtonColumn
        colButton.DataPropertyName = "bt_color"
        colButton.Name = "bt_color"
        colButton.FlatStyle = FlatStyle.Flat
        colButton.HeaderText = StringaTesto(2638)
        colButton.ReadOnly = False
        dataGridView_SelectColor.Columns.Add(colButton)
        dataGridView_SelectColor.Columns(colButton.Name).DisplayIndex = num_col
        dataGridView_SelectColor.Columns(colButton.Name).ReadOnly = False
        dataGridView_SelectColor.RowHeadersVisible = False
        dataGridView_SelectColor.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' Filled before fg_load is cleared so the CellValueChanged events raised while filling do
        ' not enable saving.
        load_value_from_infonet_server()
        fg_load = False
    End Sub
    Private Sub load_value_from_infonet_server()
        ' Finds the first row whose "ed_" + macaddress equals edx_name.
        For i = 0 To ds_infonet_server.Tables(0).Rows.Count - 1
            If edx_name = "ed_" + ds_infonet_server.Tables(0).Rows(i).Item("macaddress").ToString Then
                index = i
                Exit For
            End If
        Next

        Try
            If ds_infonet_server.Tables.Count > 0 Then
                Dim num_el As Integer = 0
                ' First pass only counts used channels to size the grid and arrays; for example,
                ' channel ind=2 reads its measure code from column 33.
                For ind = 0 To 12 - 1
                    Dim k As Integer = ds_infonet_server.Tables(0).Rows(index).Item(13 + (10 * ind)).ToString
                    If Not (k = 255) Then
                        num_el += 1
                    End If
                Next
                ' Adds that many rows at once; with no used channel the count is 0, the call
                ' throws, and the empty Catch leaves the grid empty.
                dataGridView_SelectColor.Rows.Add(num_el)
                ReDim colr(num_el - 1)
                ReDim colorName(num_el - 1)
                Dim k_norm As Double = 1
                num_el = 0
                ' Second pass: ind is the channel (0–11) and num_el is the grid row it fills.
                For ind = 0 To 12 - 1
                    Dim k As Integer = ds_infonet_server.Tables(0).Rows(index).Item(13 + (10 * ind)).ToString
                    If Not (k = 255) Then
                        dataGridView_SelectColor.Rows(num_el).Cells("ap_name").Value = "ap_" + ds_infonet_server.Tables(0).Rows(index).Item("apmacaddress").ToString
                        dataGridView_SelectColor.Rows(num_el).Cells("ed_name").Value = "ed_" + ds_infonet_server.Tables(0).Rows(index).Item("macaddress").ToString
                        dataGridView_SelectColor.Rows(num_el).HeaderCell.Value = dataGridView_SelectColor.Rows(num_el).Cells("ap_name").Value.ToString + "\" + dataGridView_SelectColor.Rows(num_el).Cells("ed_name").Value.ToString
                        ' Shows the 1-based channel number.
                        dataGridView_SelectColor.Rows(num_el).Cells(2).Value = (ind + 1).ToString
                        ' Uses the channel's stored label (column 14 + 10·ind) when present,
                        ' otherwise the text StringaMisura gives for the measure code.
                        If ds_infonet_server.Tables(0).Rows(index).Item(14 + (10 * ind)).ToString <> "" Then
                            dataGridView_SelectColor.Rows(num_el).Cells(3).Value = ds_infonet_server.Tables(0).Rows(index).Item(14 + (10 * ind)).ToString
                        Else
                            dataGridView_SelectColor.Rows(num_el).Cells(3).Value = StringaMisura(ds_infonet_server.Tables(0).Rows(index).Item(13 + (10 * ind)))
                        End If
                        dataGridView_SelectColor.Rows(num_el).Cells(4).Value = "0"
                        ' Column 21 + 10·ind holds a decimal exponent; stored min/max are integers
                        ' divided by 10^exponent for display. Example: stored 2345 with exponent 2
                        ' shows 23.45.
                        k_norm = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(index).Item(21 + (10 * ind)))
                        k_norm = 10 ^ k_norm

                        dataGridView_SelectColor.Rows(num_el).Cells(5).Value = (CDbl(ds_infonet_server.Tables(0).Rows(index).Item(18 + (10 * ind))) / k_norm).ToString
                        dataGridView_SelectColor.Rows(num_el).Cells(6).Value = (CDbl(ds_infonet_server.Tables(0).Rows(index).Item(19 + (10 * ind))) / k_norm).ToString

                        ' Column 20 + 10·ind holds the color as a signed ARGB integer.
                        Dim col32 As Integer = Convert.ToInt32(ds_infonet_server.Tables(0).Rows(index).Item(20 + (10 * ind)))
                        colr(num_el) = Color.FromArgb(col32)

                        colorName(num_el) = colr(num_el)
                        dataGridView_SelectColor.Rows(num_el).Cells(7).Style.BackColor = colorName(num_el)
                        num_el += 1

                    End If
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub Bt_exit_Click(sender As Object, e As EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles Bt_save.Click
        save_infonet_server()
    End Sub
    ''' <summary>
    ''' Commits grid edits for used channels into the dataset row, then updates all 12 channels'
    ''' min, max and color in MySQL for this macaddress.
    ''' </summary>
    Private Sub save_infonet_server()
        ' Returns silently when not connected, leaving Bt_save enabled.
        If Not fg_mysql_connected_monitor Then Exit Sub
        ' Clearing the current cell ends edit mode, so a value still being typed is committed to
        ' the cell before it is read.
        dataGridView_SelectColor.CurrentCell = Nothing
        Dim command As MySqlCommand
        Dim conn As New MySqlConnection(connStr_MySQL)
        Try
            conn.Open()
            If ds_infonet_server.Tables.Count > 0 Then
                Dim num_el As Integer = 0
                ' Recounts exactly as the loader did so that grid rows line up with used channels.
                For ind = 0 To 12 - 1
                    Dim k As Integer = ds_infonet_server.Tables(0).Rows(index).Item(13 + (10 * ind)).ToString
                    If Not (k = 255) Then
                        num_el += 1
                    End If
                Next

                ReDim Preserve colr(num_el - 1)
                ReDim Preserve colorName(num_el - 1)
                Dim k_norm As Double = 1
                num_el = 0
                For ind = 0 To 12 - 1
                    Dim k As Integer = ds_infonet_server.Tables(0).Rows(index).Item(13 + (10 * ind)).ToString
                    If Not (k = 255) Then
                        k_norm = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(index).Item(21 + (10 * ind)))
                        k_norm = 10 ^ k_norm
                        Dim min_y As Double
                        Dim max_y As Double
                        Try
                            min_y = Convert.ToDouble(dataGridView_SelectColor.Rows(num_el).Cells(5).Value)
                        Catch ex As Exception
                            min_y = (0)
                        End Try
                        ' Scales back to the stored integer form; 23.45 with exponent 2 becomes
                        ' round(2345) = "2345", written with invariant culture so no separators
                        ' appear.
                        Dim s_min_y As String = Math.Round(min_y * k_norm).ToString("0", System.Globalization.CultureInfo.InvariantCulture)
                        Try
                            max_y = Convert.ToDouble(dataGridView_SelectColor.Rows(num_el).Cells(6).Value)
                        Catch ex As Exception
                            max_y = (100)
                        End Try
                        Dim s_max_y As String = Math.Round(max_y * k_norm).ToString("0", System.Globalization.CultureInfo.InvariantCulture)
                        Dim col32 As Integer
                        Try
                            col32 = dataGridView_SelectColor.Rows(num_el).Cells(7).Style.BackColor.ToArgb
                        Catch ex As Exception
                            col32 = Color.Black.ToArgb
                        End Try

                        ' The dataset row is updated first because the UPDATE parameters below are
                        ' read from it; an unused channel keeps its existing values and so is
                        ' written back unchanged.
                        ds_infonet_server.Tables(0).Rows(index).Item(18 + (10 * ind)) = s_min_y
                        ds_infonet_server.Tables(0).Rows(index).Item(19 + (10 * ind)) = s_max_y
                        ds_infonet_server.Tables(0).Rows(index).Item(20 + (10 * ind)) = col32
                        num_el += 1
                    End If
                Next
                Dim s As String
                Dim med_name As String
                ' Removes the "ed_" prefix to get the macaddress used in the WHERE clause.
                med_name = edx_name.Trim.Replace("ed_", "")
                s = ""
                ' Builds the SET clause for all 12 channels; for i=0 it appends "min_y_1=@min_y_1,
                ' max_y_1=@max_y_1,color_1=@color_1", with commas between channels but none after
                ' the last.
                For i = 0 To 11
                    s += String.Format("min_y_{0}=@min_y_{0}, max_y_{0}=@max_y_{0},color_{0}=@color_{0}", (i + 1).ToString)
                    If i < 11 Then
                        s += ","
                    End If
                Next
                ' The table name comes from Lbl_infonet_server_Tag inside schema hd35ap_s; the
                ' values and macaddress are passed as parameters.
                Dim aggiornasegnaliserve As String = String.Format("update hd35ap_s.{0} set {1} where macaddress=@macaddress;", Lbl_infonet_server_Tag, s)
                command = New MySqlCommand(aggiornasegnaliserve, conn)
                For i = 0 To 11
                    ' Channel i+1's min, max and color come from columns 18, 19 and 20 + 10·i, the
                    ' same block layout the loader reads.
                    command.Parameters.AddWithValue("@min_y_" + (i + 1).ToString, ds_infonet_server.Tables(0).Rows(index).Item(18 + (10 * i)).ToString)
                    command.Parameters.AddWithValue("@max_y_" + (i + 1).ToString, ds_infonet_server.Tables(0).Rows(index).Item(19 + (10 * i)).ToString)
                    command.Parameters.AddWithValue("@color_" + (i + 1).ToString, ds_infonet_server.Tables(0).Rows(index).Item(20 + (10 * i)).ToString)
                Next
                command.Parameters.AddWithValue("@macaddress", med_name)
                command.ExecuteNonQuery()

            End If

        Catch ex As Exception
            ' On any failure the error is shown and Bt_save stays enabled for a retry, even though
            ' the dataset row may already hold the new values.
            MessageBox.Show(ex.Message, "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error)
            conn.Dispose()
            Exit Sub
        End Try
        conn.Dispose()
        ' Success clears the unsaved-changes state and sets the shared fg_reload_value flag.
        Bt_save.Enabled = False
        fg_reload_value = True

    End Sub

    ''' <summary>
    ''' Clicking columns 4–6 enables saving even if no value changes; clicking column 7 opens the
    ''' color picker for that row.
    ''' </summary>
    Private Sub dataGridView_SelectColor_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView_SelectColor.CellContentClick
        If fg_load Then Return
        Try
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            Dim num_riga As Integer = 0
            Dim num_colonna As Integer
            Dim s As String = ""
            num_colonna = e.ColumnIndex
            If num_colonna < 0 Then num_colonna = 0
            num_riga = e.RowIndex
            If num_riga < 0 Then num_riga = 0
            Select Case e.ColumnIndex

                Case 4, 5, 6
                    Bt_save.Enabled = True
                Case 7
                    Try
                        colorDialog1.Color = colorName(num_riga)
                        ' The dialog result is ignored; on Cancel, ColorDialog keeps the color it
                        ' was given, so the cell keeps its color but saving is still enabled.
                        colorDialog1.ShowDialog()
                        dataGridView_SelectColor.Rows(num_riga).Cells("bt_color").Style.BackColor = colorDialog1.Color

                        colorName(num_riga) = colorDialog1.Color
                        ' Deselects the row and repaints so the new back color is visible rather
                        ' than hidden by the selection highlight.
                        dataGridView_SelectColor.Rows(num_riga).Selected = False
                        dataGridView_SelectColor.Refresh()
                        Bt_save.Enabled = True
                    Catch ex As Exception

                    End Try

            End Select


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Catches committed edits to the auto, min and max columns, for example typed text or a
    ''' toggled check box, and enables saving.
    ''' </summary>
    Private Sub dataGridView_SelectColor_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dataGridView_SelectColor.CellValueChanged
        If fg_load Then Return
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 4 AndAlso e.ColumnIndex <= 6 Then
            Bt_save.Enabled = True
        End If
    End Sub
End Class
