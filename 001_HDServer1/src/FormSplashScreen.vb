''' <summary>
''' About box: the program's name and version; it closes by itself after 3 s or on a click.
''' </summary>
Public Class FormSplashScreen
    Inherits Form
    Friend WithEvents Label_versione As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Arial", 16, FontStyle.Bold), .BackColor = Color.White}
    Friend WithEvents Timer_chiudi As New Timer With {.Interval = 3000}

    Public Sub New()
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 160)
        Label_versione.Text = Versione()
        Controls.Add(Label_versione)
    End Sub

    Public Shared Function Versione() As String
        Return NOME_DELTALOG & " " & GetType(FormSplashScreen).Assembly.GetName().Version.ToString(3)
    End Function

    ' The default instance is shown again on each About: the timer runs while it is visible.
    Private Sub FormSplashScreen_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Timer_chiudi.Enabled = Visible
    End Sub

    Private Sub Chiudi(sender As Object, e As EventArgs) Handles Timer_chiudi.Tick, Label_versione.Click
        Close()
    End Sub
End Class
