Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor

    ''' <summary>
    ''' Supports the monitor's report and export actions. The export button shows FormExportData and
    ''' then either builds the PDF report or writes XML through a FormDumpToXML built over
    ''' Variabili.ds_data. The dump button opens that same form as a dialog instead. Header and
    ''' footer texts are filled from conf.txt only where they are still empty, so values set earlier
    ''' win.
    ''' </summary>
    Private Sub DeleteFilesFromFolder(ByVal path As String)
        For Each file As String In IO.Directory.GetFiles(path)
            IO.File.Delete(file)
        Next
    End Sub

    Private Function IsValidImage(ByVal path As String) As Boolean
        Try
            ' Using disposes the image, which releases the file; any load failure, such as a file
            ' that is not an image, returns False.
            Using img As Image = Image.FromFile(path)
                Return img.Width > 0
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Opens the report with the system's PDF viewer; without one nothing opens.
    Private Sub VisualizzaReport(ByVal path As String)
        Try
            Process.Start(path)
        Catch ex As Exception
        End Try
    End Sub

    ' conf.txt: "name=value" lines giving the page header and footer texts the setup dialog left empty.
    Private Sub load_configuration(ByVal path As String)
        ' A missing file is first written with default lines, so the read below always has a file.
        If Not IO.File.Exists(path) Then IO.File.WriteAllLines(path, {"header_1=" & NOME_DELTALOG, "header_2=", "header_3=", "footer="})
        For Each riga As String In IO.File.ReadAllLines(path)
            ' The value is everything after the first "=", so "header_2= Lab A " gives "Lab A"; a
            ' line without "=" yields the whole trimmed line.
            Dim v As String = riga.Substring(riga.IndexOf("="c) + 1).Trim
            Select Case riga.Split("="c)(0).Trim.ToLower
                Case "header_1" : If String.IsNullOrEmpty(TextBox_header_1) Then TextBox_header_1 = v
                Case "header_2" : If String.IsNullOrEmpty(TextBox_header_2) Then TextBox_header_2 = v
                Case "header_3" : If String.IsNullOrEmpty(TextBox_header_3) Then TextBox_header_3 = v
                Case "footer" : If String.IsNullOrEmpty(TextBox_footer) Then TextBox_footer = v
            End Select
        Next
    End Sub

    Private Sub Bt_dump_Click(sender As Object, e As EventArgs) Handles Bt_dump.Click
        Using f As New FormDumpToXML(Variabili.ds_data)
            f.ShowDialog(Me)
        End Using
    End Sub

    ' Export of the graphed data, as chosen in FormExportData: XML files (0) or the PDF report (1).
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If FormExportData.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' Any value other than 1 takes the XML branch.
        If fg_tipoDiStampa = 1 Then
            StampaPdf()
        Else
            Using f As New FormDumpToXML(Variabili.ds_data)
                f.CreaXML()
            End Using
        End If
    End Sub

End Class
