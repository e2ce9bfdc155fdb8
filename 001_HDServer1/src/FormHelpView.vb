Imports System.Text.RegularExpressions

''' <summary>
''' Shows the page named by Variabili.arg_help_view from the Help folder beside the program. Mono's
''' WebBrowser draws nothing, so the page is shown as plain text: its title and its lines without tags.
''' </summary>
Public Class FormHelpView
    Inherits Form
    Friend WithEvents TextBox_pagina As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .BackColor = Color.White}

    Public Sub New()
        Dim html As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help", Variabili.arg_help_view))
        Text = Regex.Match(html, "<title>(.*?)</title>").Groups(1).Value
        Dim corpo As String = Regex.Replace(Regex.Replace(html, "<head>.*?</head>", "", RegexOptions.Singleline), "<[^>]+>", "")
        TextBox_pagina.Text = String.Join(vbCrLf & vbCrLf, corpo.Split(ControlChars.Lf).Select(Function(r) Net.WebUtility.HtmlDecode(r.Trim)).Where(Function(r) r <> ""))
        TextBox_pagina.Select(0, 0)
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(720, 520)
        Controls.Add(TextBox_pagina)
    End Sub
End Class
