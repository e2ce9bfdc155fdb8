' Builds the device monitoring layout from a DataSet of instrument rows and composes the SQL text
' used to read each instrument's measurements. CreoFormMonitor creates one monitor form and one
' graph form per row of the infonet_server table, positions them, and configures them from twelve
' measurement slots per row. For rows flagged visible it also builds column lists, a latest-row
' monitor query and open-ended statistics queries, all stored in shared Variabili arrays and
' lists. CreoQueryData must run after CreoFormMonitor, because it appends a date range to the
' column lists built there and writes into data_query, which is sized there.
Imports System.Net.Sockets
Imports Ionic.Zip
Imports DocumentFormat.OpenXml
Imports System.Drawing.Imaging
Imports ZedGraph

Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

#Region "variable"

    'digital display variable

#End Region

    ''' <summary>
    ''' Rebuilds every shared query array and both form sets from ds, reaching True at its single
    ''' return. Non-numeric text in type_n or um_n of an enabled slot makes CInt throw, and the
    ''' exception leaves this method uncaught.
    ''' </summary>
    Private Function CreoFormMonitor(ByVal ds As DataSet) As Boolean
        '--------------------------------------------------------
        'distruggo eventuali form device di monitor precedenti
        If form_device.Length > 0 Then
            ' Each Dispose is wrapped separately so an exception on one form does not stop the
            ' disposal of the rest.
            For i1 As Integer = 0 To form_device.Length - 1 Step 1
                Try
                    form_device(i1).Dispose()
                Catch ex As Exception

                End Try
            Next
        End If

        '--------------------------------------------------------
        'distruggo eventuali form graph di grafici precedenti
        If form_graph.Length > 0 Then
            For i1 As Integer = 0 To form_graph.Length - 1 Step 1
                Try
                    form_graph(i1).Dispose()
                Catch ex As Exception

                End Try
            Next
        End If

        ' The panel is stretched over the client area before the device forms are added to it
        ' below.
        Panel_device.Dock = DockStyle.Fill

        'cambio il cursore in "attendere"
        Me.Cursor = Cursors.WaitCursor

        '----------------------------------------------------------
        'Add New Forms device on panel_device
        Dim dt_device As DataTable = ds.Tables("infonet_server")
        ' i_dev counts every row, visible or not; forms are created for all of them, while queries
        ' are built only for visible rows.
        Dim i_dev, j_dev As Integer
        i_dev = dt_device.Rows.Count
        j_dev = 0

        Dim etichetta_type_0 = ""
        Dim etichetta_type_1 = ""
        Dim etichetta_type_2 = ""
        Dim etichetta_Um_1 = ""

        ' Twelve-slot buffers reused for every device; the h loop below overwrites all twelve
        ' entries per row, so no value carries over from the previous device.
        Dim SetType() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}
        Dim SetMeasure() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}
        Dim SetText() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}
        Dim SetUm() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}

        Dim SetAlLow(11) As Double
        Dim SetAlHigh(11) As Double
        Dim SetMinY(11) As Double
        Dim SetMaxY(11) As Double
        Dim SetColor(11) As Integer
        Dim SetRes(11) As Integer


        ' Counts rows with fgViewSN = "1"; that count sizes the query arrays, which hold one entry
        ' per visible device in table order.
        Dim righe_jump As Integer = 0
        ' Matches the column suffixes _1 to _12 read from each device row.
        Const max_stat_num_misure As Integer = 12

        ' Every shared array is reset to a single element, so with an empty table or no visible
        ' rows they still exist with one empty or default entry.
        ReDim Variabili.elenco_misure(0)
        ReDim Variabili.elenco_misure_aggregate(0)

        ReDim intestazione_riga_0(0)
        ReDim intestazione_riga_1(0)
        ReDim intestazione_riga_2(0)


        ReDim form_device_X(0)
        ReDim form_device_Y(0)
        ReDim form_graph_X(0)
        ReDim form_graph_Y(0)

        ReDim Variabili.form_device(0)
        ReDim Variabili.form_graph(0)

        ReDim Variabili.monitor_query(0)
        ReDim Variabili.data_query(0)
        ReDim Variabili.monitor_datamember_query(0)
        ReDim Variabili.data_datamember_query(0)

        'inizializzazione listStatistics_Measure e listStatistics_Query usati per le statistiche
        Variabili.listStatistics_Query = New List(Of String)
        Variabili.listStatistics_Measure = New List(Of String)

        'inizializzazione array di lavoro
        Variabili.elenco_misure(0) = ""
        Variabili.elenco_misure_aggregate(0) = ""
        intestazione_riga_0(0) = ""
        intestazione_riga_1(0) = ""
        intestazione_riga_2(0) = ""

        form_device_X(0) = 0
        form_device_Y(0) = 0

        form_graph_X(0) = 0
        form_graph_Y(0) = 0

        ' Placeholder forms give form_device(0) and form_graph(0) a value even when the table has
        ' no rows.
        Variabili.form_device(0) = New FormDeviceMonitor
        Variabili.form_graph(0) = New FormDeviceGraph

        Variabili.monitor_query(0) = ""
        Variabili.data_query(0) = ""
        Variabili.monitor_datamember_query(0) = ""
        Variabili.data_datamember_query(0) = ""


        ' With no rows, the arrays keep their one-element defaults and only the cursor is
        ' restored.
        If i_dev > 0 Then

            ' conto quanti strumenti sono in monitor per dimensionare il vettore elenco_misura() 
            '
            For y = 0 To dt_device.Rows.Count - 1 Step 1
                ' Only the exact string "1" counts as visible; any other text, including an empty
                ' field, leaves the device out of the queries.
                If dt_device.Rows(y)("fgViewSN").ToString() = "1" Then
                    ' se in Visualizza>Selezione_Monitor lo strumento non è incluso non viene plottato e non fa parte quindi di queste query.
                    '
                    righe_jump += 1
                End If
            Next

            ' With zero visible rows the query arrays keep the single empty entry set above.
            If righe_jump > 0 Then
                ReDim Variabili.elenco_misure(righe_jump - 1)
                ReDim Variabili.elenco_misure_aggregate(righe_jump - 1)
                ReDim Variabili.monitor_query(righe_jump - 1)
                ReDim Variabili.data_query(righe_jump - 1)
                ReDim Variabili.monitor_datamember_query(righe_jump - 1)
                ReDim Variabili.data_datamember_query(righe_jump - 1)
            End If

            ' Every entry starts as an empty string so the += concatenation below begins from
            ' nothing for each device.
            For q = 0 To righe_jump - 1 Step 1
                Variabili.elenco_misure(q) = ""
                Variabili.elenco_misure_aggregate(q) = ""
                Variabili.monitor_query(q) = ""
                Variabili.data_query(q) = ""
                Variabili.monitor_datamember_query(q) = ""
                Variabili.data_datamember_query(q) = ""
            Next

            ' strutturo le stringhe SQL select per i servers e device attinenti a visualizzazione con grafici in sequenza temporale.
            'ognuna delle 12 misure indicate per ogni device, quindi riga se potenzialmente in TABLE infonet_devices, 
            'vengono verificate rispetto al fatto di essere attive, misura utilizzata o meno come da FormConfig.SelezioneMisura
            'facendo una query su evnolin_localdb.

            Dim index As Integer = 0
            ' index advances only for visible rows, keeping the query arrays compact;
            ' index_visible advances for every row, so Array_jump stays aligned with table rows
            ' and with form_graph(i).
            Dim index_visible As Integer = 0
            ' Array_jump(i) ends up holding the number of enabled slots of row i; hidden rows keep
            ' 0.
            Dim Array_jump(dt_device.Rows.Count - 1) As Integer

            For i = 0 To dt_device.Rows.Count - 1 Step 1
                Array_jump(index_visible) = 0

                ' Visible row: its serial number names the result of both the monitor and the data
                ' query at position index.
                If dt_device.Rows(i)("fgViewSN").ToString() = "1" Then
                    ' se in Visualizza>Selezione_Monitor lo strumento non è incluso non viene plottato e non fa parte quindi di queste query.

                    Variabili.monitor_datamember_query(index) = dt_device.Rows(i)("InstrSN").ToString()
                    Variabili.data_datamember_query(index) = dt_device.Rows(i)("InstrSN").ToString()

                    ' Both column lists start with date_time; enabled slots append their columns,
                    ' so a device with only slot 1 enabled yields "select
                    ' date_time,stat_1,type_1,meas_1,um_1,res_1,e01_1,...,e01_6 from ...".
                    Variabili.elenco_misure(index) += "select date_time"
                    Variabili.elenco_misure_aggregate(index) += "select date_time"

                    For x = 0 To max_stat_num_misure - 1
                        ' A slot is enabled only when fgType_n is "1"; disabled slots add no
                        ' columns and no statistics entry.
                        If dt_device.Rows(i)("fgType_" & (x + 1).ToString()).ToString() = "1" Then

                            Dim stringaMeas As String = dt_device.Rows(i)("text_" & (x + 1).ToString()).ToString.Trim()
                            ' type_n and um_n are integer indexes into the StringaMisura and
                            ' unitMeas lookups.
                            Dim stringaType As String = Variabili.StringaMisura(CInt(dt_device.Rows(i)("type_" & (x + 1).ToString()).ToString.Trim()))
                            Dim stringaUm As String = Variabili.unitMeas(CInt(dt_device.Rows(i)("um_" & (x + 1).ToString()).ToString.Trim()))

                            Dim stringaMeas_Statistic As String = (x + 1).ToString()

                            ' An empty user label falls back to the measurement type name, so slot
                            ' 3 with a blank text_3 is labelled "3 " followed by that type name.
                            If stringaMeas = "" Then
                                stringaMeas = stringaType
                            End If
                            ' The statistics entry joins six fields with ";" in the order
                            ' ap_<APMacAddress>, ed_<MacAddress>, meas_n, label, usercode,
                            ' instrsn; the split further down reads fields by position, so a ";"
                            ' inside the label or user code would shift them.
                            stringaMeas_Statistic &= " " + stringaMeas

                            ' costruisco vettore listStatistics_Measure che conterrà per ogni ap_<APMacAddress>.ed_<MacAddress>.meas_h
                            ' , con h che varia su x, una stringa che servirà per reperire statistiche tipo: max, min, mean, std ecc.
                            '
                            Variabili.listStatistics_Measure.Add("ap_" & dt_device.Rows(i)("APMacAddress").ToString() + _
                            ";ed_" & dt_device.Rows(i)("MacAddress").ToString() + _
                            ";meas_" & (x + 1).ToString() + _
                            ";" + stringaMeas_Statistic + _
                            ";" + dt_device.Rows(i)("usercode").ToString() + _
                            ";" + dt_device.Rows(i)("instrsn").ToString())

                            ' query usata per grafici
                            '
                            Variabili.elenco_misure(index) += ",stat_" & (x + 1).ToString()

                            ' Each enabled slot contributes five plain columns and six e-columns
                            ' to the raw-data list.
                            Variabili.elenco_misure(index) += ",type_" & (x + 1).ToString()

                            Variabili.elenco_misure(index) += ",meas_" & (x + 1).ToString()

                            Variabili.elenco_misure(index) += ",um_" & (x + 1).ToString()

                            Variabili.elenco_misure(index) += ",res_" & (x + 1).ToString()

                            ' Slot numbers below 10 are zero padded in the e-column names: slot 4
                            ' gives e04_1 to e04_6, slot 11 gives e11_1 to e11_6.
                            If (x + 1) < 10 Then
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_1"
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_2"
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_3"
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_4"
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_5"
                                Variabili.elenco_misure(index) += ",e0" & (x + 1).ToString() & "_6"
                            Else
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_1"
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_2"
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_3"
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_4"
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_5"
                                Variabili.elenco_misure(index) += ",e" & (x + 1).ToString() & "_6"
                            End If


                            ' query usata per aggregazioni, avg, max, min e numero eventi a soglia per il fg_view=1
                            '
                            Variabili.elenco_misure_aggregate(index) += ",min_meas_" & (x + 1).ToString()
                            ' The aggregate list reads precomputed min, max and average columns
                            ' instead of the raw meas_n value.
                            Variabili.elenco_misure_aggregate(index) += ",max_meas_" & (x + 1).ToString()
                            Variabili.elenco_misure_aggregate(index) += ",avg_meas_" & (x + 1).ToString()

                            Variabili.elenco_misure_aggregate(index) += ",type_" & (x + 1).ToString()

                            Variabili.elenco_misure_aggregate(index) += ",um_" & (x + 1).ToString()

                            Variabili.elenco_misure_aggregate(index) += ",res_" & (x + 1).ToString()

                            ' Same zero padding as the raw list: slot 7 gives max_e07_1 to
                            ' max_e07_6.
                            If (x + 1) < 10 Then
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_1"
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_2"
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_3"
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_4"
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_5"
                                Variabili.elenco_misure_aggregate(index) += ",max_e0" & (x + 1).ToString() & "_6"
                            Else
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_1"
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_2"
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_3"
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_4"
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_5"
                                Variabili.elenco_misure_aggregate(index) += ",max_e" & (x + 1).ToString() & "_6"
                            End If

                            ' Counted per table row, so the graph form of this row later receives
                            ' its number of enabled slots.
                            Array_jump(index_visible) += 1
                        End If
                    Next
                    ' The source is database ap_<APMacAddress>, table ed_<MacAddress>; with no
                    ' enabled slot the query selects only date_time.
                    Variabili.elenco_misure(index) += " from ap_" & dt_device.Rows(i)("APMacAddress").ToString() & ".ed_" & dt_device.Rows(i)("MacAddress").ToString()
                    Variabili.elenco_misure_aggregate(index) += " from ap_" & dt_device.Rows(i)("APMacAddress").ToString() & ".ed_" & dt_device.Rows(i)("MacAddress").ToString()

                    'setto query monitor on form
                    Variabili.monitor_query(index) = Variabili.elenco_misure(index) + " order by date_time desc limit 1;"

                    ' Only visible rows consume a query slot, so query position and table row
                    ' differ when hidden rows come first.
                    index += 1

                End If
                ' index_visible tracks the table row, not the visible count.
                index_visible += 1
            Next

            ' costruzione stringhe query tipo: select max(meas_1) as 'max meas_1', min(meas_1) as 'min meas_1', 
            ' round(avg(meas_1),2) as 'avg meas_1', round(stddev(meas_1),4) as 'std meas_1' from evnolin_localdb.d_<InstrSN> where date_time between 
            '
            If Variabili.listStatistics_Measure.Count > 0 Then
                ' One statistics query per enabled slot across all visible devices, kept in the
                ' same order as listStatistics_Measure, so both lists share indexes.
                For i = 0 To Variabili.listStatistics_Measure.Count - 1 Step 1
                    ' Field 2 holds "meas_n"; stripping the prefix leaves the slot number used in
                    ' every column name of the query.
                    Dim itemStatistics() As String = Variabili.listStatistics_Measure(i).Trim.Split(CChar(";"))
                    Dim stringa_meas As String = itemStatistics(2).Trim.ToLower.Replace("meas_", "")
                    ' The label is escaped (backslashes doubled, single quotes doubled) because it
                    ' becomes a quoted column alias; the text ends after "between " so the caller
                    ' must append the date range.
                    Dim tmpQueryData As String = String.Format("select type_{0}, um_{0}, res_{0}, max(meas_{0}) as 'max {1}', " + _
                                                "min(meas_{0}) as 'min {1}', round(avg(meas_{0}),2) as 'avg {1}', " + _
                                                "round(stddev(meas_{0}),4) as 'std {1}' from {2}.{3} where date_time between ", _
                                                stringa_meas, itemStatistics(3).Trim.Replace("\", "\\").Replace("'", "''"), itemStatistics(0).Trim, itemStatistics(1).Trim)
                    Variabili.listStatistics_Query.Add(tmpQueryData)
                Next
            End If

            '----------------------------------------------------------
            ''          inizializzo la form di lavoro 
            '
            ReDim Variabili.form_device(i_dev - 1)
            ' Form and position arrays are sized by all rows, so form index i matches table row i,
            ' as the graph selection loop below relies on.
            ReDim form_device_X(i_dev - 1)
            ReDim form_device_Y(i_dev - 1)

            ReDim Variabili.form_graph(i_dev - 1)
            ReDim form_graph_X(i_dev - 1)
            ReDim form_graph_Y(i_dev - 1)


            ReDim intestazione_riga_0(i_dev - 1)
            ReDim intestazione_riga_1(i_dev - 1)
            ReDim intestazione_riga_2(i_dev - 1)


            'creo vari form per le strumentazioni presenti....
            '-----------------------------------
            For i = 0 To dt_device.Rows.Count - 1 Step 1

                'carico form device (FormDeviceMonitor) e relativo form grafico (FormDeviceGraph)
                Variabili.form_device(i) = New FormDeviceMonitor

                ' Each row gets a matching monitor and graph form, sharing index i.
                Variabili.form_graph(i) = New FormDeviceGraph

                ' carico dal database l'intestazione per i form devices grafici (rif. evnolin_localdb->device_graph_view->"infonet_server" table)
                intestazione_riga_0(i) = dt_device.Rows(i)("InstrSN").ToString()
                ' Header part 0 is the serial number, part 2 the group name and part 1 the user
                ' code.
                intestazione_riga_2(i) = dt_device.Rows(i)("GroupName").ToString()
                intestazione_riga_1(i) = dt_device.Rows(i)("UserCode").ToString()


                Variabili.form_device(i).Text = intestazione_riga_0(i) + " - " + intestazione_riga_2(i)
                ' The monitor form Tag packs serial;group;user code, separated by ";".
                Variabili.form_device(i).Tag = intestazione_riga_0(i) + ";" + intestazione_riga_2(i) + ";" + intestazione_riga_1(i)
                Variabili.form_device(i).Label_header_1.Text = intestazione_riga_0(i) + " - " + intestazione_riga_2(i)
                Variabili.form_device(i).Label_header_2.Text = intestazione_riga_1(i)
                Variabili.form_device(i).Label_header_3.Text = ""

                Variabili.form_device(i).Lb_flag_2.Text = ""

                'grafico
                Variabili.form_graph(i).Text = intestazione_riga_0(i) + " - " + intestazione_riga_2(i)
                ' The graph form Tag carries the same ap_.ed_ database and table name used in the
                ' from clause of the queries.
                Variabili.form_graph(i).Tag = String.Format("ap_{0}.ed_{1}", _
                                                            dt_device.Rows(i)("apmacaddress").ToString, _
                                                            dt_device.Rows(i)("macaddress").ToString)
                Variabili.form_graph(i).Label_header_2.Text = intestazione_riga_1(i)
                Variabili.form_graph(i).Label_header_3.Text = ""

                'Label_flag_1 info flag centrale
                Variabili.form_graph(i).Lb_flag_1.Text = ""

                'flag 2 info flag di destra
                Variabili.form_graph(i).Lb_flag_2.Text = ""


                ' memorizzo lo stato se visibile o meno true/false, per quanto riguarda la selezione monitor
                '
                If dt_device.Rows(i)("fgViewSN").ToString() = "1" Then
                    ' The graph of a visible device is kept hidden here; only one graph is chosen
                    ' for display after all forms exist.
                    Variabili.form_device(i).Visible = True
                    Variabili.form_graph(i).Visible = False

                    righe_jump += 1
                Else

                    Variabili.form_device(i).Visible = False
                    Variabili.form_graph(i).Visible = False

                End If

                'leggo oridinate e ascisse device form
                If Integer.TryParse(dt_device.Rows(i)("x_form").ToString(), 0) = True Then
                    ' Non-numeric or empty coordinates fall back to 0, and negative ones are
                    ' clamped to 0 below, so a form never starts left of or above the panel
                    ' origin.
                    form_device_X(i) = CInt(dt_device.Rows(i)("x_form").ToString())
                Else
                    form_device_X(i) = 0
                End If

                If Integer.TryParse(dt_device.Rows(i)("y_form").ToString(), 0) = True Then
                    form_device_Y(i) = CInt(dt_device.Rows(i)("y_form").ToString())
                Else
                    form_device_Y(i) = 0
                End If

                ' Clamping applies after parsing, so a stored -40 becomes 0.
                If form_device_X(i) < 0 Then
                    form_device_X(i) = 0
                End If

                If form_device_Y(i) < 0 Then
                    form_device_Y(i) = 0
                End If

                ' set location form device
                Variabili.form_device(i).Location = New Point(form_device_X(i), form_device_Y(i))

                'leggo e attribuisco oridinate e ascisse grafici form  
                If Integer.TryParse(dt_device.Rows(i)("x_graph").ToString(), 0) = True Then
                    ' Graph coordinates follow the same parse, default and clamp rules as the
                    ' monitor form.
                    form_graph_X(i) = CInt(dt_device.Rows(i)("x_graph").ToString())
                Else
                    form_graph_X(i) = 0
                End If

                If Integer.TryParse(dt_device.Rows(i)("y_graph").ToString(), 0) = True Then
                    form_graph_Y(i) = CInt(dt_device.Rows(i)("y_graph").ToString())
                Else
                    form_graph_Y(i) = 0
                End If

                If form_graph_X(i) < 0 Then
                    form_graph_X(i) = 0
                End If

                If form_graph_Y(i) < 0 Then
                    form_graph_Y(i) = 0
                End If

                ' set location form graph
                Variabili.form_graph(i).Location = New Point(form_graph_X(i), form_graph_Y(i))

                ' reperisco dal database evnolin_localdb->infonet_server informazioni per la costruzione dinamica della
                ' grafica del singolo device FormDeviceMonitor, tra le altre, il numero di misure sul singolo device (1), 
                ' il tipo di misura consentita (7) , le rispettive unità di misura (10)
                '
                For h = 0 To max_stat_num_misure - 1 Step 1

                    ' All twelve slots are copied whether enabled or not; the forms receive
                    ' SetType to know which slots are active.
                    SetType(h) = dt_device.Rows(i)("fgType_" & (h + 1).ToString()).ToString()
                    SetMeasure(h) = dt_device.Rows(i)("Type_" & (h + 1).ToString()).ToString()
                    SetText(h) = dt_device.Rows(i)("Text_" & (h + 1).ToString()).ToString()

                    ' units of measurement of SetValue ("um_"...)
                    '
                    SetUm(h) = dt_device.Rows(i)("um_" & (h + 1).ToString()).ToString()

                    ' A partire dalle varie configurazioni di FormDeviceMonitor, verranno poi costruiti vettori e stringhe
                    ' per la costruzione dinamica della grafica
                    '
                    If Double.TryParse(dt_device.Rows(i)("al_low_" & (h + 1).ToString()).ToString(), 0.0) = True Then ' low level
                        ' TryParse only validates the text; the value itself is converted from the
                        ' original field, and an unparsable field becomes 0.0.
                        SetAlLow(h) = Convert.ToDouble(dt_device.Rows(i)("al_low_" & (h + 1).ToString()))
                    Else
                        SetAlLow(h) = 0.0
                    End If

                    If Double.TryParse(dt_device.Rows(i)("al_high_" & (h + 1).ToString()).ToString(), 0.0) = True Then ' high level
                        SetAlHigh(h) = Convert.ToDouble(dt_device.Rows(i)("al_high_" & (h + 1).ToString()))
                    Else
                        SetAlHigh(h) = 0.0
                    End If

                    If Double.TryParse(dt_device.Rows(i)("min_y_" & (h + 1).ToString()).ToString(), 0.0) = True Then 'min scale level
                        SetMinY(h) = Convert.ToDouble(dt_device.Rows(i)("min_y_" & (h + 1).ToString()))
                    Else
                        SetMinY(h) = 0.0
                    End If

                    If Double.TryParse(dt_device.Rows(i)("max_y_" & (h + 1).ToString()).ToString(), 0.0) = True Then 'max scale level
                        SetMaxY(h) = Convert.ToDouble(dt_device.Rows(i)("max_y_" & (h + 1).ToString()))
                    Else
                        SetMaxY(h) = 0.0
                    End If

                    If Integer.TryParse(dt_device.Rows(i)("color_" & (h + 1).ToString()).ToString(), 0) = True Then ' color settings
                        SetColor(h) = Convert.ToInt32(dt_device.Rows(i)("color_" & (h + 1).ToString()))
                    Else
                        SetColor(h) = 0
                    End If

                    ' res_n is the number of displayed digits; unparsable text gives 0.
                    If Integer.TryParse(dt_device.Rows(i)("res_" & (h + 1).ToString()).ToString(), 0) = True Then 'number of displayed digits...
                        SetRes(h) = Convert.ToInt32(dt_device.Rows(i)("res_" & (h + 1).ToString()))
                    Else
                        SetRes(h) = 0
                    End If

                Next

                'inizializzo ogni container defininendone numero, tipo , struttura, colore, livello di allarme, risoluzione ecc....
                ' in pratica inizializzo la griglia grafica di rappresentazione di FormDeviceMonitor
                '
                Variabili.form_device(i).init_new_gaugeContainer_device(i, SetType, SetMeasure, SetUm, SetText)
                ' The form is hosted inside Panel_device and only shown when the row is flagged
                ' visible.
                Panel_device.Controls.Add(Variabili.form_device(i))
                If Variabili.form_device(i).Visible = True Then
                    Variabili.form_device(i).Show()
                End If

                'leggo e attribuisco altezza e larghezza dev form dal database
                If Integer.TryParse(dt_device.Rows(i)("w_form").ToString(), 300) = True Then
                    ' Width falls back to 300 when w_form is not an integer; height falls back to
                    ' 600 when h_form is not an integer.
                    Variabili.form_device(i).Width = CInt(dt_device.Rows(i)("w_form").ToString())
                Else
                    Variabili.form_device(i).Width = 300
                End If

                If Integer.TryParse(dt_device.Rows(i)("h_form").ToString(), 300) = True Then
                    Variabili.form_device(i).Height = CInt(dt_device.Rows(i)("h_form").ToString())
                Else
                    Variabili.form_device(i).Height = 600
                End If


                ' Array_jump(i) passes the count of enabled slots for row i, together with alarm
                ' limits, scale limits, colours and digit counts per slot.
                Variabili.form_graph(i).Init_new_graphContainer_device(Array_jump(i), SetType, SetMeasure, SetUm, SetText, SetAlLow, SetAlHigh, SetMinY, SetMaxY, SetColor, SetRes)
                Panel_graph_view_2.Controls.Add(Variabili.form_graph(i))


            Next
            '---------------------------------------
            'rendo non visibili i grafici
            '----------------------------------

            For i_des = 0 To Variabili.form_graph.Length - 1 Step 1
                ' All graphs are hidden first so that at most one is shown by the next loop.
                Variabili.form_graph(i_des).Visible = False
            Next
            '-----------
            'visualizzo grafico
            '-------------------------------------
            For i_graph = 0 To Variabili.form_graph.Length - 1 Step 1
                ' Only the first row flagged visible gets its graph shown; when no row is visible
                ' no graph appears and SelectedGraph_index keeps its previous value.
                If dt_device.Rows(i_graph)("fgViewSN").ToString() = "1" Then
                    Variabili.form_graph(i_graph).Visible = True
                    Variabili.form_graph(i_graph).Show()
                    Variabili.form_graph(i_graph).WindowState = FormWindowState.Normal

                    'registro l'indice del grafico mostrato per non perderlo anche quando si può montrare più di un grafico.
                    Variabili.SelectedGraph_index = i_graph

                    Exit For
                End If
            Next

        End If

        '-------------------------------------------------------------------------------

        'ripristino il cursore
        Me.Cursor = Cursors.Default

        ' Reached on every run that does not throw, including an empty table.
        Return True
    End Function

    ''' <summary>
    ''' Turns each visible device's column list into a time-range data query stored in data_query at
    ''' the same index, after clearing the previous queries.
    ''' </summary>
    Private Sub CreoQueryData()
        'cancello le query precedenti
        If Variabili.data_query.Length > 0 Then
            ' Clearing first means that a view mode other than 0 or 1 leaves every data query
            ' empty.
            For i1 As Integer = 0 To Variabili.data_query.Length - 1
                Variabili.data_query(i1) = ""
            Next
        End If

        ' costruzione della query data
        Select Case Variabili.fg_View_global
            ' Modes 0 and 1 build the same query; From_DateMySQL and To_DateMySQL are inserted
            ' verbatim, so they must already be valid SQL date literals including any quotes.
            Case 0, 1
                If Variabili.elenco_misure.Length > 0 Then
                    ' data_query and elenco_misure were both sized to the visible-device count in
                    ' CreoFormMonitor, so index i1 is valid in both; e.g. "select date_time,...
                    ' from ap_X.ed_Y" gains " where date_time between <from> and <to> order by
                    ' date_time;".
                    For i1 As Integer = 0 To Variabili.elenco_misure.Length - 1 Step 1
                        Variabili.data_query(i1) = Variabili.elenco_misure(i1) + " where date_time between " + _
                                               Variabili.From_DateMySQL + " and " + Variabili.To_DateMySQL + " order by date_time;"
                    Next
                End If

            Case 2

        End Select
    End Sub

End Class
