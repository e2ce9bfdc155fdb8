Imports System.Reflection
Imports iTextSharp.text.pdf

Public Class ReportsTests

    ' The main window with two devices graphed over the last day (data and statistics shown).
    Private Function Grafico() As FormStartStopMonitor
        Dim f As FormStartStopMonitor = Monitor("11111111", "22222222")
        For h As Integer = 1 To 4
            TestDb.NuovaLettura("11111111", Now.AddHours(-h), 20.5 + h, 40 + h)
            TestDb.NuovaLettura("22222222", Now.AddHours(-h), 10.5 + h, 50 + h)
        Next
        f.ToolStripButton_graphs.PerformClick()
        f.CheckBox_viewData.Checked = True
        f.DateTimePicker1.Value = Now.AddDays(-1) : f.DateTimePicker2.Value = f.DateTimePicker1.Value
        f.DateTimePicker3.Value = Now.AddMinutes(1) : f.DateTimePicker4.Value = f.DateTimePicker3.Value
        f.Bt_from_to.PerformClick()
        Return f
    End Function

    ' Runs azione and answers, in order, each dialog that comes on top while it runs.
    Private Sub ConDialoghi(ByVal azione As Action, ParamArray risposte() As Action(Of Form))
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim ultimo As Form = Nothing
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim sopra As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               If coda.Count > 0 AndAlso sopra.Modal AndAlso sopra IsNot ultimo Then
                                   ultimo = sopra
                                   coda.Dequeue()(sopra)
                               End If
                           End Sub
        t.Start()
        Try
            azione()
        Finally
            t.Dispose()
        End Try
        Assert.Empty(coda)
    End Sub

    Private Sub Premi(ByVal b As Button, Optional ByVal poiChiudi As Boolean = False)
        b.FindForm().BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
        If poiChiudi Then Chiudi(b.FindForm())
    End Sub

    Private Sub Chiudi(ByVal f As Form)
        f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
    End Sub

    Private Function TestoPdf(ByVal file As String) As String
        Dim r As New PdfReader(file)
        Return String.Concat(Enumerable.Range(1, r.NumberOfPages).Select(Function(p) Text.Encoding.GetEncoding(1252).GetString(r.GetPageContent(p))))
    End Function

    <Fact>
    Public Sub PdfReportFromTheDumpDialog()
        Dim f = Grafico()
        Try
            Dim prima = Directory.GetFiles(DirectoryDati & "PDFs")
            ConDialoghi(Sub() f.Bt_dump.PerformClick(),
                        Sub(d) Premi(CType(d, FormDumpToXML).bt_pdf),
                        Sub(d)
                            With CType(d, DocumentPdf_Setup)
                                .CheckBox_titolo.Checked = True : .TextBox_titolo.Text = "Cold room report"
                                .CheckBox_redatto.Checked = True : .TextBox_redatto.Text = "Ada Rossi"
                                .TextBox_header_2.Text = "Plant 7"
                                Premi(.Bt_ok)
                            End With
                        End Sub,
                        AddressOf Chiudi, AddressOf Chiudi)
            Dim pdf = Directory.GetFiles(DirectoryDati & "PDFs").Except(prima).Single()
            Dim testo As String = TestoPdf(pdf)
            For Each atteso In {"(Cold room report)", "Ada Rossi", "(Plant 7)", "(Statistics)", "(MAX)", "(24.5)", "(14.5)", "(44)"}
                Assert.Contains(atteso, testo)
            Next
            Assert.True(Text.RegularExpressions.Regex.Matches(testo, "/img\d+ Do").Count >= 2)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' The XML (or TXT) file of each graphed device, removed before the export.
    Private Function FileXml(Optional ByVal estensione As String = "xml") As String()
        Dim files = {"11111111", "22222222"}.Select(Function(sn) String.Format("{0}HD-{1}-{2}-{3}.{4}", DirectoryDati, sn, From_DateMySQL, To_DateMySQL, estensione)).ToArray()
        Array.ForEach(files, AddressOf File.Delete)
        Return files
    End Function

    Private Sub VerificaXml(ByVal files() As String)
        For Each atteso In {"24.5", "21.5", "14.5", "11.5"}
            Assert.Contains(">" & atteso & "<", File.ReadAllText(files(If(atteso.StartsWith("2"), 0, 1))))
        Next
    End Sub

    <Fact>
    Public Sub DumpWritesOneXmlAndOneTxtFilePerTable()
        Dim f = Grafico()
        Try
            Assert.True(f.Bt_dump.Enabled)
            Dim files = FileXml(), testi = FileXml("txt")
            ConDialoghi(Sub() f.Bt_dump.PerformClick(),
                        Sub(d)
                            Premi(CType(d, FormDumpToXML).bt_xml)
                            Premi(CType(d, FormDumpToXML).bt_txt, True)
                        End Sub)
            VerificaXml(files)
            For Each atteso In {"24.5", "21.5", "14.5", "11.5"}
                Dim righe = File.ReadAllLines(testi(If(atteso.StartsWith("2"), 0, 1)))
                Assert.Contains("date_time", righe(0).Split(vbTab))
                Assert.Equal(1, righe.Skip(1).Count(Function(r) r.Split(vbTab).Contains(atteso)))
            Next
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExportDataAsXml()
        Dim f = Grafico()
        Try
            Dim files = FileXml()
            ConDialoghi(Sub() f.ToolStripButton2.PerformClick(),
                        Sub(d)
                            CType(d, FormExportData).RB_XML.Checked = True
                            Premi(CType(d, FormExportData).Bt_save)
                        End Sub)
            VerificaXml(files)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CancelledSetupWritesNoReport()
        Dim f = Grafico()
        Try
            Dim prima = Directory.GetFiles(DirectoryDati & "PDFs").Length
            ConDialoghi(Sub() f.ToolStripButton2.PerformClick(),
                        Sub(d)
                            CType(d, FormExportData).RB_PDF.Checked = True
                            Premi(CType(d, FormExportData).Bt_save)
                        End Sub,
                        Sub(d) Premi(CType(d, DocumentPdf_Setup).Bt_cancel))
            Assert.Equal(-1, fg_stampa_report)
            Assert.Equal(prima, Directory.GetFiles(DirectoryDati & "PDFs").Length)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
