' Exports the DataSet given at construction, as chosen by button, to per-table spreadsheet XML
' files, per-table tab-separated text files, or a PDF made by the owning form. For XML, each table
' is streamed into one temporary file under DirectoryIni: styles and heading rows first, then one
' data row at a time, then the closing tags. Only a write that reaches the end is copied to
' DirectoryDati, under a name built from the table name and the From_DateMySQL and To_DateMySQL
' globals. Every table reuses the same temporary file, so it is cleared before the loop and
' deleted after each table.
Imports System.IO
Public Class FormDumpToXML
    ''' <summary>
    ''' The caller's DataSet, read by all three exports.
    ''' </summary>
    Dim dtset As DataSet
    ''' <summary>
    ''' Zero-pads each part, so month 3 and minute 5 come out as 03 and 05 and the year takes four
    ''' digits, giving yyyy-MM-dd HH:mm:ss text for the document properties.
    ''' </summary>
    Private Function FormatTimeStamp(datex As Date) As String
        Return String.Format("{0:0000}-{1:00}-{2:00} {3:00}:{4:00}:{5:00}", datex.Year, datex.Month, datex.Day, datex.Hour, datex.Minute, datex.Second)
    End Function
    ''' <summary>
    ''' Writes one XML file per table and always returns an empty string, so callers learn nothing
    ''' of the file names or of failures, which only show as a message box.
    ''' </summary>
    Friend Function CreaXML() As String

        'Ex. Of Excel XML https://msdn.microsoft.com/ru-ru/library/aa140066(office.10).aspx
        Dim FileXML As String = ""

        ' The writer below opens in append mode, so leftover content from an earlier run would
        ' otherwise end up in front of the new document.
        If File.Exists(DirectoryIni + "datafile.xml") = True Then File.Delete(DirectoryIni + "datafile.xml")

        'ciclo sulle tabelle del dataset
        For iTable As Integer = 0 To dtset.Tables.Count - 1
            Dim dt As DataTable = dtset.Tables(iTable)


            'definisce il nome del file
            FileXML = $"HD-{dt.TableName}-{From_DateMySQL}-{To_DateMySQL}.xml"


            ' A new writer per table; it appends to an empty file because the previous table's
            ' copy was deleted in its Finally block.
            Dim fileWriter As New StreamWriter(DirectoryIni + "datafile.xml", True, System.Text.Encoding.UTF8)
            Dim written As Boolean = False


            Try


                Dim userName As String = "MiriLia"
                Dim station_description As String = ""  'Altezza, latitudine, ...
                Dim sensor_description As String = ""  ' Temperatura, umidita, ...
                Dim nowstamp As Date = Now()
                ' Created and LastSaved both get this same moment.
                Dim createtime As String = FormatTimeStamp(nowstamp)
                ' Index of the last row, so an empty table gives -1, the row loop is skipped and
                ' only the headings are written.
                Dim countDeRow As Integer = dt.Rows.Count - 1
                Dim countFields As Integer = 2
                Dim timeday As String = ""
                Dim unit As String = ""
                Dim value As String = ""

                Dim ss As String = ""


                ss += "<?xml version='1.0'?>" + vbCrLf
                ss += "<?mso-application progid='Excel.Sheet'?>" + vbCrLf
                ss += "<s:Workbook xmlns:x=""urn:schemas-microsoft-com:office:excel"" xmlns:o=""urn:schemas-microsoft-com:office:office"" xmlns:s=""urn:schemas-microsoft-com:office:spreadsheet"">" + vbCrLf

                ss += "  <o:DocumentProperties>" + vbCrLf

                ss += $"    <o:LastAuthor>{userName}</o:LastAuthor>" + vbCrLf
                ss += $"    <o:Created>{createtime}</o:Created>" + vbCrLf
                ss += $"    <o:LastSaved>{createtime}</o:LastSaved>" + vbCrLf

                ss += "  </o:DocumentProperties>" + vbCrLf

                ss += "  <s:Styles>" + vbCrLf

                ss += "    <s:Style s:ID=""Default"" s:Name=""Normal"">" + vbCrLf
                ss += "      <s:Alignment s:Vertical=""Bottom"" />" + vbCrLf
                ss += "    </s:Style>" + vbCrLf

                ss += "    <s:Style s:ID=""tabHeader"">" + vbCrLf
                ss += "      <s:Alignment s:WrapText=""1"" />" + vbCrLf
                ss += "      <s:Borders>" + vbCrLf
                ss += "        <s:Border s:Position=""Bottom"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Left"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Right"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Top"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "      </s:Borders>" + vbCrLf
                ss += "      <s:Interior s:Color=""#C0C0C0"" s:Pattern=""Solid"" />" + vbCrLf
                ss += "    </s:Style>" + vbCrLf

                ss += "    <s:Style s:ID=""tabDate"">" + vbCrLf
                ss += "      <s:Borders>" + vbCrLf
                ss += "        <s:Border s:Position=""Bottom"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Left"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Right"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Top"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "      </s:Borders>" + vbCrLf
                ss += "    </s:Style>" + vbCrLf


                ss += "    <s:Style s:ID=""tabValues"">" + vbCrLf
                ss += "      <s:Borders>" + vbCrLf
                ss += "        <s:Border s:Position=""Bottom"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Left"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Right"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Top"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "      </s:Borders>" + vbCrLf
                ss += "      <s:NumberFormat s:Format=""General Number"" />" + vbCrLf
                ss += "    </s:Style>" + vbCrLf

                ss += "    <s:Style s:ID=""tabText"">" + vbCrLf
                ss += "      <s:Alignment s:Horizontal=""Right"" />" + vbCrLf
                ss += "      <s:Borders>" + vbCrLf
                ss += "        <s:Border s:Position=""Bottom"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Left"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Right"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "        <s:Border s:Position=""Top"" s:LineStyle=""Continuous"" s:Weight=""1"" />" + vbCrLf
                ss += "      </s:Borders>" + vbCrLf
                ss += "    </s:Style>" + vbCrLf

                ss += "  </s:Styles>" + vbCrLf

                ss += "  <s:Worksheet s:Name=""Values"">" + vbCrLf
                ' ExpandedRowCount is the row count plus 6: for 10 rows countDeRow is 9 and the
                ' value is 16.
                ss += $"    <s:Table s:ExpandedColumnCount=""{countFields.ToString()}"" s:ExpandedRowCount=""{(countDeRow + 7).ToString()}"" x:FullColumns=""1"" x:FullRows=""1"">" + vbCrLf

                For i As Integer = 0 To countFields - 1
                    ss += "      <s:Column s:Width=""120"" />" + vbCrLf
                Next

                ss += "      <s:Row>" + vbCrLf

                ss += "        <s:Cell>" + vbCrLf
                ss += $"          <s:Data s:Type=""String"">Station: {station_description}</s:Data>" + vbCrLf
                ss += "        </s:Cell>" + vbCrLf

                ss += "      </s:Row>" + vbCrLf
                ss += "      <s:Row>" + vbCrLf

                ss += "        <s:Cell>" + vbCrLf
                ss += "          <s:Data s:Type=""String"" />" + vbCrLf
                ss += "        </s:Cell>" + vbCrLf

                ss += "      </s:Row>" + vbCrLf
                ss += "      <s:Row>" + vbCrLf

                ss += "        <s:Cell>" + vbCrLf
                ss += $"          <s:Data s:Type=""String"">Period: {sensor_description}</s:Data>" + vbCrLf
                ss += "        </s:Cell>" + vbCrLf

                ss += "      </s:Row>" + vbCrLf
                ' Index 5 skips row 4, so the header sits on row 5 and data rows follow from row
                ' 6.
                ss += "      <s:Row s:Index=""5"">" + vbCrLf

                ss += "        <s:Cell s:StyleID=""tabHeader"">" + vbCrLf
                ss += "          <s:Data s:Type=""String"">Date</s:Data>" + vbCrLf
                ss += "        </s:Cell>" + vbCrLf

                For iColum As Integer = 0 To 0
                    ss += "        <s:Cell s:StyleID=""tabHeader"">" + vbCrLf
                    ss += $"          <s:Data s:Type=""String"">{unit}</s:Data>" + vbCrLf
                    ss += "        </s:Cell>" + vbCrLf
                Next

                ss += "      </s:Row>" + vbCrLf

                ' The head of the document is flushed here and each data row is written as soon as
                ' it is built, so the string never grows to hold the whole table.
                fileWriter.Write(ss)
                ss = ""

                For iRow As Integer = 0 To countDeRow
                    ss += "      <s:Row>" + vbCrLf
                    ' Column 0 goes out as text, in whatever form ToString gives for the stored
                    ' value.
                    timeday = dt.Rows(iRow)(0).ToString

                    ss += "        <s:Cell s:StyleID=""tabDate"">" + vbCrLf
                    ss += $"          <s:Data s:Type=""String"">{timeday}</s:Data>" + vbCrLf
                    ss += "        </s:Cell>" + vbCrLf

                    For iColumn As Integer = 0 To 0
                        ' Only column 3 is exported as the value; the loop runs once.
                        value = dt.Rows(iRow)(3 + iColumn).ToString
                        ' Number cells need a dot, so with a comma separator a value of 21,5 is
                        ' written as 21.5.
                        If value.Contains(SeparatoreDecimale) Then value = value.Replace(SeparatoreDecimale, ".")

                        ss += "        <s:Cell s:StyleID=""tabValues"">" + vbCrLf
                        ss += $"          <s:Data s:Type=""Number"">{value}</s:Data>" + vbCrLf
                        ss += "        </s:Cell>" + vbCrLf
                    Next
                    ss += "      </s:Row>" + vbCrLf
                    fileWriter.Write(ss)
                    ss = ""
                Next
                ' Closing tags are written only after every row, so an exception before this point
                ' leaves the temporary file incomplete.
                ss += "    </s:Table>" + vbCrLf
                ss += "  </s:Worksheet>" + vbCrLf
                ss += "</s:Workbook>" + vbCrLf

                fileWriter.Write(ss)
                ss = ""
                ' Set last, so the copy in Finally happens only when the whole document was
                ' written.
                written = True

            Catch ex As Exception
                ' The error is shown and the loop moves on to the next table.
                MessageBox.Show(ex.Message)
            Finally
                ' The copy to DirectoryDati runs only when writing succeeded; the temp-file delete
                ' runs either way.
                If Not fileWriter Is Nothing Then
                    ' Closing flushes the buffer and releases the file before it is read back;
                    ' reading first could miss the last rows.
                    fileWriter.Close()
                    If written Then
                        Dim str As String = File.ReadAllText(DirectoryIni + "datafile.xml")
                        File.WriteAllText(DirectoryDati + FileXML, str, System.Text.Encoding.UTF8)
                    End If
                    File.Delete(DirectoryIni + "datafile.xml")
                End If
            End Try

        Next

        Return ""

    End Function

    Public Sub New(ds As DataSet)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        dtset = New DataSet
        ' The DataSet is a reference type, so this keeps the caller's object and any changes the
        ' caller makes before a button press reach the export.
        dtset = ds
        If dtset.Tables.Count > 0 Then
            For iTable As Integer = 0 To dtset.Tables.Count - 1

            Next
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles bt_xml.Click
        ' Result of CreaXML is ignored.
        CreaXML()
    End Sub
    Private Sub Bt_txt_Click(sender As Object, e As EventArgs) Handles bt_txt.Click
        CreaTXT()
    End Sub
    Private Sub Bt_pdf_Click(sender As Object, e As EventArgs) Handles bt_pdf.Click
        CreaPDF()
    End Sub
    Private Sub CreaTXT()
        ' One tab-separated file per table, named as CreaXML names its files: column names, then one line per row.
        For Each dt As DataTable In dtset.Tables
            Dim righe As New List(Of String) From {String.Join(vbTab, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))}
            For Each r As DataRow In dt.Rows
                ' Values are joined through their ToString form; a null field shows as an empty
                ' string between tabs.
                righe.Add(String.Join(vbTab, r.ItemArray))
            Next
            File.WriteAllLines(DirectoryDati + $"HD-{dt.TableName}-{From_DateMySQL}-{To_DateMySQL}.txt", righe, System.Text.Encoding.UTF8)
        Next
    End Sub
    Private Sub CreaPDF()
        ' Needs the form to be shown with a FormStartStopMonitor as Owner: with no owner the call
        ' fails on Nothing, and with another kind of owner the cast throws.
        CType(Owner, FormStartStopMonitor).StampaPdf()
    End Sub
End Class
