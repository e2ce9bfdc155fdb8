''' <summary>
''' Testi multilingua: Dizionario.txt (cartella dell'exe) ha una colonna per lingua (ITA, ENG, TED,
''' FRA, ESP, JAP). USER legge DirectoryIni\Dizionario_USER.txt (indice TAB testo), creato dalla
''' colonna ENG se manca. Un codice senza colonna usa ENG.
''' </summary>
Public Module Dizionario
    Private testi As Dictionary(Of Integer, String)
    ''' <summary>Passi di scorrimento di ComboBox_Scroll, nell'ordine di Select_type e CalcTimeScroll.</summary>
    Public StringaScroll() As String

    ''' <summary>Testo dell'indice nella lingua corrente; un indice assente torna come numero.</summary>
    Public Function StringaTesto(ByVal index As Integer) As String
        If testi Is Nothing Then CaricaLabel_Dizionario()
        Dim s As String = Nothing
        If testi.TryGetValue(index, s) Then Return s
        Return index.ToString
    End Function

    Public Sub CaricaLabel_Dizionario()
        Dim lingua As String = (Variabili.Language & "").Trim.ToUpper
        Dim righe() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dizionario.txt"))
        Dim col As Integer = Array.IndexOf(righe(0).Split(ControlChars.Tab), lingua)
        If col < 1 Then col = 2
        Dim t As New Dictionary(Of Integer, String)
        For Each r In righe.Skip(1)
            Dim c() As String = r.Split(ControlChars.Tab)
            If c.Length > col Then t(CInt(c(0))) = c(col)
        Next
        If lingua = "USER" Then
            Dim f As String = Variabili.DirectoryIni & "Dizionario_USER.txt"
            If Not IO.File.Exists(f) Then IO.File.WriteAllLines(f, t.Select(Function(p) p.Key & ControlChars.Tab & p.Value))
            For Each r In IO.File.ReadAllLines(f)
                Dim c() As String = r.Split({ControlChars.Tab}, 2)
                Dim i As Integer
                If c.Length = 2 AndAlso Integer.TryParse(c(0), i) Then t(i) = c(1)
            Next
        End If
        testi = t
        ' 5 min ... 12 h, poi giorni (indici 0-19, vedi CalcTimeScroll in FormDeviceGraph)
        StringaScroll = {"5 min", "10 min", "30 min", "1 h", "2 h", "4 h", "6 h", "9 h", "12 h"}.Concat(
            {1, 2, 3, 4, 5, 6, 7, 14, 30, 60, 365}.Select(Function(n) n & " " & StringaTesto(If(n = 1, 2270, 2271)))).ToArray
    End Sub
End Module
