' Shows the save-as dialog borderless, titled like the SaveAs button, at a fixed 550 by 300 size
' below the top panel and device toolstrip.
Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    Public WithEvents ListView_devices As ListView
    Public WithEvents dataGridView_DashSetup As DataGridView
    Private WithEvents colorDialog1 As ColorDialog

    Private Sub ShowMyNonModalForm()

        FormSaveAs.Text = ToolStripButton_SaveAs.Text

        FormSaveAs.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Dim x_Location As Integer = 10
        ' Adding both heights puts the dialog's top edge just under the stacked panel and
        ' toolstrip.
        Dim y_Location As Integer = Panel1.Size.Height + ToolStrip_devices.Size.Height
        Dim width As Integer = 550
        Dim height As Integer = 300

        FormSaveAs.SetBounds(x_Location, y_Location, width, height)

        ' ShowDialog blocks until FormSaveAs closes.
        FormSaveAs.ShowDialog()

    End Sub

End Class
