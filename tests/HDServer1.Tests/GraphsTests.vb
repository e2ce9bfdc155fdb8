''' <summary>
''' Tests the Graphs view of the main window: range selection, the last-hour interval, scrolling,
''' scale and colour setup, a return from the dashboards view and an empty range. Grafici builds the
''' window through Monitor with devices 11111111 and 22222222, stores the same reading times for
''' both and switches to the Graphs view. Dal and Al parse the shared From_DateMySQL and
''' To_DateMySQL strings that the range controls set, and DalAl fills the pickers and clicks
''' From-To. Results are read from the shared datasets ds_data and ds_data_aggregate_server, one
''' table per serial.
''' </summary>
Public Class GraphsTests

    ' The main window started on two devices (readings at the given times), in the Graphs view.
    Private Function Grafici(ParamArray letture() As DateTime) As FormStartStopMonitor
        Dim f As FormStartStopMonitor = Monitor("11111111", "22222222")
        ' If any reading or the click throws, the window is closed here before rethrowing, since
        ' the caller's Finally starts only after this returns.
        Try
            For Each t As DateTime In letture
                NuovaLettura("11111111", t, 20, 50)
                NuovaLettura("22222222", t, 21, 51)
            Next
            f.ToolStripButton_graphs.PerformClick()
        Catch
            Chiudi(f)
            Throw
        End Try
        Return f
    End Function

    Private Function Dal() As DateTime
        ' The format has a two-digit year; a string of any other shape makes ParseExact throw.
        Return DateTime.ParseExact(From_DateMySQL, "yyMMddHHmmss", Nothing)
    End Function

    Private Function Al() As DateTime
        Return DateTime.ParseExact(To_DateMySQL, "yyMMddHHmmss", Nothing)
    End Function

    ' From/To typed in the pickers, then the From-To button.
    Private Sub DalAl(ByVal f As FormStartStopMonitor, ByVal da As DateTime, ByVal a As DateTime)
        ' Each end of the range is set in two pickers with the same value.
        f.DateTimePicker1.Value = da
        f.DateTimePicker2.Value = da
        f.DateTimePicker3.Value = a
        f.DateTimePicker4.Value = a
        f.Bt_from_to.PerformClick()
    End Sub

    <Fact>
    Public Sub RangeGraphsOnlyTheRowsInside()
        ' 289 readings, one every 10 minutes, from two days ago at 00:00 up to today at 00:00
        ' inclusive.
        Dim f = Grafici(Enumerable.Range(0, 289).Select(Function(k) Today.AddDays(-2).AddMinutes(10 * k)).ToArray)
        Try
            ' Yesterday 00:00 to 23:59:59 holds 144 of them, 00:00 to 23:50, so today's 00:00
            ' reading falls outside.
            DalAl(f, Today.AddDays(-1), Today.AddSeconds(-1))
            For Each sn As String In {"11111111", "22222222"}
                Dim righe As DataTable = ds_data_aggregate_server.Tables(sn)
                Assert.Equal(144, righe.Rows.Count)
                Assert.Equal(Today.AddDays(-1), CDate(righe.Rows(0)("date_time")))
                Assert.Equal(Today.AddMinutes(-10), CDate(righe.Rows(143)("date_time")))
                Assert.Equal(144, ds_data.Tables(sn).Rows.Count)
            Next
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub GraphsViewAfterDashboardsDrawsTheDevices()
        Dim f = Monitor("11111111", "22222222")
        Try
            NuovaLettura("11111111", Now.AddMinutes(-30), 20, 50)
            f.ToolStripButton_visualization.PerformClick()
            ' Emptied after the dashboards view, so the count proves that the Graphs click loads
            ' the data again.
            ds_data = New DataSet
            f.ToolStripButton_graphs.PerformClick()
            Assert.Equal(1, ds_data.Tables("11111111").Rows.Count)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub LastHourEndsNow()
        ' Only the reading from 30 minutes ago lies in the last hour; the one from 2 hours ago
        ' does not.
        Dim f = Grafici(Now.AddMinutes(-30), Now.AddHours(-2))
        Try
            f.ComboBox_SelectInterval.SelectedIndex = 0
            Assert.InRange((Now - Al()).TotalSeconds, 0, 5)
            Assert.Equal(TimeSpan.FromHours(1), Al() - Dal())
            Assert.Equal(1, ds_data_aggregate_server.Tables("11111111").Rows.Count)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub ScrollMovesBothDatesByTheStep()
        Dim f = Grafici()
        Try
            ' After Bt_last, one scroll step moves From and To back by exactly one day.
            f.Bt_last.PerformClick()
            Dim dal0 As DateTime = Dal(), al0 As DateTime = Al()
            f.Bt_scroll_left.PerformClick()
            Assert.Equal(dal0.AddDays(-1), Dal())
            Assert.Equal(al0.AddDays(-1), Al())
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub NewScaleAndColourAreStored()
        Dim f = Grafici()
        Try
            ConDialoghi(AddressOf f.ToolStripButton_min_max.PerformClick,
                        Su(Of FormSet_MIN_MAX_Color)(Sub(d)
                                                         ' 30 typed into max_y is stored as 300 in max_y_1,
                                                         ' ten times the shown value.
                                                         d.dataGridView_SelectColor.Rows(0).Cells("max_y").Value = "30"
                                                         d.dataGridView_SelectColor.Rows(0).Cells("bt_color").Style.BackColor = Color.Red
                                                         Chiama(d, "save_infonet_server")
                                                         d.Close()
                                                     End Sub))
            Dim r As DataRow = Leggi("select max_y_1, color_1 from hd35ap_s.infonet_server where instrsn = @p0", "11111111").Rows(0)
            Assert.Equal(300.0, CDbl(r("max_y_1")))
            Assert.Equal(Color.Red.ToArgb, CInt(r("color_1")))
            Assert.True(fg_reload_value)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub EmptyRangeDrawsNothing()
        Dim f = Grafici(Now.AddMinutes(-5))
        Try
            ' With the second device's database gone, its table is missing from the result, while
            ' the first device gets an empty table for the year-old range.
            Esegui("drop database ap_AP22222222")
            DalAl(f, Today.AddYears(-1), Today.AddYears(-1).AddDays(1))
            Assert.Equal(0, ds_data_aggregate_server.Tables("11111111").Rows.Count)
            Assert.False(ds_data_aggregate_server.Tables.Contains("22222222"))
        Finally
            Chiudi(f)
        End Try
    End Sub

End Class
