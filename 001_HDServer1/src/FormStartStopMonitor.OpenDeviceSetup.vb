Partial Public Class FormStartStopMonitor

    ' Device setup for the selected device: its serial number and the configuration table it was
    ' loaded from go to selectedDevice, where FormDeviceSetup reads them.
    Private Sub Ts_DeviceSetup_Click(sender As Object, e As EventArgs) Handles Ts_DeviceSetup.Click
        If ListView_devices.SelectedIndices.Count = 0 Then Exit Sub
        selectedDevice.Tag = ds_infonet_server.Tables(0).Rows(ListView_devices.SelectedIndices(0))("instrsn").ToString
        selectedDevice.Name = If(Label_device_list.Tag, "infonet_server").ToString
        Using f As New FormDeviceSetup
            f.ShowDialog(Me)
        End Using
        RefreshfromDB()
    End Sub

End Class
