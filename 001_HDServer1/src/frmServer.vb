''' <summary>
''' Communication setup: the devices' TCP port (tcpclientport.txt, which device setup and the IP scanner
''' use to reach the devices) and the addresses of the devices of the open configuration.
''' </summary>
Public Class frmServer
    Inherits Form
    Friend WithEvents Panel1 As New Panel
    Friend WithEvents Panel2 As New Panel
    Friend WithEvents Panel3 As New Panel
    Friend WithEvents gbTextInput As New GroupBox
    Friend WithEvents DataGridView_InfoDevices As New DataGridView
    Friend WithEvents TextBox_port As New TextBox
    Friend WithEvents Button_save As New Button

    Public Sub New()
        ClientSize = New Size(720, 400)
        StartPosition = FormStartPosition.CenterScreen
        Panel1.Dock = DockStyle.Top : Panel1.Height = 64
        Panel3.Dock = DockStyle.Bottom : Panel3.Height = 44
        Panel2.Dock = DockStyle.Fill
        gbTextInput.SetBounds(8, 4, 200, 52)
        TextBox_port.SetBounds(10, 20, 180, 20)
        Button_save.SetBounds(8, 8, 100, 28)
        DataGridView_InfoDevices.Dock = DockStyle.Fill
        DataGridView_InfoDevices.ReadOnly = True
        DataGridView_InfoDevices.AllowUserToAddRows = False
        gbTextInput.Controls.Add(TextBox_port)
        Panel1.Controls.Add(gbTextInput)
        Panel2.Controls.Add(DataGridView_InfoDevices)
        Panel3.Controls.Add(Button_save)
        ' Docking runs from the last-added control back to the first, so the Fill panel, added
        ' first, gets only the space that the top and bottom panels leave.
        Controls.AddRange({Panel2, Panel1, Panel3})
        CaricaStringhe_frmserver()
    End Sub

    Public Sub CaricaStringhe_frmserver()
        Text = StringaTesto(3949)
        gbTextInput.Text = "TCP port"
        Button_save.Text = StringaTesto(30)
    End Sub

    Private Sub frmServer_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden; reloading only when it is shown picks
        ' up the current values each time.
        If Not Visible Then Return
        ' Appending "" turns a Nothing TcpPort into "" so that Trim cannot fail.
        TextBox_port.Text = (TcpPort & "").Trim
        ' The grid gets a new seven-column copy of the default view, so it never edits the shared
        ' data set; if that table is absent, the grid keeps its previous rows.
        If ds_infonet_server.Tables.Contains("infonet_server") Then DataGridView_InfoDevices.DataSource = ds_infonet_server.Tables("infonet_server").DefaultView.ToTable(False, "instrsn", "usercode", "groupname", "addrid", "macaddress", "apmacaddress", "ipaddress")
    End Sub

    Private Sub Button_save_Click(sender As Object, e As EventArgs) Handles Button_save.Click
        ' Updating the shared TcpPort first lets the rest of the program use the new port at once;
        ' DirectoryIni is joined without a separator, so it must end with one.
        TcpPort = TextBox_port.Text.Trim
        IO.File.WriteAllText(DirectoryIni & "tcpclientport.txt", TcpPort)
    End Sub
End Class
