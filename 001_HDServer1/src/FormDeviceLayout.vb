' Builds a map search address from the four address text boxes and loads it in the embedded
' browser when the button is clicked.
Imports System.Text

Public Class FormDeviceLayout

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim street As String = TextBox_street.Text
        Dim city As String = TextBox_city.Text
        Dim state As String = TextBox_state.Text
        Dim zip As String = TextBox_zip.Text

        Try

            ' Each non-empty field is escaped and followed by ",+", so street "1 Main St" and city
            ' "Springfield" give q=1%20Main%20St,+Springfield,+; empty fields are skipped.
            Dim url As New StringBuilder()
            url.Append("http://maps.google.com/maps?q=")
            If (TextBox_street.Text <> String.Empty) Then
                url.Append(Uri.EscapeDataString(street) + ",+")
            End If
            If (TextBox_city.Text <> String.Empty) Then
                url.Append(Uri.EscapeDataString(city) + ",+")
            End If
            If (TextBox_state.Text <> String.Empty) Then
                url.Append(Uri.EscapeDataString(state) + ",+")
            End If
            If (TextBox_zip.Text <> String.Empty) Then
                url.Append(Uri.EscapeDataString(zip) + ",+")
            End If

            WebBrowser1.Navigate(url.ToString())

        Catch ex As Exception
            ' Any exception while building or navigating ends here.
            MessageBox.Show("Unable to retrive date")
        End Try


    End Sub
End Class
