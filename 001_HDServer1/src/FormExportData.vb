''' <summary>
''' Records the chosen export kind in the shared fg_tipoDiStampa flag: 0 for XML, the default on
''' load, and 1 otherwise when saving.
''' </summary>
Public Class FormExportData
    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles Bt_save.Click
        If RB_XML.Checked = True Then
            fg_tipoDiStampa = 0
        Else
            fg_tipoDiStampa = 1
        End If

    End Sub

    Private Sub FormExportData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RB_XML.Checked = True
        RB_PDF.Checked = False
        fg_tipoDiStampa = 0
    End Sub
End Class
