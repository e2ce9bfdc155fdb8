' Builds a PDF report from the open chart windows in `form_graph`, using options chosen in the
' `DocumentPdf_Setup` dialog. The dialog passes its choices back through form-level fields: an
' `fg_CheckBox_*` flag and a `TextBox_*` text for each option, plus `fg_stampa_report`. Work
' starts only when that flag is 1. The order matters: first every curve is rendered alone to a PNG
' under `DirectoryIni` resources/img, then visible grid data is copied into `PdfPTable`s, then one
' timestamped file is written under `DirectoryDati` PDFs. The file holds the cover, the PNGs read
' back from that folder, the statistics table and the data tables. Success and failure both end by
' calling `Exec_graph` and showing a message; only success opens the file with `VisualizzaReport`.
Imports System.IO
Imports System.Data.OleDb
Imports System.Security
Imports System.Type
Imports System.Security.Cryptography
Imports MetroFramework
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class FormStartStopMonitor
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads and writes shared form fields and, on
    ''' success, leaves one new PDF on disk whose full path is shown to the user.
    ''' </summary>
    Friend Sub StampaPdf()

        ' Declared outside the Try so the success message after the Try can still show the path
        ' set at 365.
        Dim output_doc As String = ""

        Try

            ' Every option flag is cleared and every text set to Nothing before the dialog opens,
            ' so only choices made during this call can reach the report.
            fg_CheckBox_titolo = False
            TextBox_titolo = Nothing

            fg_CheckBox_sottotitolo = False
            TextBox_sottotitolo = Nothing

            fg_CheckBox_titolo_note = False
            TextBox_titolo_note = Nothing

            fg_CheckBox_testo_note = False
            TextBox_testo_note = Nothing

            fg_CheckBox_redatto = False
            TextBox_redatto = Nothing

            fg_CheckBox_verificato = False
            TextBox_verificato = Nothing

            fg_CheckBox_approvato = False
            TextBox_approvato = Nothing

            TextBox_header_1 = Nothing
            TextBox_header_2 = Nothing
            TextBox_header_3 = Nothing
            TextBox_footer = Nothing

            fg_CheckBox_username = False
            TextBox_username = Nothing

            fg_CheckBox_nome_cognome = False
            TextBox_nome_cognome = Nothing


            fg_CheckBox_stampa_copertina = False
            fg_CheckBox_stampa_grafici = False
            fg_CheckBox_datetime = False
            fg_CheckBox_stampa_dati = False
            fg_CheckBox_stampa_statistica = False
            ' -1 works as a "not confirmed" marker: only the value 1 after the dialog leads to a
            ' report, and any other value reaches the Exit Sub at 646.
            fg_stampa_report = -1

            ' The dialog is modal, so the flags and texts read below are whatever the dialog left
            ' in the shared fields when it closed.
            DocumentPdf_Setup.ShowDialog()

            If fg_stampa_report = 1 Then

                '**************************************************** 
                'legge il file di configurazione procedura 
                '**************************************************** 
                Call load_configuration(DirectoryIni & "conf.txt")
                '**************************************************** 

                Dim titolo As String = TextBox_titolo
                ' An unchecked option blanks its text even if the dialog filled it; the same
                ' pattern follows for every cover field, so the cover prints empty strings for
                ' unchecked items.
                If fg_CheckBox_titolo = False Then
                    titolo = ""
                End If
                Dim sottotitolo As String = TextBox_sottotitolo
                If fg_CheckBox_sottotitolo = False Then
                    sottotitolo = ""
                End If

                Dim title_note As String = TextBox_titolo_note
                If fg_CheckBox_titolo_note = False Then
                    title_note = ""
                End If

                Dim text_note As String = TextBox_testo_note
                If fg_CheckBox_testo_note = False Then
                    text_note = ""
                End If

                Dim redatto As String = TextBox_redatto
                If fg_CheckBox_redatto = False Then
                    redatto = ""
                End If

                Dim verificato As String = TextBox_verificato
                If fg_CheckBox_verificato = False Then
                    verificato = ""
                End If

                Dim approvato As String = TextBox_approvato
                If fg_CheckBox_approvato = False Then
                    approvato = ""
                End If

                '*********************************************************************
                '*******************************************************************************
                'Definizione del titolo in testa
                Dim font_titolo As New Font(iTextSharp.text.Font.HELVETICA, 14, iTextSharp.text.Font.NORMAL, BaseColor.BLACK)
                'Definizione del titolo del documento
                Dim font_sottotitolo As New Font(iTextSharp.text.Font.HELVETICA, 10, iTextSharp.text.Font.NORMAL, BaseColor.BLACK)
                '*******************************************************************************
                '*********************************************************************


                '*********************************************************************
                'Esportazione immagini dei grafici
                '*********************************************************************
                If fg_CheckBox_stampa_grafici = True Then

                    ' Images are written only when charts were requested; the chart section at 451
                    ' reads them back from this same folder.
                    Dim dir_img As String = ""

                    Try

                        ' The path is normalised to forward slashes. For example, DirectoryIni
                        ' "C:\app\" gives "C:\app\/resources/img", then "C:/app//resources/img",
                        ' then "C:/app/resources/img".
                        dir_img = DirectoryIni & "/resources/img"
                        dir_img = dir_img.Replace("\", "/")
                        dir_img = dir_img.Replace("//", "/")

                        If Not System.IO.Directory.Exists(dir_img) Then
                            System.IO.Directory.CreateDirectory(dir_img)
                        Else
                            ' The folder is emptied because the chart section embeds every image
                            ' file it finds there, so leftover PNGs from an earlier report would
                            ' otherwise appear again.
                            DeleteFilesFromFolder(dir_img)
                        End If

                        ' verifica se ci sono curve all'interno del grafico
                        Try

                            If form_graph.Length > 0 Then

                                For c As Integer = 0 To form_graph.Length - 1

                                    ' First pass over window c: hide every curve's line and its
                                    ' matching Y axis in every pane. Curve k is paired with
                                    ' `YAxisList(k)`, so each snapshot taken in the second pass
                                    ' shows a single curve.
                                    If form_graph(c).myCurve.Length > 0 Then

                                        For k As Integer = 0 To form_graph(c).myCurve.Length - 1

                                            ' A failure on one curve is swallowed and the loop
                                            ' moves to the next curve, so one bad curve costs only
                                            ' its own snapshot.
                                            Try

                                                If form_graph(c).myCurve(k) IsNot Nothing Then

                                                    form_graph(c).myCurve(k).Line.IsVisible = False

                                                    For i As Integer = 0 To form_graph(c).zg.Length - 1
                                                        ' Runs for every pane `zg(i)` of the window, so all
                                                        ' panes start the second pass with nothing drawn.
                                                        form_graph(c).zg(i).GraphPane.YAxisList(k).IsVisible = False
                                                        form_graph(c).zg(i).Refresh()
                                                    Next

                                                End If

                                            Catch ex As Exception


                                            End Try

                                        Next

                                        ' Second pass: for each curve k and each pane i, show
                                        ' curve k alone, render it to a PNG, then hide it again
                                        ' before moving to the next curve.
                                        For k As Integer = 0 To form_graph(c).myCurve.Length - 1

                                            Try

                                                If form_graph(c).myCurve(k) IsNot Nothing Then

                                                    form_graph(c).myCurve(k).Line.IsVisible = True

                                                    For i As Integer = 0 To form_graph(c).zg.Length - 1

                                                        form_graph(c).myCurve(k).Line.IsVisible = True
                                                        ' Axis k stays hidden; instead its scale is copied
                                                        ' onto the primary `YAxis` at 189-192, so the image
                                                        ' shows one left axis with curve k's range.
                                                        form_graph(c).zg(i).GraphPane.YAxisList(k).IsVisible = False
                                                        form_graph(c).zg(i).GraphPane.Border.IsVisible = False

                                                        form_graph(c).zg(i).GraphPane.YAxisList(k).Title.IsVisible = False
                                                        form_graph(c).zg(i).GraphPane.Title.Text = String.Format("{0} - {1}{2}{3}{2}( {4} - {5} )", form_graph(c).Text, form_graph(c).Label_header_2.Text, vbNewLine, form_graph(c).zg(i).GraphPane.YAxisList(k).Title.Text, format_datetime(From_DateMySQL), format_datetime(To_DateMySQL))
                                                        form_graph(c).zg(i).GraphPane.YAxis.Title.FontSpec.Size = 10
                                                        form_graph(c).zg(i).GraphPane.IsFontsScaled = True
                                                        form_graph(c).zg(i).GraphPane.Title.IsVisible = True

                                                        ' Sizes come from iTextSharp's A4 of 595 x 842
                                                        ' points. Width is 2 * 595 = 1190, and height is 2 *
                                                        ' CInt((842 - 300) / 2) = 2 * 271 = 542, so each
                                                        ' snapshot is a wide 1190 x 542 image at 96 dpi.
                                                        Dim larghezza_immagine_grafico As Integer = CInt(2 * PageSize.A4.Width)
                                                        Dim altezza_immagine_grafico As Integer = 2 * CInt((PageSize.A4.Height - 300) / 2)
                                                        Dim risoluzione_immagine_grafico As Single = 96

                                                        ' Min, max and both steps are taken from curve k's
                                                        ' own axis, so the visible primary axis matches the
                                                        ' curve being drawn.
                                                        form_graph(c).zg(i).GraphPane.YAxis.Scale.Min = form_graph(c).zg(i).GraphPane.YAxisList(k).Scale.Min
                                                        form_graph(c).zg(i).GraphPane.YAxis.Scale.Max = form_graph(c).zg(i).GraphPane.YAxisList(k).Scale.Max
                                                        form_graph(c).zg(i).GraphPane.YAxis.Scale.MinorStep = form_graph(c).zg(i).GraphPane.YAxisList(k).Scale.MinorStep
                                                        form_graph(c).zg(i).GraphPane.YAxis.Scale.MajorStep = form_graph(c).zg(i).GraphPane.YAxisList(k).Scale.MajorStep

                                                        form_graph(c).zg(i).GraphPane.YAxis.IsVisible = True

                                                        ' The name is built from window c, curve k and pane
                                                        ' i, so no snapshot overwrites another. For example,
                                                        ' c=0, k=1, i=0 gives "file_0_1_0.png".
                                                        Dim file_name_img As String = String.Format("{0}resources/img/file_{1}_{2}_{3}.png", DirectoryIni, c.ToString, k.ToString, i.ToString)
                                                        ' `Using` disposes the bitmap right after saving, so
                                                        ' its memory is released even inside the long nested
                                                        ' loops.
                                                        Using bmp_img As System.Drawing.Bitmap = form_graph(c).zg(i).GraphPane.GetImage(larghezza_immagine_grafico, altezza_immagine_grafico, risoluzione_immagine_grafico)
                                                            bmp_img.Save(file_name_img)
                                                        End Using

                                                        ' Hiding the line again keeps the next curve's
                                                        ' snapshot clean. The charts stay in this state
                                                        ' until `Exec_graph` runs at the end of the sub.
                                                        form_graph(c).myCurve(k).Line.IsVisible = False
                                                        form_graph(c).zg(i).Refresh()

                                                    Next

                                                End If

                                            Catch ex As Exception

                                            End Try

                                        Next

                                    End If

                                Next

                            End If

                        Catch ex As Exception

                        End Try

                    Catch ex As Exception

                    End Try


                End If
                '*********************************************************************

                '*******************************************************************************
                '*** Legge le tabelle del database ***
                '*******************************************************************************

                Dim elenco_dati_ As DataGridView() = New DataGridView(-1) {}
                ' Parallel to `elenco_dati_`: index j of both arrays refers to the same source
                ' grid.
                Dim tbl_ As PdfPTable() = New PdfPTable(-1) {}
                ' Reused as scratch for every copied column here and in the statistics section.
                Dim h_column_new As DataGridViewColumn = Nothing
                ' Counts data grids across all chart windows, so both arrays get exactly one slot
                ' per grid.
                Dim numero_griglie_dati As Integer = 0


                ' With no chart windows, both arrays stay at the zero-length size from their
                ' declarations, and every later loop over them runs zero times.
                If form_graph.Length > 0 Then

                    For c1 As Integer = 0 To form_graph.Length - 1

                        numero_griglie_dati += form_graph(c1).dataGridView_Data.Length
                    Next

                    If numero_griglie_dati > 0 Then

                        ' One slot per data grid across all chart windows. c2 below advances once
                        ' for each data grid copied.
                        ReDim elenco_dati_(numero_griglie_dati - 1)
                        ReDim tbl_(numero_griglie_dati - 1)

                    Else

                        ' Zero grids in total also leaves empty arrays rather than Nothing, so
                        ' `.Length` below is safe to read.
                        ReDim elenco_dati_(-1)
                        ReDim tbl_(-1)

                    End If

                    ' Flat index across windows. For example, windows holding 2 and 1 grids fill
                    ' slots 0 and 1 from window 0, then slot 2 from window 1.
                    Dim c2 As Integer = 0

                    For c1 As Integer = 0 To form_graph.Length - 1

                        ' The window `Tag` must hold at least two dot-separated parts. For
                        ' example, " plant . log " becomes "database-plant-log" at 272. Fewer
                        ' parts make index 1 throw, which the outer Catch turns into an error
                        ' message, and no report is made.
                        Dim db_name_1 As String() = form_graph(c1).Tag.ToString.Trim.Split(".")

                        For i As Integer = 0 To form_graph(c1).dataGridView_Data.Length - 1

                            ' Grids from the same window all receive the same name, which later
                            ' becomes the heading of each of their data pages.
                            elenco_dati_(c2) = New DataGridView With {.AllowUserToAddRows = False}
                            elenco_dati_(c2).Name = String.Format("database-{0}-{1}", db_name_1(0).Trim, db_name_1(1).Trim)

                            For Each h_column As DataGridViewColumn In form_graph(c1).dataGridView_Data(i).Columns
                                ' Only visible columns are copied, and they keep their names so
                                ' cells can be addressed by name at 293.
                                If h_column.Visible = True Then

                                    h_column_new = New DataGridViewColumn(h_column.CellTemplate)
                                    h_column_new.HeaderText = h_column.HeaderText
                                    h_column_new.Name = h_column.Name

                                    elenco_dati_(c2).Columns.Add(h_column_new)

                                End If
                            Next

                            If form_graph(c1).dataGridView_Data(i).Rows.Count > 0 Then

                                ' Rows are preallocated to the source count; each value is then
                                ' placed by the source row's index and the column name, so hidden
                                ' columns are skipped.
                                elenco_dati_(c2).RowCount = form_graph(c1).dataGridView_Data(i).RowCount

                                For Each row_row As DataGridViewRow In form_graph(c1).dataGridView_Data(i).Rows
                                    For Each h_column As DataGridViewColumn In form_graph(c1).dataGridView_Data(i).Columns
                                        If h_column.Visible = True Then
                                            elenco_dati_(c2).Rows(row_row.Index).Cells(h_column.Name).Value = row_row.Cells(h_column.Name).Value
                                        End If
                                    Next
                                Next

                            End If

                            c2 += 1

                        Next

                    Next

                End If

                ' One base font, Times Roman in CP1252, at size 6 is shared by every cell of the
                ' data and statistics tables.
                Dim bf As BaseFont = BaseFont.CreateFont(BaseFont.TIMES_ROMAN, BaseFont.CP1252, BaseFont.EMBEDDED)

                Dim font_tabella As New Font(bf, 6)

                For j As Integer = 0 To elenco_dati_.Length - 1

                    ' A grid with no visible columns gets no table. Its `tbl_` slot stays Nothing,
                    ' and the data section at 620 skips it.
                    If elenco_dati_(j).ColumnCount > 0 Then

                        ' Cells added to a `PdfPTable` fill left to right and wrap after
                        ' `ColumnCount` cells. The header texts added first therefore form row
                        ' one, and each grid row then fills exactly one table row.
                        tbl_(j) = New PdfPTable(elenco_dati_(j).ColumnCount)
                        tbl_(j).DefaultCell.Padding = 3
                        tbl_(j).WidthPercentage = 100
                        tbl_(j).HorizontalAlignment = Element.ALIGN_RIGHT
                        tbl_(j).DefaultCell.BorderWidth = 1

                        For Each column As DataGridViewColumn In elenco_dati_(j).Columns
                            Dim cell As New PdfPCell(New Phrase(column.HeaderText, font_tabella))
                            tbl_(j).AddCell(cell)
                        Next

                        For Each row As DataGridViewRow In elenco_dati_(j).Rows
                            For Each cell_row As DataGridViewCell In row.Cells
                                Dim cell As PdfPCell
                                If cell_row.ColumnIndex = 0 Then
                                    cell = New PdfPCell(New Phrase(Convert.ToString(cell_row.Value), font_tabella))
                                Else
                                    cell = New PdfPCell(New Phrase(Convert.ToString(cell_row.Value), font_tabella))
                                End If

                                tbl_(j).AddCell(cell)
                            Next
                        Next

                    End If

                Next

                '*************************************************************
                'Verifica l'esistenza della directory per il salvataggio
                '*************************************************************
                Dim directory_file As String = String.Format("{0}PDFs\", DirectoryDati)
                ' `CreateDirectory` also creates any missing parent folders.
                If Not System.IO.Directory.Exists(directory_file) Then
                    Directory.CreateDirectory(directory_file)

                End If
                '*************************************************************

                Dim t_dt As Date = Now
                ' Each part is zero-padded so names sort by time. For example, hour 9 and minute 5
                ' give "09-05" in the name pattern "Doc_YYYY-MM-DD@HH-MM-SS.pdf".
                Dim year_ As String = String.Format("{0:0000}", t_dt.Year)
                Dim month_ As String = String.Format("{0:00}", t_dt.Month)
                Dim day_ As String = String.Format("{0:00}", t_dt.Day)
                Dim hour_ As String = String.Format("{0:00}", t_dt.Hour)
                Dim minute_ As String = String.Format("{0:00}", t_dt.Minute)
                Dim second_ As String = String.Format("{0:00}", t_dt.Second)

                '*******************************************************************
                Dim file_name As String = String.Format("Doc_{0}-{1}-{2}@{3}-{4}-{5}.pdf", year_, month_, day_, hour_, minute_, second_)

                ' Two reports started within the same second get the same name, and
                ' `FileMode.Create` at 367 overwrites the earlier file.
                output_doc = String.Concat(directory_file, file_name)

                Using fs As New System.IO.FileStream(directory_file + file_name, System.IO.FileMode.Create)

                    ' A4 with margins of 40 left, 40 right, 120 top and 60 bottom leaves 595 - 80
                    ' = 515 points of body width, which is the figure used to scale chart images
                    ' at 494.
                    Dim doc As iTextSharp.text.Document = New iTextSharp.text.Document(PageSize.A4, 40, 40, 120, 60)

                    Dim writer As PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, fs)

                    ' The page event handler is attached before `Open`, so it is in place for
                    ' every page, including the first.
                    writer.PageEvent = New ITextEvents()

                    ' Content can only be added between `Open` and `Close`; everything below
                    ' follows that order.
                    doc.Open()

                    '*********************************************************************
                    'Stampa Copertina
                    '*********************************************************************
                    If fg_CheckBox_stampa_copertina = True Then

                        ' The cover is spaced with runs of blank lines: title and subtitle near
                        ' the top, notes in the middle, and the three sign-off lines lower down.
                        doc.Add(Chunk.NEWLINE)

                        Dim p_t_t As New iTextSharp.text.Paragraph(titolo)
                        p_t_t.Font.Size = 18
                        p_t_t.Alignment = Element.ALIGN_CENTER
                        doc.Add(p_t_t)

                        Dim p_t_s As New iTextSharp.text.Paragraph(sottotitolo)
                        p_t_s.Font.Size = 12
                        p_t_s.Alignment = Element.ALIGN_CENTER
                        doc.Add(p_t_s)

                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)

                        Dim p_t_const As New iTextSharp.text.Paragraph(title_note)
                        p_t_const.Font.Size = 16
                        p_t_const.Alignment = Element.ALIGN_LEFT
                        doc.Add(p_t_const)

                        Dim p_t_t_note As New iTextSharp.text.Paragraph(text_note)
                        p_t_t_note.Font.Size = 12
                        p_t_t_note.Alignment = Element.ALIGN_LEFT
                        doc.Add(p_t_t_note)

                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)
                        doc.Add(Chunk.NEWLINE)

                        ' The localised label is always printed; when the option was unchecked,
                        ' the value after ": " is the empty string set at 91-92.
                        Dim p_t_redatto As New iTextSharp.text.Paragraph(Dizionario.StringaTesto(Enumeratori.StringheTesto.Redatto) & ": " & redatto)
                        p_t_redatto.Font.Size = 12
                        p_t_redatto.Alignment = Element.ALIGN_LEFT
                        doc.Add(p_t_redatto)

                        Dim p_t_verificato As New iTextSharp.text.Paragraph(Dizionario.StringaTesto(Enumeratori.StringheTesto.Verificato) & ": " & verificato)
                        p_t_verificato.Font.Size = 12
                        p_t_verificato.Alignment = Element.ALIGN_LEFT
                        doc.Add(p_t_verificato)

                        Dim p_t_approvato As New iTextSharp.text.Paragraph(Dizionario.StringaTesto(Enumeratori.StringheTesto.Approvato) & ": " & approvato)
                        p_t_approvato.Font.Size = 12
                        p_t_approvato.Alignment = Element.ALIGN_LEFT
                        doc.Add(p_t_approvato)

                    End If
                    '*********************************************************************

                    '*********************************************************************
                    'Stampa Grafici
                    '*********************************************************************
                    If fg_CheckBox_stampa_grafici = True Then
                        ' Charts start on a new page after the cover.
                        doc.NewPage()

                        ' Images are found by listing the folder rather than from names kept
                        ' during export, so every file there that `IsValidImage` accepts is
                        ' embedded.
                        Dim dir_img As String = DirectoryIni & "/resources/img/"

                        Dim imageList As List(Of String) = New List(Of String)()
                        Dim dirInfo As DirectoryInfo = New DirectoryInfo(dir_img)

                        ' Scorrere nella directory senza fare un ricorso nella sottodirectory 
                        Dim fis As FileInfo() = dirInfo.GetFiles()

                        If fis.Length > 0 Then

                            For Each fi As FileInfo In fis
                                ' verificare se è un'immagine attraverso il suo formato, se è vero, aggiungere la lista 
                                If IsValidImage(fi.FullName) Then
                                    imageList.Add(fi.FullName)
                                End If
                            Next

                        End If

                        ' With no images, this is `New Image(-1) {}`, an empty array, and the loop
                        ' below does not run.
                        Dim images_list As Image() = New Image(imageList.Count - 1) {}

                        If imageList.Count > 0 Then

                            For img As Integer = 0 To imageList.Count - 1

                                images_list(img) = Image.GetInstance(imageList(img))
                                images_list(img).Alignment = Element.ALIGN_CENTER

                                ' Taller-than-wide images are scaled to 700 points high; others
                                ' are scaled to the 515-point body width. For example, a 1190 x
                                ' 542 snapshot gets 515 / 1190 ≈ 0.4328, so `ScalePercent` is
                                ' 43.28 and the image lands about 515 x 235 points.
                                If images_list(img).Height > images_list(img).Width Then

                                    Dim coefficiente_immagine As Single = 0

                                    coefficiente_immagine = 700 / images_list(img).Height

                                    images_list(img).ScalePercent(coefficiente_immagine * 100)

                                Else

                                    Dim coefficiente_immagine As Single = 0

                                    coefficiente_immagine = (PageSize.A4.Width - 80) / images_list(img).Width

                                    images_list(img).ScalePercent(coefficiente_immagine * 100)

                                End If

                                doc.Add(images_list(img))

                            Next

                        End If

                    End If
                    '*********************************************************************

                    '*********************************************************************
                    'Stampa Statistica
                    '*********************************************************************
                    If fg_CheckBox_stampa_statistica = True Then
                        ' Statistics start on their own page.
                        doc.NewPage()

                        doc.Add(Chunk.NEWLINE)

                        Dim p_t_t_stat As New iTextSharp.text.Paragraph(Dizionario.StringaTesto(Enumeratori.StringheTesto.Statistic))
                        p_t_t_stat.Font.Size = 16
                        p_t_t_stat.Alignment = Element.ALIGN_CENTER
                        doc.Add(p_t_t_stat)

                        doc.Add(Chunk.NEWLINE)

                        ' Fixed at 0, so only the first chart window's statistics grid is printed.
                        ' With no chart windows, this index throws, and the outer Catch reports
                        ' the error.
                        Dim c As Integer = 0

                        ' The statistics table is built only when the source grid has rows;
                        ' otherwise the page keeps just its heading.
                        If form_graph(c).dataGridView_Statistics.Rows.Count > 0 Then

                            Dim dgv_tmp As New DataGridView
                            ' Source columns 3 to 8 are copied into six new columns, in that
                            ' order, so the source grid must have at least nine columns. Columns 0
                            ' to 2 are not printed.
                            Dim h_column_tmp As DataGridViewColumn = form_graph(c).dataGridView_Statistics.Columns(3)

                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(3).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(3).Name
                            dgv_tmp.Columns.Add(h_column_new)

                            h_column_tmp = form_graph(c).dataGridView_Statistics.Columns(4)
                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(4).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(4).Name
                            dgv_tmp.Columns.Add(h_column_new)

                            h_column_tmp = form_graph(c).dataGridView_Statistics.Columns(5)
                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(5).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(5).Name
                            dgv_tmp.Columns.Add(h_column_new)

                            h_column_tmp = form_graph(c).dataGridView_Statistics.Columns(6)
                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(6).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(6).Name
                            dgv_tmp.Columns.Add(h_column_new)

                            h_column_tmp = form_graph(c).dataGridView_Statistics.Columns(7)
                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(7).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(7).Name
                            dgv_tmp.Columns.Add(h_column_new)

                            h_column_tmp = form_graph(c).dataGridView_Statistics.Columns(8)
                            h_column_new = New DataGridViewColumn(h_column_tmp.CellTemplate)
                            h_column_new.HeaderText = form_graph(c).dataGridView_Statistics.Columns(8).HeaderText
                            h_column_new.Name = form_graph(c).dataGridView_Statistics.Columns(8).Name
                            dgv_tmp.Columns.Add(h_column_new)


                            ' The temporary grid keeps the default `AllowUserToAddRows`, so it
                            ' holds the added rows plus one trailing new row. For example, 4
                            ' source rows give `Rows.Count` = 5.
                            dgv_tmp.Rows.Add(form_graph(c).dataGridView_Statistics.Rows.Count)

                            For r As Integer = 0 To form_graph(c).dataGridView_Statistics.Rows.Count - 1

                                ' A source row header with no value throws here and ends the
                                ' report through the outer Catch.
                                dgv_tmp.Rows(r).HeaderCell.Value = form_graph(c).dataGridView_Statistics.Rows(r).HeaderCell.Value.ToString

                                ' The first printed cell joins the row header and the column-3
                                ' value. For example, header "Temp" and value "12.5" print as
                                ' "Temp" over "12.5".
                                dgv_tmp.Rows(r).Cells(0).Value = String.Concat(form_graph(c).dataGridView_Statistics.Rows(r).HeaderCell.Value.ToString, vbNewLine) & form_graph(c).dataGridView_Statistics.Rows(r).Cells(3).Value
                                dgv_tmp.Rows(r).Cells(1).Value = form_graph(c).dataGridView_Statistics.Rows(r).Cells(4).Value
                                dgv_tmp.Rows(r).Cells(2).Value = form_graph(c).dataGridView_Statistics.Rows(r).Cells(5).Value
                                dgv_tmp.Rows(r).Cells(3).Value = form_graph(c).dataGridView_Statistics.Rows(r).Cells(6).Value
                                dgv_tmp.Rows(r).Cells(4).Value = form_graph(c).dataGridView_Statistics.Rows(r).Cells(7).Value
                                dgv_tmp.Rows(r).Cells(5).Value = form_graph(c).dataGridView_Statistics.Rows(r).Cells(8).Value

                            Next

                            Dim tbl_statistica As New PdfPTable(dgv_tmp.ColumnCount)
                            tbl_statistica.DefaultCell.Padding = 3
                            tbl_statistica.WidthPercentage = 100
                            tbl_statistica.HorizontalAlignment = Element.ALIGN_RIGHT
                            tbl_statistica.DefaultCell.BorderWidth = 1

                            For Each column As DataGridViewColumn In dgv_tmp.Columns
                                Dim cell As New PdfPCell(New Phrase(column.HeaderText, font_tabella))
                                tbl_statistica.AddCell(cell)
                            Next

                            ' Stopping at `Count - 2` leaves out the trailing new row described at
                            ' 567. With 4 data rows, r runs from 0 to 3.
                            For r As Integer = 0 To dgv_tmp.Rows.Count - 2
                                For i As Integer = 0 To dgv_tmp.Columns.Count - 1
                                    Dim s_value As String = "-"
                                    ' An empty cell makes `ToString` throw on Nothing, and the
                                    ' catch turns that into "-", so every table row stays
                                    ' complete.
                                    Try
                                        s_value = dgv_tmp.Rows(r).Cells(i).Value.ToString
                                    Catch ex As Exception
                                        s_value = "-"
                                    End Try

                                    Dim cell As New PdfPCell(New Phrase(s_value, font_tabella))
                                    tbl_statistica.AddCell(cell)
                                Next
                            Next

                            doc.Add(tbl_statistica)

                        End If

                    End If
                    '*********************************************************************

                    '*********************************************************************
                    'Stampa Tabelle dei dati
                    '*********************************************************************
                    If fg_CheckBox_stampa_dati = True Then
                        ' Each grid with a table gets its own page, with the grid name from 272 as
                        ' a centred heading above the table.
                        For i As Integer = 0 To tbl_.Length - 1

                            If tbl_(i) IsNot Nothing Then
                                doc.NewPage()

                                doc.Add(Chunk.NEWLINE)
                                Dim p As New iTextSharp.text.Paragraph(elenco_dati_(i).Name)
                                p.Font.Size = 16
                                p.Alignment = Element.ALIGN_CENTER
                                doc.Add(p)

                                doc.Add(Chunk.NEWLINE)
                                doc.Add(tbl_(i))

                            End If

                        Next

                    End If
                    '*********************************************************************

                    doc.Close()

                    ' `fs.Close` comes after `doc.Close`, so the PDF is finished before the stream
                    ' is released. The `Using` block disposes `fs` in any case.
                    fs.Close()

                End Using

            Else
                ' Leaving when the dialog was not confirmed skips `Exec_graph` and both messages.
                ' Nothing was changed by then, because the chart export runs only inside the
                ' confirmed branch.
                Exit Sub

            End If

        Catch ex As Exception
            ' Any error while building the report restores the charts, shows the error and ends
            ' the sub. The file may already exist, partly written.
            Call Exec_graph()
            ' Only the exception text is shown; no path is reported, because the report is treated
            ' as failed.
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Exit Sub

        End Try

        ' Reached only on success, after the `Using` block has closed the file.
        Call Exec_graph()

        ' The message is the localised "document generated" text, a blank line, a space, then the
        ' full output path from 365.
        System.Windows.Forms.MessageBox.Show(String.Concat(Dizionario.StringaTesto(Enumeratori.StringheTesto.Documento_generato) & vbNewLine & vbNewLine & " ", output_doc))

        ' Mostra il PDF appena generato 
        VisualizzaReport(output_doc)

    End Sub

End Class
