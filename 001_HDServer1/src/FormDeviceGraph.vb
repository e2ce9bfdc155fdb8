Imports System.Security.Permissions
Imports System.IO
Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports ZedGraph

Public Class FormDeviceGraph

    ''' <summary>
    ''' Arrays declared with upper bound -1 start with zero elements. InitializeDataGridView and the
    ''' two graph set-up methods ReDim them, and any index taken before those calls throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public dataGridView_Data(-1) As DataGridView       ' elenco griglie per visualizzare dati         
    Public TabPage(-1) As TabPage
    Public DataGridView_ViewMySQL(-1) As DataGridView
    Public zg(-1) As ZedGraphControl   ' elenco controli grafici
    ''' <summary>
    ''' Unlike its neighbours, myCurve has no bound and stays Nothing until a graph set-up method
    ''' ReDims it.
    ''' </summary>
    Public myCurve() As LineItem   ' identifica ogni singolo grafico 
    Public myPane(-1) As GraphPane
    ''' <summary>
    ''' Alarm thresholds per compacted curve slot, kept in raw units. DisegnaAggregati divides them
    ''' by 10 raised to the measure's resolution before drawing the limit lines.
    ''' </summary>
    Dim a_low(-1), a_high(-1) As Double
    Dim miny(-1) As Double ' portata minima del grafico (YMIN)
    Dim maxy(-1) As Double ' portata massima del grafico (YMAX)
    ''' <summary>
    ''' Each value goes to Color.FromArgb, so it carries the alpha byte as well as RGB. A stored 0
    ''' gives a fully transparent curve.
    ''' </summary>
    Dim colr(-1) As Integer ' colore da applicare al grafico
    ''' <summary>
    ''' The strings hold twelve digits in yyMMddHHmmss order. The doubles are the same instants
    ''' converted by Converti_Data_Ora_YM and serve as X-axis bounds. Every pane's set-up loop
    ''' overwrites them, so after set-up they hold the values computed for the last pane.
    ''' </summary>
    Dim From_DateMySQL, To_DateMySQL As String
    Dim From_DateMySQL_double, To_DateMySQL_double As Double
    Public addr_ED As String
    Public sn_ED As String
    Public ch_Meas_ED As String
    Public type_Meas_ED As String
    Dim nistr As Integer
    Dim Addr_Str_Dec As String
    ''' <summary>
    ''' The string is built once, when the form instance is created, from the Variabili settings at
    ''' that moment. Load_min_max_color uses it, while Calcola_statistica builds an equivalent
    ''' string afresh on every call.
    ''' </summary>
    Dim connStr_MySQL As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text,
                                           Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)

    Public Sub New()
        InitializeComponent()
        ' A new TableLayoutPanel replaces the designer instance here. It takes the width of
        ' Panel_monitor and is anchored left, top and right, so it stretches with the panel
        ' horizontally. It stays detached until Init_new_graphContainer_device or
        ' Init_new_graphContainer_dashboard adds it to Panel_monitor, and those methods add one
        ' row per graph to it.
        TableLayoutPanel1 = New TableLayoutPanel With {
                 .Width = Panel_monitor.Width,
                .Anchor = (AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right)}
        Me.Height = Variabili.form_height + TableLayoutPanel2.Height + 80
        ' With TopLevel set to False the form can be added to another control's Controls
        ' collection and shown embedded, like a panel. A top-level form would throw when added
        ' that way.
        Me.TopLevel = False
        TabPage1.Text = Dizionario.StringaTesto(28)
        TabPage2.Text = Dizionario.StringaTesto(102)
        Dim ncol As Integer = 1
        ' Exactly one data grid is created, and DataViewAggregate addresses it as
        ' dataGridView_Data(0).
        InitializeDataGridView(ncol)
        dataGridView_Statistics.Visible = True
        InitializedDataGridViewStatistics()
    End Sub

    ''' <summary>
    ''' Builds eleven columns with fixed display order 0 to 10. Only min, max, avg, stddev and mkt
    ''' are visible. The identifying columns and the two MKT settings are hidden but still
    ''' addressable by name, as Calcola_statistica does when it writes meas_text. The row header
    ''' cell carries the visible row label instead.
    ''' </summary>
    Private Sub InitializedDataGridViewStatistics()
        Dim x As Integer = 0
        x = 0
        Dim col As New DataGridViewTextBoxColumn
        col.DataPropertyName = "ap_name"
        col.Name = "ap_name"
        col.HeaderText = Dizionario.StringaTesto(2636)          ' Antenna
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        ' DisplayIndex is set explicitly after Add so the visual order follows x even if the
        ' column order is changed later.
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).Visible = False
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 1
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "ed_name"
        col.Name = "ed_name"
        col.HeaderText = Dizionario.StringaTesto(2637)           ' Encoder
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).Visible = False
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 2
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "meas_name"
        col.Name = "meas_name"
        col.HeaderText = ""
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).Visible = False
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 3
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "meas_text"
        col.Name = "meas_text"
        col.HeaderText = Dizionario.StringaTesto(2632)         ' Measure
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).Visible = False
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 4
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "min"
        col.Name = "min"
        col.HeaderText = "MIN"
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 5
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "max"
        col.Name = "max"
        col.HeaderText = "MAX"
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 6
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "avg"
        col.Name = "avg"
        col.HeaderText = "AVG"
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 7
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "stddev"
        col.Name = "stddev"
        col.HeaderText = "STDDEV"
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        x = 8
        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "mkt"
        col.Name = "mkt"
        col.HeaderText = "MKT"
        col.ReadOnly = True
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = True

        ' The checkbox column and the activation-energy column below are created editable, unlike
        ' every other column, but hidden. Making them visible would expose editable cells.
        x = 9
        Dim colbox As New DataGridViewCheckBoxColumn
        colbox.DataPropertyName = "enable_mkt"
        colbox.Name = "enable_mkt"
        colbox.HeaderText = Dizionario.StringaTesto(3716)          ' Attiva calcolo MKT
        colbox.ReadOnly = False
        dataGridView_Statistics.Columns.Add(colbox)
        dataGridView_Statistics.Columns.Item(colbox.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(colbox.Name).ReadOnly = False
        dataGridView_Statistics.Columns(colbox.Name).Visible = False
        x = 10

        col = New DataGridViewTextBoxColumn
        col.DataPropertyName = "act_energy_mkt"
        col.Name = "act_energy_mkt"
        col.HeaderText = Dizionario.StringaTesto(3717)          ' Energia di Attivazione MKT
        col.ReadOnly = False
        dataGridView_Statistics.Columns.Add(col)
        dataGridView_Statistics.Columns.Item(col.Name).DisplayIndex = x
        dataGridView_Statistics.Columns(col.Name).ReadOnly = False
        dataGridView_Statistics.Columns(col.Name).Visible = False

        ' Full-row selection lets a click highlight one measure's whole set of statistics.
        dataGridView_Statistics.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    ''' <summary>
    ''' Computes the mean kinetic temperature of a series of readings, using d_H as activation
    ''' energy divided by the gas constant. Each reading is weighted by the seconds elapsed since
    ''' the previous one. Temperatures are converted to kelvin, the Arrhenius factors
    ''' exp(-d_H/(R*T)) are averaged by time, and the average is converted back to a temperature.
    ''' The result is returned in the input unit, rounded to two decimals.
    ''' </summary>
    Private Function MeanKineticTemperature(d_H As Double, umtype_F_C As String, index As Integer, dt_val As DataTable) As Double
        ' An empty table returns 0, and Calcola_statistica writes that into the mkt cell as if it
        ' were a measured value.
        If dt_val.Rows.Count = 0 Then
            Return 0
        End If

        ' R is expressed per kilojoule (0.008314472 kJ per kelvin per mole). Since only the ratio
        ' d_H / R is used, d_H must be supplied in kJ/mol for the result to come out in kelvin.
        Dim R As Double = 0.008314472 'R is the gas constant (8.314472Joules / Kelvin.mole)

        Dim ts As New List(Of String)
        Dim tt1 As New List(Of String)
        Dim dh As New List(Of Integer)

        ' dh is seeded with one placeholder so that dh(i) lines up with reading i once the loop
        ' has appended an interval for every later reading. The placeholder is replaced after the
        ' loop.
        dh.Add(0)
        For r0 As Integer = 0 To dt_val.Rows.Count - 1
            ' Column 0 is read as the timestamp and column 1 as the temperature, which matches the
            ' "select date_time, <column>" query that Calcola_statistica runs to fill dt_val.
            tt1.Add(dt_val.Rows(r0).Item(0))
            ts.Add(dt_val.Rows(r0).Item(1))
        Next
        Dim kt As Double = 0
        If ts.Count > 0 Then
            Dim Ta As New List(Of Double)
            For i = 0 To ts.Count - 1
                Ta.Add(Convert.ToDouble(ts.Item(i)))
                ' A unit flag of "1" means Fahrenheit. Any other flag is treated as Celsius. For
                ' example, 77 in Fahrenheit gives (77 - 32) / 1.8 + 273.15 = 298.15 K, the same as
                ' 25 in Celsius.
                If umtype_F_C = "1" Then ' fahrenheit
                    Ta(i) = (Ta(i) - 32) / 1.8 + 273.15
                Else
                    Ta(i) += 273.15 ' celsius
                End If
                ' Every reading after the first gets a weight equal to the seconds since the
                ' reading before it. Readings at 10:00:00, 10:01:00 and 10:03:00 therefore get
                ' intervals 60 and 120.
                If i > 0 Then
                    Dim x, y As DateTime
                    Try
                        x = Convert.ToDateTime(tt1(i - 1))
                        y = Convert.ToDateTime(tt1(i))
                    Catch exc As FormatException
                        ' format errore in data
                    End Try
                    dh.Add(DateDiff(DateInterval.Second, x, y))
                End If
            Next
            ' The first reading has no predecessor, so it borrows the second reading's interval.
            ' The example above becomes weights [60, 60, 120]. A single reading gets weight 1, and
            ' the result is then just that reading's own temperature.
            If dh.Count > 1 Then
                dh(0) = dh(1)
            Else
                dh(0) = 1
            End If

            Dim dsx As Double = 0
            Dim Obsum As Double = 0

            ' dsx accumulates the total weight in seconds, and Obsum accumulates the weighted
            ' Arrhenius factors.
            For xx1 = 0 To Ta.Count - 1
                Dim Jt As Double = Ta.Item(xx1)
                dsx += Convert.ToDouble(dh(xx1))
                Dim Ob As Double = Convert.ToDouble(dh(xx1)) * Math.Exp((-d_H) / (R * Jt))
                Obsum += Ob
            Next
            ' Dividing by the total seconds turns the sum into a time-weighted average, so uneven
            ' sampling intervals do not skew the result.
            Obsum = Obsum / dsx
            Dim raz As Double = -Math.Log(Obsum)
            ' Worked example: Celsius readings 25 and 35 at equal spacing with d_H / R = 10000 K.
            ' The two exponents are -33.540 and -32.452. Their average is e^-33.540 × 1.985, so
            ' raz = 33.540 - 0.686 = 32.855 and kt = 10000 / 32.855 = 304.37 K. That is about
            ' 31.22 °C, above the arithmetic mean of 30.
            kt = d_H / R / raz ' denominatore M. kinet. temp
            ' The kelvin result goes back to the unit the readings came in, using the same flag
            ' that converted them.
            If umtype_F_C = "1" Then ' fahrenheit
                kt = (kt - 273.15) * 1.8 + 32
            Else
                kt -= 273.15
            End If
            kt = Math.Round(kt, 2)
        End If
        Return kt
    End Function

    ''' <summary>
    ''' Fills the statistics grid with one row per entry in listStatistics_Measure. Entry i is
    ''' paired with query i in listStatistics_Query, with table i of both datasets, and with grid
    ''' row i. For each entry it runs the stored summary query and a raw-values query over the given
    ''' interval. It then copies max, min, avg and stddev into the row and computes MKT from the raw
    ''' values.
    ''' </summary>
    Public Sub Calcola_statistica(from_x As String, to_x As String)
        Dim table_measName As String = ""
        Dim ldevice As String = ""
        dataGridView_Statistics.Rows.Clear()
        If listStatistics_Measure.Count > 0 Then
            ' All rows are added in one call before any query runs, so the row indices exist when
            ' results are written by position later.
            dataGridView_Statistics.Rows.Add(listStatistics_Measure.Count)
            For indx_query = 0 To listStatistics_Measure.Count - 1
                ' Each measure entry is a semicolon-separated record. Fields 0 to 2 are used below
                ' as schema, table and value column, field 3 as the measure text, and fields 4 and
                ' 5 in the row label.
                Dim vv() As String = listStatistics_Measure(indx_query).Split(";")
                ' Row labels take the form "<field 5> [ <field 4> ] <field 3>", and
                ' View_Statistics filters rows by the start of this label.
                dataGridView_Statistics.Rows(indx_query).HeaderCell.Value = String.Format("{0} [ {1} ] {2}",
                    vv(5).Trim, vv(4).Trim,
                    vv(3).Trim)
                dataGridView_Statistics.Rows(indx_query).Cells("meas_text").Value = vv(3).Trim
            Next
        End If
        If listStatistics_Query.Count > 0 Then
            Dim dst As New DataSet
            Dim dstx As New DataSet
            Dim mySQLConnectionString As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text,
                                           Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)

            Dim mySQLConn As New MySqlConnection(mySQLConnectionString)
            ' The connection is opened outside any Try, so a connection failure propagates to the
            ' caller. One connection serves every query and is disposed after the loop.
            mySQLConn.Open()
            For indx_query = 0 To listStatistics_Query.Count - 1
                Dim vv() As String = listStatistics_Measure(indx_query).Split(";")

                ' from_x and to_x are concatenated verbatim. They must therefore already be
                ' SQL-ready date expressions, and the stored query must end in a clause such as
                ' BETWEEN that accepts "<from> and <to>".
                Dim query_text As String = listStatistics_Query(indx_query) + " " + from_x + " and " + to_x + " order by date_time;"
                Dim cmdMySQL As New MySqlDataAdapter(query_text, mySQLConn)
                Dim cmdBuilder As New MySqlCommandBuilder(cmdMySQL)
                Try
                    table_measName = vv(0).Trim + "." + vv(1).Trim + "." + vv(2).Trim

                    ' Each result goes into a table named schema.table.column. When Fill throws,
                    ' an empty table with that name is added so the table count still advances,
                    ' keeping later tables aligned with their grid rows.
                    cmdMySQL.Fill(dst, table_measName)

                Catch exc As Exception
                    If Not dst.Tables.Contains(table_measName) Then
                        dst.Tables.Add(table_measName)
                    End If
                End Try
                ' carica valori singoli
                query_text = String.Format("select date_time, {0} from {1}.{2} where date_time between {3} and {4} order by date_time;", vv(2).Trim, vv(0).Trim, vv(1).Trim, from_x, to_x)

                ' The second query pulls every individual reading with its timestamp, ordered by
                ' time, because the MKT calculation needs the interval between consecutive
                ' readings.
                cmdMySQL = New MySqlDataAdapter(query_text, mySQLConn)
                cmdBuilder = New MySqlCommandBuilder(cmdMySQL)
                Try
                    ldevice = vv(0).Trim + "." + vv(1).Trim + "." + vv(2).Trim

                    cmdMySQL.Fill(dstx, ldevice)

                Catch exc As Exception
                    If Not dstx.Tables.Contains(ldevice) Then
                        dstx.Tables.Add(ldevice)
                    End If
                End Try

            Next

            mySQLConn.Dispose()
            ' Tables without rows leave their grid row blank apart from the label. In a summary
            ' row, Item(1) is a unit flag, Item(3) goes to the max column, Item(4) to min, Item(5)
            ' to avg and Item(6) to stddev.
            For indx_meas = 0 To dst.Tables.Count - 1
                If dst.Tables(indx_meas).Rows.Count > 0 Then
                    Try
                        ' statistiche
                        If dst.Tables(indx_meas).Rows(0).Item(3) IsNot Nothing Then
                            dataGridView_Statistics.Rows(indx_meas).Cells("max").Value = dst.Tables(indx_meas).Rows(0).Item(3)
                        End If
                        If dst.Tables(indx_meas).Rows(0).Item(3) IsNot Nothing Then
                            dataGridView_Statistics.Rows(indx_meas).Cells("min").Value = dst.Tables(indx_meas).Rows(0).Item(4)
                        End If
                        If dst.Tables(indx_meas).Rows(0).Item(3) IsNot Nothing Then
                            dataGridView_Statistics.Rows(indx_meas).Cells("avg").Value = dst.Tables(indx_meas).Rows(0).Item(5)
                        End If
                        If dst.Tables(indx_meas).Rows(0).Item(3) IsNot Nothing Then
                            dataGridView_Statistics.Rows(indx_meas).Cells("stddev").Value = dst.Tables(indx_meas).Rows(0).Item(6)
                        End If
                        ' MKT is computed only when the unit flag is "0" (Celsius) or "1"
                        ' (Fahrenheit). For any other measure the mkt cell stays empty. Any
                        ' exception while filling a row is swallowed, so that row is simply left
                        ' incomplete.
                        If dst.Tables(indx_meas).Rows(0).Item(1).ToString = "0" Or dst.Tables(indx_meas).Rows(0).Item(1).ToString = "1" Then
                            dataGridView_Statistics.Rows(indx_meas).Cells("mkt").Value = MeanKineticTemperature(Variabili.delta_H, dst.Tables(indx_meas).Rows(0).Item(1).ToString, indx_meas + 1, dstx.Tables(indx_meas))
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Intended to show only the statistics rows whose label, built by Calcola_statistica, starts
    ''' with the given sn. The match is a plain prefix comparison on the header text, so a label
    ''' beginning with a longer string that starts with sn also matches.
    ''' </summary>
    Public Sub View_Statistics(sn As String)
        ' carica righe solo relative al sn selezionato
        dgrdView = dataGridView_Statistics
        dgrdView.Rows.Clear()
        If dataGridView_Statistics.Rows.Count > 0 Then
            For indx_row = 0 To dataGridView_Statistics.Rows.Count - 1
                If dataGridView_Statistics.Rows(indx_row).HeaderCell.Value.ToString.StartsWith(sn) Then
                    dgrdView.Rows.Add(dataGridView_Statistics.Rows(indx_row))
                End If
            Next
        End If

    End Sub

    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs)

    End Sub
    ''' <summary>
    ''' Closing is cancelled while chiudiChildForm is False, so the window cannot be closed by the
    ''' user until the owning code sets that flag.
    ''' </summary>
    Private Sub FormMonitor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not chiudiChildForm
    End Sub

    ''' <summary>
    ''' Creates n read-only grids, all bound to BindingSource1, and adds them to TabPage1. A value
    ''' of n = 0 still sizes the array to one empty slot, and the loop then creates nothing.
    ''' </summary>
    Private Sub InitializeDataGridView(n As Integer)
        If n > 0 Then
            ReDim dataGridView_Data(n - 1)
        Else
            ReDim dataGridView_Data(n)
        End If

        ' The cell style objects are created once and shared by every grid: centred light-blue
        ' column headers, left-aligned white cells and control-coloured row headers. Changing one
        ' style object changes all grids that use it.
        Dim dataGridViewCellStyle13 As New DataGridViewCellStyle
        Dim dataGridViewCellStyle14 As New DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As New DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As New DataGridViewCellStyle
        dataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle13.BackColor = System.Drawing.Color.LightSkyBlue
        dataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        dataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle13.WrapMode = DataGridViewTriState.[False]
        dataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        dataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle14.WrapMode = DataGridViewTriState.[False]
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.NullValue = Nothing
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.[False]

        For ii As Integer = 0 To n - 1  ' numero griglie

            ' Binding to BindingSource1 means that replacing BindingSource1.DataSource, as
            ' DataViewAggregate does, repopulates the grid without touching the grid itself.
            dataGridView_Data(ii) = New DataGridView() With {.DataSource = BindingSource1}
            ' BeginInit and EndInit bracket the property assignments so the grid defers layout
            ' until all of them are applied.
            CType(dataGridView_Data(ii), System.ComponentModel.ISupportInitialize).BeginInit()
            dataGridView_Data(ii).AllowUserToAddRows = False
            dataGridView_Data(ii).AllowUserToDeleteRows = False
            dataGridView_Data(ii).AllowUserToOrderColumns = True
            dataGridView_Data(ii).AllowUserToResizeRows = False
            dataGridView_Data(ii).BackgroundColor = System.Drawing.Color.White
            dataGridView_Data(ii).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            dataGridView_Data(ii).ColumnHeadersDefaultCellStyle = dataGridViewCellStyle13
            dataGridView_Data(ii).ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            dataGridView_Data(ii).DefaultCellStyle = dataGridViewCellStyle14
            dataGridView_Data(ii).Dock = System.Windows.Forms.DockStyle.Fill
            dataGridView_Data(ii).GridColor = System.Drawing.SystemColors.Control
            dataGridView_Data(ii).Location = New System.Drawing.Point(0, 0)
            dataGridView_Data(ii).MultiSelect = True
            dataGridView_Data(ii).Name = "dataGridView_Data(i)"
            dataGridView_Data(ii).ReadOnly = True
            dataGridView_Data(ii).RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            dataGridView_Data(ii).RowHeadersDefaultCellStyle = DataGridViewCellStyle6
            dataGridView_Data(ii).RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
            DataGridViewCellStyle7.WrapMode = DataGridViewTriState.[False]
            dataGridView_Data(ii).RowsDefaultCellStyle = DataGridViewCellStyle7
            dataGridView_Data(ii).RowTemplate.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            dataGridView_Data(ii).RowTemplate.Height = 25
            dataGridView_Data(ii).RowTemplate.Resizable = DataGridViewTriState.[False]
            dataGridView_Data(ii).SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dataGridView_Data(ii).Size = New System.Drawing.Size(357, 522)
            dataGridView_Data(ii).TabIndex = 31

            TabPage1.Controls.Add(dataGridView_Data(ii))
            CType(dataGridView_Data(ii), System.ComponentModel.ISupportInitialize).EndInit()
        Next
    End Sub

    ''' <summary>
    ''' Applies fixed appearance and interaction settings to zg(i) and places it in column 0, row i
    ''' of TableLayoutPanel1. The caller must have created zg(i) already and added row styles for
    ''' index i.
    ''' </summary>
    Private Sub InitializeZedGraph(i As Integer)
        ' Init device graph/monitor
        zg(i).AutoScroll = True
        zg(i).BackColor = Color.Transparent
        zg(i).EditButtons = System.Windows.Forms.MouseButtons.None
        zg(i).Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular,
                                                     System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        zg(i).ForeColor = System.Drawing.SystemColors.ControlText
        ' The scroll limits are all zero while IsAutoScrollRange is on, so scrolling follows the
        ' extent of the plotted data rather than fixed bounds.
        zg(i).IsAutoScrollRange = True
        zg(i).IsEnableHEdit = True ' attivato cambio zoom da x temp
        zg(i).IsEnableSelection = True
        zg(i).IsEnableVEdit = True ' attivato cambio zoom da x temp 
        zg(i).IsEnableWheelZoom = False
        zg(i).IsScrollY2 = True
        zg(i).IsShowPointValues = True
        zg(i).IsSynchronizeXAxes = True
        zg(i).IsSynchronizeYAxes = True
        zg(i).IsZoomOnMouseCenter = True
        zg(i).LinkModifierKeys = System.Windows.Forms.Keys.None
        zg(i).Location = New System.Drawing.Point(15, 13)
        zg(i).Margin = New System.Windows.Forms.Padding(5)
        zg(i).Name = "zg" + i.ToString
        zg(i).PointValueFormat = "g"
        zg(i).ScrollGrace = 0.0R
        zg(i).ScrollMaxX = 0.0R
        zg(i).ScrollMaxY = 0.0R
        zg(i).ScrollMaxY2 = 0.0R
        zg(i).ScrollMinX = 0.0R
        zg(i).ScrollMinY = 0.0R
        zg(i).ScrollMinY2 = 0.0R
        zg(i).TabIndex = 30
        zg(i).AutoSize = True 'Aggiunto per monitor multipli
        zg(i).Dock = System.Windows.Forms.DockStyle.Fill
        zg(i).Size = New System.Drawing.Size(Panel_monitor.Width, form_height)
        ' AxisChange recomputes scales before the first paint, so the empty pane draws with valid
        ' axes.
        zg(i).AxisChange()
        zg(i).Refresh()
        TableLayoutPanel1.Controls.Add(zg(i), 0, i)
    End Sub
    ''' <summary>
    ''' Builds one ZedGraphControl per graph, stacked vertically in TableLayoutPanel1, with one
    ''' curve per pane. The set-up first copies the per-field settings of each field flagged "1"
    ''' into compacted arrays. Pane ch then reads slot ch, so cnt_graph is expected to equal the
    ''' number of flagged fields. More flagged fields than cnt_graph overflow the arrays, and the
    ''' Catch below reports the exception.
    ''' </summary>
    Public Sub Init_new_graphContainer_device(ByVal cnt_graph As Integer, field_fgType() As String, field_Type() As String, field_um() As String, field_Text() As String, field_al_low() As Double,
                field_al_high() As Double, field_min_y() As Double, field_max_y() As Double, field_color() As Integer, field_res As Integer())
        Dim desc_curva() As String = {}
        Dim desc_umisura() As String = {}
        Dim cnt_disponibili As Integer = 0
        Try
            If cnt_graph > 0 Then
                ReDim zg(cnt_graph - 1)  ' crea zg
                ReDim myPane(cnt_graph - 1) ' definisce grafici
                ReDim myCurve(cnt_graph - 1) ' definisce grafici
                ReDim desc_curva(cnt_graph - 1) ' lunghezza descrizione
                ReDim desc_umisura(cnt_graph - 1)
                ReDim a_low(cnt_graph - 1) ' allarme
                ReDim a_high(cnt_graph - 1)
                ReDim miny(cnt_graph - 1)
                ReDim maxy(cnt_graph - 1)
                ReDim colr(cnt_graph - 1)
                cnt_disponibili = 0
                ' Unflagged fields are skipped without leaving gaps, so slot k is the k-th flagged
                ' field. With flags ["1","0","1"], fields 0 and 2 fill slots 0 and 1.
                For nc = 0 To field_fgType.Length - 1
                    If field_fgType(nc) = "1" Then
                        ' An empty custom text falls back to StringaMisura of the field type.
                        If field_Text(nc) = "" Then
                            desc_curva(cnt_disponibili) = StringaMisura(field_Type(nc))
                        Else
                            desc_curva(cnt_disponibili) = field_Text(nc)
                        End If
                        desc_umisura(cnt_disponibili) = field_um(nc)
                        a_low(cnt_disponibili) = field_al_low(nc)
                        a_high(cnt_disponibili) = field_al_high(nc)
                        ' Y limits arrive as integers scaled by the field resolution. A stored
                        ' minimum of -200 with resolution 1 becomes -200 × 10^-1 = -20.0.
                        miny(cnt_disponibili) = field_min_y(nc) * (10.0 ^ (-field_res(nc)))
                        maxy(cnt_disponibili) = field_max_y(nc) * (10.0 ^ (-field_res(nc)))
                        colr(cnt_disponibili) = field_color(nc)
                        cnt_disponibili += 1
                    End If
                Next

                ' crea table layout panel
                TableLayoutPanel1.ColumnCount = 1
                ' Each graph gets an absolute row of form_height, and the panel height is the sum
                ' of those rows, so the graphs stack without resizing one another.
                TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
                TableLayoutPanel1.AutoSize = True 'Aggiunto per monitor multipli
                TableLayoutPanel1.Name = "TableLayoutPanel1"
                TableLayoutPanel1.TabIndex = 69
                TableLayoutPanel1.RowCount = cnt_graph ' aggiunto per monitor multipli
                For nc = 0 To cnt_graph - 1
                    zg(nc) = New ZedGraphControl
                    TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, form_height))
                Next
                TableLayoutPanel1.Height = cnt_graph * form_height

                For ch = 0 To cnt_graph - 1
                    ' crea grafici aggiunti con select graph
                    InitializeZedGraph(ch)
                    ' Get a reference to the GraphPane instance in the ZedGraphControl
                    myPane(ch) = zg(ch).GraphPane
                    ' Set the Titles
                    myPane(ch).Title.Text = (ch + 1).ToString + " " + desc_curva(ch) + " (" + unitMeas(desc_umisura(ch)) + ")"
                    myPane(ch).Tag = (ch + 1).ToString + " " + desc_curva(ch) + " (" + unitMeas(desc_umisura(ch)) + ")"
                    myPane(ch).Title.IsVisible = True
                    myPane(ch).Legend.IsVisible = False
                    myPane(ch).IsFontsScaled = False
                    myPane(ch).XAxis.Scale.FontSpec.Size = 10
                    myPane(ch).XAxis.Title.Text = ""
                    myPane(ch).XAxis.Title.FontSpec.Size = 12
                    myPane(ch).XAxis.Title.IsVisible = False
                    Dim gx As Graphics = Me.CreateGraphics()
                    gx.Dispose()
                    ' Date labels come out on two lines, the date above the time, using the
                    ' program's configured separators. Major ticks fall every 15 minutes.
                    myPane(ch).XAxis.Type = AxisType.Date
                    myPane(ch).XAxis.Scale.Format = "yyyy" + Variabili.SeparatoreData + "MM" +
                        Variabili.SeparatoreData + "dd" + vbCrLf + "HH" +
                        Variabili.SeparatoreOre + "mm" + Variabili.SeparatoreOre + "ss"

                    myPane(ch).XAxis.Scale.MajorUnit = DateUnit.Minute
                    myPane(ch).XAxis.Scale.MajorStep = 15
                    myPane(ch).XAxis.Scale.MinorStep = 1
                    ' The initial X range ends at the current time. The time is turned into a
                    ' yyMMddHHmmss string and back, which drops fractions of a second. Only the
                    ' last two digits of the year survive, and Converti_Data_Ora_YM restores them
                    ' with a "20" prefix.
                    Dim y As DateTime = Now
                    To_DateMySQL = String.Format("{0:0000}", y.Year).Substring(2) + String.Format("{0:00}", y.Month) +
                    String.Format("{0:00}", y.Day) + String.Format("{0:00}", y.Hour) + String.Format("{0:00}", y.Minute) + String.Format("{0:00}", y.Second)
                    To_DateMySQL_double = Converti_Data_Ora_YM(To_DateMySQL)

                    ' With its default argument CalcTimeScroll returns one hour, so each pane
                    ' opens showing the last hour.
                    y -= CalcTimeScroll()

                    From_DateMySQL = String.Format("{0:0000}", y.Year).Substring(2) + String.Format("{0:00}", y.Month) +
                    String.Format("{0:00}", y.Day) + String.Format("{0:00}", y.Hour) + String.Format("{0:00}", y.Minute) + String.Format("{0:00}", y.Second)
                    From_DateMySQL_double = Converti_Data_Ora_YM(From_DateMySQL)

                    myPane(ch).XAxis.Scale.Min = From_DateMySQL_double
                    myPane(ch).XAxis.Scale.Max = To_DateMySQL_double '  x per ottenere data corrente

                    myPane(ch).XAxis.MinorTic.Size = 1
                    myPane(ch).XAxis.MajorGrid.IsVisible = True
                    myPane(ch).XAxis.MinorGrid.IsVisible = False
                    myPane(ch).XAxis.Scale.IsPreventLabelOverlap = True
                    myPane(ch).XAxis.IsVisible = True
                    myPane(ch).GraphObjList.Clear()
                    myPane(ch).CurveList.Clear()
                    myPane(ch).YAxis.Scale.FontSpec.Size = 10
                    myPane(ch).YAxis.Title.Text = (ch + 1).ToString + " " + desc_curva(ch) + " (" + unitMeas(desc_umisura(ch)) + ")"
                    myPane(ch).YAxis.Title.FontSpec.Size = 12
                    myPane(ch).YAxis.Title.IsVisible = False
                    myPane(ch).YAxis.Title.Gap = 0
                    ' The Y range is fixed at the scaled limits, so values outside them are
                    ' clipped until auto-scale is chosen in DisegnaAggregati.
                    myPane(ch).YAxis.Scale.Min = miny(ch)
                    myPane(ch).YAxis.Scale.Max = maxy(ch)
                    myPane(ch).Margin.Top = 15
                    myPane(ch).Margin.Bottom = 15
                    myPane(ch).Margin.Left = 15
                    myPane(ch).Margin.Right = 15
                    myPane(ch).TitleGap = 0
                    myPane(ch).Legend.Gap = 0

                    ' The empty point list is a placeholder curve in the configured colour.
                    ' DisegnaAggregati clears the curve list before drawing real data.
                    Dim myPointList As New DataSourcePointList
                    myCurve(ch) = myPane(ch).AddCurve("", myPointList, Color.FromArgb(colr(ch)), SymbolType.None)
                    myCurve(ch).Line.IsVisible = True
                    myCurve(ch).YAxisIndex = 0
                Next
            End If
            ' The panel is added even when cnt_graph is 0, in which case it holds no graphs.
            Panel_monitor.Controls.Add(Me.TableLayoutPanel1)

        Catch exc As Exception
            MessageBox.Show(exc.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Dashboard variant: all cnt_curve flagged measures are drawn on a single control, each with
    ''' its own Y axis titled with description, user code and serial number. Per-curve settings are
    ''' compacted by flag as in the device variant. Axis and curve index miax correspond one to one,
    ''' and DataView relies on that.
    ''' </summary>
    Public Sub Init_new_graphContainer_dashboard(ByVal cnt_graph As Integer, cnt_curve As Integer, field_fgType() As String, field_Type() As String, field_um() As String, field_Text() As String, field_al_low() As Double,
                field_al_high() As Double, field_min_y() As Double, field_max_y() As Double, field_color() As Integer, field_res As Integer(),
                field_groupname() As String, field_usercode() As String, field_serialnum() As String)
        Dim desc_curva() As String = {}
        Dim desc_umisura() As String = {}
        Dim cnt_disponibili As Integer = 0
        Try
            If cnt_graph > 0 Then
                ' zg gets exactly one slot. The loops below index zg by graph number, so they run
                ' only with cnt_graph equal to 1. A larger value raises an exception that the
                ' Catch shows in a message box.
                ReDim zg(0)  ' crea unico zg
                ReDim myPane(cnt_graph - 1) ' un grafico per ogni misura
                ReDim myCurve(cnt_curve - 1) ' definisce grafici
                ReDim desc_curva(cnt_curve - 1) ' lunghezza descrizione
                ReDim desc_umisura(cnt_curve - 1)
                ReDim a_low(cnt_curve - 1) ' allarme
                ReDim a_high(cnt_curve - 1)
                ReDim miny(cnt_curve - 1)
                ReDim maxy(cnt_curve - 1)
                ReDim colr(cnt_curve - 1)
                ' User codes and serial numbers are kept only for this call, where they go into
                ' the Y-axis titles.
                Dim desc_usercode(cnt_curve - 1) As String
                Dim desc_serialnum(cnt_curve - 1) As String
                cnt_disponibili = 0
                For nc = 0 To cnt_curve - 1
                    If field_fgType(nc) = "1" Then
                        desc_usercode(cnt_disponibili) = field_usercode(nc)
                        desc_serialnum(cnt_disponibili) = field_serialnum(nc)
                        If field_Text(nc) = "" Then
                            desc_curva(cnt_disponibili) = StringaMisura(field_Type(nc))
                        Else
                            desc_curva(cnt_disponibili) = field_Text(nc)
                        End If
                        desc_umisura(cnt_disponibili) = field_um(nc)
                        a_low(cnt_disponibili) = field_al_low(nc)
                        a_high(cnt_disponibili) = field_al_high(nc)
                        miny(cnt_disponibili) = field_min_y(nc) * (10.0 ^ (-field_res(nc)))
                        maxy(cnt_disponibili) = field_max_y(nc) * (10.0 ^ (-field_res(nc)))
                        colr(cnt_disponibili) = field_color(nc)
                        cnt_disponibili += 1
                    End If
                Next


                ' crea table layout panel
                TableLayoutPanel1.ColumnCount = 1
                TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
                TableLayoutPanel1.AutoSize = True 'Aggiunto per monitor multipli
                TableLayoutPanel1.Name = "TableLayoutPanel1"
                TableLayoutPanel1.TabIndex = 69
                TableLayoutPanel1.RowCount = cnt_graph ' aggiunto per monitor multipli
                For nc = 0 To cnt_graph - 1
                    zg(nc) = New ZedGraphControl
                    TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, form_height))
                Next
                TableLayoutPanel1.Height = cnt_graph * form_height

                For ch = 0 To cnt_graph - 1
                    ' crea grafici aggiunti con select graph
                    InitializeZedGraph(ch)
                    ' Get a reference to the GraphPane instance in the ZedGraphControl
                    myPane(ch) = zg(ch).GraphPane
                    ' Set the Titles
                    myPane(ch).Title.Text = field_Text(ch)
                    myPane(ch).Tag = desc_curva(ch)

                    myPane(ch).Title.IsVisible = True
                    myPane(ch).Legend.IsVisible = False
                    myPane(ch).IsFontsScaled = False
                    myPane(ch).XAxis.Scale.FontSpec.Size = 10
                    myPane(ch).XAxis.Title.Text = ""
                    myPane(ch).XAxis.Title.FontSpec.Size = 12
                    myPane(ch).XAxis.Title.IsVisible = False
                    Dim gx As Graphics = Me.CreateGraphics()
                    gx.Dispose()
                    myPane(ch).XAxis.Type = AxisType.Date
                    myPane(ch).XAxis.Scale.Format = "yyyy" + Variabili.SeparatoreData + "MM" +
                        Variabili.SeparatoreData + "dd" + vbCrLf + "HH" +
                        Variabili.SeparatoreOre + "mm" + Variabili.SeparatoreOre + "ss"

                    myPane(ch).XAxis.Scale.MajorUnit = DateUnit.Minute
                    myPane(ch).XAxis.Scale.MajorStep = 15
                    myPane(ch).XAxis.Scale.MinorStep = 1
                    Dim y As DateTime = Now
                    To_DateMySQL = String.Format("{0:0000}", y.Year).Substring(2) + String.Format("{0:00}", y.Month) +
                    String.Format("{0:00}", y.Day) + String.Format("{0:00}", y.Hour) + String.Format("{0:00}", y.Minute) + String.Format("{0:00}", y.Second)
                    To_DateMySQL_double = Converti_Data_Ora_YM(To_DateMySQL)

                    y -= CalcTimeScroll()

                    From_DateMySQL = String.Format("{0:0000}", y.Year).Substring(2) + String.Format("{0:00}", y.Month) +
                    String.Format("{0:00}", y.Day) + String.Format("{0:00}", y.Hour) + String.Format("{0:00}", y.Minute) + String.Format("{0:00}", y.Second)
                    From_DateMySQL_double = Converti_Data_Ora_YM(From_DateMySQL)

                    myPane(ch).XAxis.Scale.Min = From_DateMySQL_double
                    myPane(ch).XAxis.Scale.Max = To_DateMySQL_double '  x per ottenere data corrente

                    myPane(ch).XAxis.MinorTic.Size = 1
                    myPane(ch).XAxis.MajorGrid.IsVisible = True
                    myPane(ch).XAxis.MinorGrid.IsVisible = False
                    myPane(ch).XAxis.Scale.IsPreventLabelOverlap = True
                    myPane(ch).XAxis.IsVisible = True
                    myPane(ch).GraphObjList.Clear()
                    myPane(ch).CurveList.Clear()
                    myPane(ch).Margin.Top = 15
                    myPane(ch).Margin.Bottom = 15
                    myPane(ch).Margin.Left = 15
                    myPane(ch).Margin.Right = 15
                    ' The Y-axis list is emptied first so that each YAxisList.Add returns an index
                    ' equal to miax. Curve miax is then bound to axis miax through YAxisIndex.
                    myPane(ch).YAxisList.Clear()
                    Dim miax As Integer = 0
                    ' add curves al grafico
                    For miax = 0 To cnt_curve - 1
                        Dim myPointList As New DataSourcePointList
                        myCurve(ch) = myPane(ch).AddCurve("", myPointList, Color.FromArgb(colr(miax)), SymbolType.None)
                        Dim groupName As String = String.Format("{0} - {1} ({2})", desc_curva(miax), desc_usercode(miax), desc_serialnum(miax))
                        myPane(ch).YAxisList.Add(groupName)
                        myPane(ch).YAxisList(miax).Scale.FontSpec.Size = 10
                        myPane(ch).YAxisList(miax).Title.FontSpec.Size = 12
                        ' Each axis title is coloured like its curve, which is how a reader
                        ' matches a curve to its scale when several axes share the pane.
                        myPane(ch).YAxisList(miax).Title.FontSpec.FontColor = Color.FromArgb(colr(miax))
                        myPane(ch).YAxisList(miax).Scale.Min = miny(miax)
                        myPane(ch).YAxisList(miax).Scale.Max = maxy(miax)
                        myCurve(ch).Line.IsVisible = True
                        myCurve(ch).YAxisIndex = miax
                    Next

                Next
            End If

            Panel_monitor.Controls.Add(Me.TableLayoutPanel1)
        Catch exc As Exception
            MessageBox.Show(exc.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Parses a twelve-digit yyMMddHHmmss string into an OLE Automation date: whole days plus the
    ''' time as a fraction of a day. That is the numeric scale ZedGraph's date axis uses. A time of
    ''' 06:00:00 contributes 0.25 to the value.
    ''' </summary>
    Private Function Converti_Data_Ora_YM(dataOra As String) As Double
        Dim valore As Double = 0
        Try
            Dim x As String = dataOra.Trim
            ' The year is always placed in the 2000s, because "20" is prefixed to the two-digit
            ' year field.
            Dim y As String = "20" + String.Format("{0:00}", CInt(x.Substring(0, 2)))
            Dim m As String = String.Format("{0:00}", CInt(x.Substring(2, 2)))
            Dim d As String = String.Format("{0:00}", CInt(x.Substring(4, 2)))
            Dim hh As String = String.Format("{0:00}", CInt(x.Substring(6, 2)))
            Dim mm As String = String.Format("{0:00}", CInt(x.Substring(8, 2)))
            Dim ss As String = String.Format("{0:00}", CInt(x.Substring(10, 2)))

            valore = New DateTime(CInt(y), CInt(m), CInt(d), CInt(hh), CInt(mm), CInt(ss)).ToOADate
        Catch exc As Exception
            ' A short, non-numeric or out-of-range string yields 0 instead of throwing, which
            ' would put the axis bound at the start of the OLE date scale.
            valore = 0
        End Try
        Return valore
    End Function
    ''' <summary>
    ''' Maps a refresh-scale index to the span shown on the time axis, from 5 minutes for index 0 up
    ''' to 365 days for index 19. Any index outside 0 to 19 returns a zero span. The method is
    ''' Shared, so other code can call it without a form instance.
    ''' </summary>
    Friend Shared Function CalcTimeScroll(Optional ByVal scale_refresh As Integer = 3) As TimeSpan
        Dim pp As New TimeSpan(0, 0, 0, 0)
        Select Case scale_refresh
            Case 0
                pp = New TimeSpan(0, 0, 5, 0)
            Case 1
                pp = New TimeSpan(0, 0, 10, 0)
            Case 2
                pp = New TimeSpan(0, 0, 30, 0)
            Case 3
                pp = New TimeSpan(0, 1, 0, 0)
            Case 4
                pp = New TimeSpan(0, 2, 0, 0)
            Case 5
                pp = New TimeSpan(0, 4, 0, 0)
            Case 6
                pp = New TimeSpan(0, 6, 0, 0)
            Case 7
                pp = New TimeSpan(0, 9, 0, 0)
            Case 8
                pp = New TimeSpan(0, 12, 0, 0)
            Case 9
                pp = New TimeSpan(1, 0, 0, 0)
            Case 10
                pp = New TimeSpan(2, 0, 0, 0)
            Case 11
                pp = New TimeSpan(3, 0, 0, 0)
            Case 12
                pp = New TimeSpan(4, 0, 0, 0)
            Case 13
                pp = New TimeSpan(5, 0, 0, 0)
            Case 14
                pp = New TimeSpan(6, 0, 0, 0)
            Case 15
                pp = New TimeSpan(7, 0, 0, 0)
            Case 16
                pp = New TimeSpan(14, 0, 0, 0)
            Case 17
                pp = New TimeSpan(30, 0, 0, 0)
            Case 18
                pp = New TimeSpan(60, 0, 0, 0)
            Case 19
                pp = New TimeSpan(365, 0, 0, 0)
        End Select
        Return pp
    End Function
    ''' <summary>
    ''' Draws the aggregated min, max and average series of one measure on graph n. The column index
    ''' h locates the measure in the row: h holds the minimum, h + 1 the maximum, h + 2 the average
    ''' and h + 5 the resolution exponent. Column 0 holds the timestamp. n indexes zg and the
    ''' per-graph colour, limit and alarm arrays filled during set-up.
    ''' </summary>
    Public Sub DisegnaAggregati(ds As DataTable, h As Integer, n As Integer, fromDate_double As Double, toDate_double As Double, fg_view_min As Boolean, fg_view_max As Boolean, fg_view_avg As Boolean, view_al As Boolean, view_auto_scale As Boolean, fromDate As String, toDate As String, dc As DataTable, fg_view_marker As Boolean)
        Dim r1 As Double = 1 ' valore ingegneristico misura
        ' trova valore risoluzione misura
        If ds.Rows.Count > 0 Then
            ' The resolution exponent is read from the first row only, and r1 becomes 10 raised to
            ' it. An exponent of 1 gives r1 = 10. An empty table leaves r1 at 1.
            r1 = Convert.ToDouble(ds.Rows(0).ItemArray(h + 5))
            r1 = 10 ^ r1
        End If

        ' Clearing the curve list removes the placeholder curve from set-up and anything drawn by
        ' an earlier call.
        zg(n).GraphPane.CurveList.Clear()
        Dim myList0 As New PointPairList
        Dim myList_max As New PointPairList
        Dim myList_avg As New PointPairList
        Dim x As Double = 0
        Dim y_min As Double = 0
        Dim y_max As Double = 0
        Dim y_avg As Double = 0
        Dim aaa As LineItem
        Dim aaa_max As LineItem
        Dim aaa_avg As LineItem
        Dim aaa_hight, aaa_low As LineItem

        Dim y_color As Integer = 0
        ' legge riga colore per ogni canale associato
        For indx = 0 To dc.Rows.Count - 1
            If dc.Rows(indx)("meas_name").ToString = "meas_" + (n + 1).ToString Then
                y_color = indx
                Exit For
            End If
        Next
        ' An empty colour table yields the text "0".
        Dim new_color_text As String = If(dc.Rows.Count > 0, dc.Rows(y_color)("color").ToString.Trim, "0")
        Dim new_color As Integer = Convert.ToInt32(new_color_text)
        ' Each timestamp is rebuilt as an XDate to the second, so every enabled series gets one
        ' point per row at the same X values.
        For yy = 0 To ds.Rows.Count - 1
            Dim xt As DateTime = Convert.ToDateTime(ds.Rows(yy).ItemArray(0))
            x = New XDate(xt.Year, xt.Month, xt.Day, xt.Hour, xt.Minute, xt.Second)

            If fg_view_min Then
                y_min = Convert.ToDouble(ds.Rows(yy).ItemArray(h))
                myList0.Add(x, y_min)
            End If

            If fg_view_max Then
                y_max = Convert.ToDouble(ds.Rows(yy).ItemArray(h + 1))
                myList_max.Add(x, y_max)
            End If

            If fg_view_avg Then
                y_avg = Convert.ToDouble(ds.Rows(yy).ItemArray(h + 2))
                myList_avg.Add(x, y_avg)
            End If

        Next

        If fg_view_min Then
            If fg_view_marker Then
                aaa = zg(n).GraphPane.AddCurve("", myList0, Color.Blue, SymbolType.Circle)
            Else
                aaa = zg(n).GraphPane.AddCurve("", myList0, Color.Blue, SymbolType.None)
            End If

            ' Tags 30, 20 and 10 mark the min, max and average curves so other code can tell them
            ' apart in the curve list.
            aaa.Tag = 30
        End If

        If fg_view_max Then
            If fg_view_marker Then
                aaa_max = zg(n).GraphPane.AddCurve("", myList_max, Color.Red, SymbolType.Diamond)
            Else
                aaa_max = zg(n).GraphPane.AddCurve("", myList_max, Color.Red, SymbolType.None)
            End If

            aaa_max.Tag = 20
        End If

        If fg_view_avg Then
            If fg_view_marker Then
                aaa_avg = zg(n).GraphPane.AddCurve("", myList_avg, Color.FromArgb(colr(n)), SymbolType.Square)
            Else
                aaa_avg = zg(n).GraphPane.AddCurve("", myList_avg, Color.FromArgb(colr(n)), SymbolType.None)
            End If

            aaa_avg.Tag = 10
        End If

        ' carica max min

        zg(n).GraphPane.Title.Text = String.Format("{0} - {1} {2} {3} {4}", zg(n).GraphPane.Tag.ToString, Dizionario.StringaTesto(3794), fromDate, Dizionario.StringaTesto(3795), toDate)
        zg(n).GraphPane.XAxis.Scale.Min = fromDate_double
        zg(n).GraphPane.XAxis.Scale.Max = toDate_double '  x per ottenere data corrente
        zg(n).GraphPane.XAxis.MinorTic.Size = 1

        zg(n).GraphPane.XAxis.MinorGrid.IsVisible = True
        zg(n).GraphPane.XAxis.MajorGrid.IsVisible = True
        ' Auto-scale lets ZedGraph fit Y to the data. Otherwise the scaled limits from set-up
        ' apply again.
        If view_auto_scale Then
            zg(n).GraphPane.YAxis.Scale.MinAuto = True
            zg(n).GraphPane.YAxis.Scale.MaxAuto = True
        Else
            zg(n).GraphPane.YAxis.Scale.MinAuto = False
            zg(n).GraphPane.YAxis.Scale.MaxAuto = False
            zg(n).GraphPane.YAxis.Scale.Min = miny(n)
            zg(n).GraphPane.YAxis.Scale.Max = maxy(n)
        End If
        ' Alarm limits are drawn as two thick red horizontal lines spanning the X range assigned
        ' just above, so that assignment must come first. A stored low limit of 150 with r1 = 10
        ' is drawn at 15.0.
        If view_al Then
            Dim myList1 As New PointPairList
            Dim myList2 As New PointPairList

            myList1.Add(zg(n).GraphPane.XAxis.Scale.Min, a_low(n) / r1)
            myList1.Add(zg(n).GraphPane.XAxis.Scale.Max, a_low(n) / r1)
            myList2.Add(zg(n).GraphPane.XAxis.Scale.Min, a_high(n) / r1)
            myList2.Add(zg(n).GraphPane.XAxis.Scale.Max, a_high(n) / r1)
            aaa_low = zg(n).GraphPane.AddCurve("", myList1, Color.Red, SymbolType.None)
            aaa_hight = zg(n).GraphPane.AddCurve("", myList2, Color.Red, SymbolType.None)
            aaa_low.Line.Width = 3
            aaa_hight.Line.Width = 3
        End If

        ' AxisChange must follow the curve changes so scales are recomputed. Invalidate and
        ' Refresh then force an immediate repaint.
        zg(n).AxisChange()
        zg(n).Invalidate()
        zg(n).Refresh()

    End Sub

    Private Sub LoadNumericData(ds As DataTable, Index As Integer)

    End Sub

    ''' <summary>
    ''' Scans the aggregate table for columns named min_meas_1 through min_meas_12 and draws each
    ''' one found on the next graph in turn. When fg_view_data is set, it also shows ds_data in the
    ''' grid and exports the grid's contents as a text file named after TableName.
    ''' </summary>
    Public Sub DataViewAggregate(ds As DataTable, fromDate_double As Double, toDate_double As Double, fromDate As String, toDate As String, fg_view_min As Boolean, fg_view_max As Boolean, fg_view_avg As Boolean, fg_view_al As Boolean, fg_view_auto_scale As Boolean, fg_view_marker As Boolean, ds_data As DataTable, fg_view_data As Boolean, TableName As String)

        Dim n = 0
        ' Graph numbers follow ascending channel number, not column position. A table with
        ' min_meas_3 and min_meas_1 draws channel 1 on graph 0 and channel 3 on graph 1. Every
        ' match fetches the colour table again.
        For icol = 1 To 12
            For col = 0 To ds.Columns.Count - 1
                If ds.Columns(col).ToString = "min_meas_" + icol.ToString Then
                    Dim dc As New DataTable
                    dc = Load_min_max_color(ds.TableName)
                    LoadNumericData(ds, n)
                    DisegnaAggregati(ds, col, n, fromDate_double, toDate_double, fg_view_min, fg_view_max, fg_view_avg, fg_view_al, fg_view_auto_scale, fromDate, toDate, dc, fg_view_marker)
                    n += 1 ' incrementa contatore per grafico con valore aggregato
                End If
            Next
        Next
        ' visualizza dati county

        If fg_view_data Then
            ' Expanding the second split panel makes the data grid visible beside the graphs.
            SplitContainer1.Panel2Collapsed = False
            ' carica dati counti energia
            BindingSource1.DataSource = ds_data
            dataGridView_Data(0).DataSource = Nothing : dataGridView_Data(0).DataSource = BindingSource1 ' Mono's grid misses the new list otherwise
            Dim indice As Integer = 0
            ' Columns whose names contain "meas_" are shown and headed with the Tag of graph 0, 1,
            ' 2 and so on, in column order. The k-th such column is therefore assumed to belong to
            ' graph k. Timestamp columns are shown with the general date-and-time format, and
            ' every other column is hidden.
            For ch = 0 To ds_data.Columns.Count - 1
                ' gestione colonne edit incorrette
                If ds_data.Columns(ch).ColumnName.ToLower.Contains("meas_") Then
                    dataGridView_Data(0).Columns(ch).Visible = True
                    dataGridView_Data(0).Columns(ch).HeaderText = ""
                    dataGridView_Data(0).Columns(ch).HeaderText = zg(indice).GraphPane.Tag.ToString
                    indice += 1
                Else
                    dataGridView_Data(0).Columns(ch).Visible = False
                End If
                If ds_data.Columns(ch).ColumnName.ToLower.Contains("date_time") Then
                    dataGridView_Data(0).Columns(ch).Visible = True
                    dataGridView_Data(0).Columns(ch).DefaultCellStyle.Format = "G"
                    dataGridView_Data(0).Columns(ch).HeaderText = Dizionario.StringaTesto(1818)         ' data

                End If
            Next
            ' aggiunto rimozione colonne mySql
            dataGridView_Data(0).RowHeadersVisible = False

            ' The whole grid is selected and copied through the clipboard, which yields
            ' tab-separated text of the visible columns. That text is then written to the Excel
            ' subfolder of the data directory, replacing any existing file with the same name.
            ' This replaces the user's clipboard contents, and any failure is ignored silently.
            Try
                dataGridView_Data(0).SelectAll()
                Clipboard.SetDataObject(dataGridView_Data(0).GetClipboardContent())

                Dim data As String = Clipboard.GetText()
                If data <> "" Then
                    Dim percorso_file As String = Variabili.DirectoryDati + "Excel\" + TableName + ".txt"
                    System.IO.File.WriteAllText(percorso_file, data)
                End If
                dataGridView_Data(0).ClearSelection()
            Catch exc As Exception

            End Try

        Else
            SplitContainer1.Panel2Collapsed = True  ' View solo dei Graphics
        End If

    End Sub

    ''' <summary>
    ''' Looks up the two MAC addresses recorded for the instrument serial number tableName. It then
    ''' reads the whole table yaxis_&lt;second MAC&gt; in schema ap_&lt;first MAC&gt;.
    ''' DisegnaAggregati takes each measure's curve colour from the rows of that table.
    ''' </summary>
    Private Function Load_min_max_color(tableName As String) As DataTable
        Dim ds As New DataSet
        Dim mySQLConnection As New MySqlConnection(connStr_MySQL)
        ' Opening happens outside the Try, so a connection failure reaches the caller, while query
        ' failures are swallowed.
        mySQLConnection.Open()
        Try
            Dim query_text = "select apmacaddress,macaddress from hd35ap_s.infonet_server where instrsn=@instrsn;"
            Dim cmdDB As New MySqlDataAdapter(query_text, mySQLConnection)
            ' The serial number is passed as a parameter, while the MAC values taken from the
            ' first result are spliced into the schema and table names of the second query.
            cmdDB.SelectCommand.Parameters.AddWithValue("@instrsn", tableName.ToString)
            Dim cmdBuilder As New MySqlCommandBuilder(cmdDB)
            cmdDB.Fill(ds)
            Dim apmac As String = ""
            Dim edmac As String = ""
            ' An unknown serial number makes this row access throw. ds then still holds the empty
            ' first result, and that empty table is what gets returned.
            apmac = ds.Tables(0).Rows(0).Item(0).ToString
            edmac = ds.Tables(0).Rows(0).Item(1).ToString
            ds = New DataSet
            query_text = String.Format("select * from ap_{0}.yaxis_{1};", apmac, edmac)
            cmdDB = New MySqlDataAdapter(query_text, mySQLConnection)
            cmdBuilder = New MySqlCommandBuilder(cmdDB)
            cmdDB.Fill(ds)

        Catch exc As Exception

        End Try

        mySQLConnection.Dispose()

        ' A failure in the second query leaves a fresh, empty DataSet, which makes this expression
        ' return a new empty table.
        Return If(ds.Tables.Count > 0, ds.Tables(0), New DataTable) ' no yaxis_ table: no colour rows

    End Function
    Private Sub FormGraphLite_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form always opens in the normal window state, whatever state it was last left in.
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Plots the average column, index 3, of each table in dss on the single dashboard pane. Table
    ''' i is drawn on Y axis i with colour colr(i) and, unless auto-scaled, the limits miny(i) and
    ''' maxy(i). The pane must come from Init_new_graphContainer_dashboard with at least as many Y
    ''' axes as dss has tables.
    ''' </summary>
    Public Sub DataView(n As Integer, dss As DataSet, fromDate_double As Double, toDate_double As Double, fromDate As String, toDate As String, fg_view_min As Boolean, fg_view_max As Boolean,
                        fg_view_avg As Boolean, fg_view_al As Boolean, fg_view_auto_scale As Boolean, fg_view_marker As Boolean)

        n = 0 ' allinea valore zero perchè c'è solo un grafico
        Dim myPane_x As GraphPane = zg(n).GraphPane
        Dim r1 As Double = 1 ' valore ingegneristico misura
        myPane_x.CurveList.Clear()

        If dss.Tables.Count > 0 Then
            ' carica dati per ogni canale 1 a 8
            Dim myList(dss.Tables.Count - 1) As PointPairList
            Dim myList_max(dss.Tables.Count - 1) As PointPairList
            Dim myList_avg(dss.Tables.Count - 1) As PointPairList
            Dim aaa(dss.Tables.Count - 1) As LineItem
            Dim aaa_max(dss.Tables.Count - 1) As LineItem

            Dim aaa_avg(dss.Tables.Count - 1) As LineItem

            For ind = 0 To dss.Tables.Count - 1
                myList(ind) = New PointPairList
                myList_max(ind) = New PointPairList
                myList_avg(ind) = New PointPairList
            Next

            For ind_canale = 0 To dss.Tables.Count - 1
                ' crea media oraria canali
                Dim x As Double = 0
                Dim y_min As Double = 0
                Dim y_max As Double = 0
                Dim y_avg As Double = 0
                ' Column 0 of every row is taken as the timestamp. The average points are built
                ' only when fg_view_avg is set.
                For yy = 0 To dss.Tables(ind_canale).Rows.Count - 1
                    Dim xt As DateTime = Convert.ToDateTime(dss.Tables(ind_canale).Rows(yy).ItemArray(0))
                    x = New XDate(xt.Year, xt.Month, xt.Day, xt.Hour, xt.Minute, xt.Second)

                    If fg_view_avg Then
                        y_avg = Convert.ToDouble(dss.Tables(ind_canale).Rows(yy).ItemArray(3))
                        myList_avg(ind_canale).Add(x, y_avg)
                    End If

                Next

                If fg_view_avg Then
                    If fg_view_marker Then
                        aaa_avg(ind_canale) = myPane_x.AddCurve("", myList_avg(ind_canale), Color.FromArgb(colr(ind_canale)), SymbolType.Square)
                    Else
                        aaa_avg(ind_canale) = myPane_x.AddCurve("", myList_avg(ind_canale), Color.FromArgb(colr(ind_canale)), SymbolType.None)
                    End If
                    aaa_avg(ind_canale).YAxisIndex = ind_canale
                End If

                ' aggiunge min max
                If fg_view_auto_scale Then
                    myPane_x.YAxisList(ind_canale).Scale.MinAuto = True
                    myPane_x.YAxisList(ind_canale).Scale.MaxAuto = True
                Else
                    myPane_x.YAxisList(ind_canale).Scale.MinAuto = False
                    myPane_x.YAxisList(ind_canale).Scale.MaxAuto = False
                    myPane_x.YAxisList(ind_canale).Scale.Min = miny(ind_canale)
                    myPane_x.YAxisList(ind_canale).Scale.Max = maxy(ind_canale)
                End If
            Next
        End If

        ' The X range is set after the curves, and AxisChange then recomputes the scales before
        ' the repaint.
        myPane_x.XAxis.Scale.Min = fromDate_double
        myPane_x.XAxis.Scale.Max = toDate_double '  x per ottenere data corrente
        myPane_x.XAxis.MinorTic.Size = 1
        myPane_x.XAxis.MajorGrid.IsVisible = True
        myPane_x.XAxis.MinorGrid.IsVisible = True
        zg(n).AxisChange()
        zg(n).Invalidate()
        zg(n).Refresh()
    End Sub
    Private Sub dataGridView_Data_Scroll(sender As Object, e As ScrollEventArgs)

    End Sub

End Class
