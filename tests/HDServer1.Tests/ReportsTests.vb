Imports iTextSharp.text.pdf

Public Class ReportsTests

    ' The main window with two devices graphed over the last day (data and statistics shown).
    Private Function Grafico() As FormStartStopMonitor
        Dim f As FormStartStopMonitor = Monitor("11111111", "22222222")
        Try
            ' Four hourly readings per device, 1 to 4 hours old. Device 11111111 gets 21.5 to 24.5
            ' °C and 41 to 44 %RH; device 22222222 gets 11.5 to 14.5 °C and 51 to 54 %RH. These
            ' are the values the report and export tests look for.
            For h As Integer = 1 To 4
                TestDb.NuovaLettura("11111111", Now.AddHours(-h), 20.5 + h, 40 + h)
                TestDb.NuovaLettura("22222222", Now.AddHours(-h), 10.5 + h, 50 + h)
            Next
            f.ToolStripButton_graphs.PerformClick()
            f.CheckBox_viewData.Checked = True
            ' Each pair of pickers gets the same instant, so the range runs from one day ago to
            ' one minute ahead and takes in every reading above.
            f.DateTimePicker1.Value = Now.AddDays(-1) : f.DateTimePicker2.Value = f.DateTimePicker1.Value
            f.DateTimePicker3.Value = Now.AddMinutes(1) : f.DateTimePicker4.Value = f.DateTimePicker3.Value
            f.Bt_from_to.PerformClick()
        Catch
            Chiudi(f)
            Throw
        End Try
        Return f
    End Function

    Private Function TestoPdf(ByVal file As String) As String
        Dim r As New PdfReader(file)
        ' Concatenates the raw content stream of every page, decoded as Windows-1252. The checks
        ' below therefore match PDF text operators, such as strings in parentheses, rather than
        ' extracted text.
        Return String.Concat(Enumerable.Range(1, r.NumberOfPages).Select(Function(p) Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(p))))
    End Function

    <Fact>
    Public Sub PdfReportFromTheDumpDialog()
        Dim f = Grafico()
        Try
            Dim temperatura = form_graph(0).dataGridView_Statistics.Rows(0) ' the MKT of readings is never below their mean
            Assert.True(CDbl(temperatura.Cells("mkt").Value) >= CDbl(temperatura.Cells("avg").Value))
            ' The report is found as the one file in PDFs that was not there before, so files left
            ' by earlier runs do not matter.
            Dim prima = Directory.GetFiles(DirectoryDati & "PDFs")
            ' The answers run in order: PDF on the dump dialog, then the setup filled and
            ' confirmed, then the message box that follows closed, then the dump dialog closed.
            ' Clic posts each press so an answer returns before the next dialog opens.
            ConDialoghi(AddressOf f.Bt_dump.PerformClick,
                        Su(Of FormDumpToXML)(Sub(d) Clic(d.bt_pdf)),
                        Su(Of DocumentPdf_Setup)(Sub(d)
                                                     d.CheckBox_titolo.Checked = True : d.TextBox_titolo.Text = "Cold room report"
                                                     d.CheckBox_redatto.Checked = True : d.TextBox_redatto.Text = "Ada Rossi"
                                                     d.TextBox_header_2.Text = "Plant 7"
                                                     Clic(d.Bt_ok)
                                                 End Sub),
                        Messaggio(Sub(d) d.Close()),
                        Su(Of FormDumpToXML)(Sub(d) d.Close()))
            Dim pdf = Directory.GetFiles(DirectoryDati & "PDFs").Except(prima).Single()
            Dim testo As String = TestoPdf(pdf)
            ' Entries in parentheses must appear as PDF string literals. 24.5 and 14.5 are the two
            ' devices' highest temperatures and 44 is the first device's highest humidity, all set
            ' up by Grafico.
            For Each atteso In {"(Cold room report)", "Ada Rossi", "(Plant 7)", "(Statistics)", "(MAX)", "(24.5)", "(14.5)", "(44)"}
                Assert.Contains(atteso, testo)
            Next
            ' Image placements written as "/imgN Do" are counted, and at least two must appear in
            ' the page content.
            Assert.True(Text.RegularExpressions.Regex.Matches(testo, "/img\d+ Do").Count >= 2)
        Finally
            Chiudi(f)
        End Try
    End Sub

    ' The XML (or TXT) file of each graphed device, removed before the export.
    Private Function FileXml(Optional ByVal estensione As String = "xml") As String()
        ' Names are built from the shared From_DateMySQL and To_DateMySQL set by the graph. Index
        ' 0 is 11111111 and index 1 is 22222222, matching VerificaXml.
        Dim files = {"11111111", "22222222"}.Select(Function(sn) String.Format("{0}HD-{1}-{2}-{3}.{4}", DirectoryDati, sn, From_DateMySQL, To_DateMySQL, estensione)).ToArray()
        ' Deleting first means the later checks can only pass on files written by this export.
        Array.ForEach(files, AddressOf File.Delete)
        Return files
    End Function

    Private Sub VerificaXml(ByVal files() As String)
        For Each atteso In {"24.5", "21.5", "14.5", "11.5"}
            ' Values starting with "2" are the first device's temperatures and the others the
            ' second's. Matching ">value<" requires each to be the whole text of an element.
            Assert.Contains(">" & atteso & "<", File.ReadAllText(files(If(atteso.StartsWith("2"), 0, 1))))
        Next
    End Sub

    <Fact>
    Public Sub DumpWritesOneXmlAndOneTxtFilePerTable()
        Dim f = Grafico()
        Try
            Assert.True(f.Bt_dump.Enabled)
            ' Both the XML and the TXT names are cleared before the dialog writes them.
            Dim files = FileXml(), testi = FileXml("txt")
            ConDialoghi(AddressOf f.Bt_dump.PerformClick,
                        Su(Of FormDumpToXML)(Sub(d)
                                                 Clic(d.bt_xml)
                                                 Clic(d.bt_txt)
                                                 ' The close is posted rather than called, so it runs
                                                 ' after the two button presses that Clic queued
                                                 ' before it.
                                                 d.BeginInvoke(New MethodInvoker(AddressOf d.Close))
                                             End Sub))
            VerificaXml(files)
            For Each atteso In {"24.5", "21.5", "14.5", "11.5"}
                ' The first line is a tab-separated header containing date_time, and each expected
                ' value must appear in exactly one data line.
                Dim righe = File.ReadAllLines(testi(If(atteso.StartsWith("2"), 0, 1)))
                Assert.Contains("date_time", righe(0).Split(vbTab))
                Assert.Equal(1, righe.Skip(1).Count(Function(r) r.Split(vbTab).Contains(atteso)))
            Next
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub ExportDataAsXml()
        Dim f = Grafico()
        Try
            Dim files = FileXml()
            ' The export dialog with XML chosen must write the same per-device files that the dump
            ' does.
            ConDialoghi(AddressOf f.ToolStripButton2.PerformClick,
                        Su(Of FormExportData)(Sub(d)
                                                  d.RB_XML.Checked = True
                                                  Clic(d.Bt_save)
                                              End Sub))
            VerificaXml(files)
        Finally
            Chiudi(f)
        End Try
    End Sub

    <Fact>
    Public Sub CancelledSetupWritesNoReport()
        Dim f = Grafico()
        Try
            Dim prima = Directory.GetFiles(DirectoryDati & "PDFs").Length
            ConDialoghi(AddressOf f.ToolStripButton2.PerformClick,
                        Su(Of FormExportData)(Sub(d)
                                                  ' Choosing PDF and then cancelling the setup must
                                                  ' leave fg_stampa_report at -1 and add no file to
                                                  ' PDFs.
                                                  d.RB_PDF.Checked = True
                                                  Clic(d.Bt_save)
                                              End Sub),
                        Su(Of DocumentPdf_Setup)(Sub(d) Clic(d.Bt_cancel)))
            Assert.Equal(-1, fg_stampa_report)
            Assert.Equal(prima, Directory.GetFiles(DirectoryDati & "PDFs").Length)
        Finally
            Chiudi(f)
        End Try
    End Sub

End Class
