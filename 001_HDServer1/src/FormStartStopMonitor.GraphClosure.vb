' Feeds each aggregate table in the shared Variabili dataset to the graph window whose header
' matches its name, together with a file name built from the date range and the parent form's
' checkbox options. ActionRunner only invokes a stored delegate. GraphClosure needs parentForm
' assigned before ShowAggregateGraphs runs, and it overwrites fileName on every match.
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    Partial Friend NotInheritable Class ActionRunner
        Public callback As Action

        Friend Sub RunAction()
            ' If callback was never assigned, Invoke on Nothing throws a NullReferenceException.
            callback.Invoke()
        End Sub

    End Class

    Friend NotInheritable Class GraphClosure
        Public fileName As String
        Public parentForm As FormStartStopMonitor

        ''' <summary>
        ''' Only fileName is copied, so parentForm stays Nothing until it is set separately.
        ''' </summary>
        Public Sub New(other As GraphClosure)
            If other IsNot Nothing Then fileName = other.fileName
        End Sub

        Friend Sub ShowAggregateGraphs()
            For tableIndex As Integer = 0 To Variabili.ds_data_aggregate_server.Tables.Count - 1
                ' graphIndex indexes both intestazione_riga_0 and form_graph, so the two arrays
                ' must line up, and a header repeated twice sends the same table to both graphs.
                For graphIndex As Integer = 0 To parentForm.intestazione_riga_0.Length - 1
                    If parentForm.intestazione_riga_0(graphIndex) = Variabili.ds_data_aggregate_server.Tables(tableIndex).ToString() Then
                        Try
                            ' Empty tables are skipped, leaving that graph unchanged.
                            If Variabili.ds_data_aggregate_server.Tables(tableIndex).Rows.Count > 0 Then
                                Dim fromDate As String = Variabili.From_Date_output
                                ' Separators are stripped so the date fits in a file name, for
                                ' example "1/2 3:4" becomes "1234".
                                fromDate = fromDate.Replace("/", "")
                                fromDate = fromDate.Replace(":", "")
                                fromDate = fromDate.Replace(" ", "")
                                Dim toDate As String = Variabili.To_Date_output
                                toDate = toDate.Replace("/", "")
                                toDate = toDate.Replace(":", "")
                                toDate = toDate.Replace(" ", "")
                                fileName = "HD-" & Variabili.form_graph(graphIndex).Text.Replace(" ", "") & fromDate & "_" & toDate
                                ' ds_data is indexed by the same tableIndex, so it must hold its
                                ' tables in the same order as the aggregate dataset.
                                Variabili.form_graph(graphIndex).DataViewAggregate(Variabili.ds_data_aggregate_server.Tables(tableIndex), parentForm.From_DateMySQL_double, parentForm.To_DateMySQL_double, Variabili.From_Date_output, Variabili.To_Date_output, parentForm.CheckBox_min.Checked, parentForm.CheckBox_max.Checked, parentForm.CheckBox_avg.Checked, parentForm.CheckBox_alarm_thresholds.Checked, parentForm.CheckBox_auto_scale.Checked, parentForm.CheckBox_marker.Checked, Variabili.ds_data.Tables(tableIndex), parentForm.CheckBox_viewData.Checked, fileName)
                                If parentForm.CheckBox_viewData.Checked Then
                                    ' Statistics are computed only once, for the first graph.
                                    If graphIndex = 0 Then Variabili.form_graph(graphIndex).Calcola_statistica(Variabili.From_DateMySQL, Variabili.To_DateMySQL)
                                End If
                            End If
                        Catch ex As Exception
                            ' The error is caught per graph, so the remaining graphs are still
                            ' processed.
                            System.Diagnostics.Trace.WriteLine(ex.ToString())
                            System.Windows.Forms.MessageBox.Show(ex.Message, parentForm.intestazione_riga_0(graphIndex), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        End Try
                    End If
                Next
            Next
            ' Runs after every graph is handled, enabling the dump only when raw data exists.
            parentForm.Bt_dump.Enabled = Variabili.ds_data.Tables.Count > 0
        End Sub
    End Class
End Class
