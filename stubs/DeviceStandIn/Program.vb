' Stand-in for a measuring device: an access point (address 000) with one end device (address 001),
' configured over TCP by FormDeviceSetup and the IP scanner. Written from those callers' sending
' code and reply parsers; keeps its settings in memory only and never connects anywhere.
' Usage: DeviceStandIn.exe <127.x.x.x> <port> <seconds> [--refuse-password] [--serial X] [--log file]
'        [--ed-serial X] [--ed-mac X] [--ap-mac X]   (the identity of the end device and access point it plays)
'        [--level X]   (the access point's level in its P1 reply, 0 when not given)
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Const ED As Integer = 1, Password As String = "9876", Fw As String = "110", FwDate As String = "200115"
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Dim logFile As String = "", refusePw, unlocked As Boolean
    Dim apLevel As String = "0", apSn As String = "12345678", apModel As String = "APSTUB", apMac As String = "020000000001", apCode As String = "AP-1", apGroup As String = "GROUP"
    Dim edModel As String = "EDSTUB", edMac As String = "020000000002", edCode As String = "ED-1", edGroup As String = "GROUP", edSn As String
    Dim rfLog As String = "3", measIdx As String = "1", srvIp As String = "0.0.0.0", srvPort As String = "0", srvStatus As String = "0"
    ' One value per channel; G* are the channel vectors of the Bx dump, H*/Gmu its channel;value pairs.
    ReadOnly chan As New Dictionary(Of String, String()) From {
        {"Gr", {"1", "1"}}, {"G8", {"0", "1"}}, {"Gu", {"0", "4"}}, {"G8M", {"1000", "1000"}}, {"G8m", {"-400", "0"}}, {"G8S", {"1", "1"}},
        {"HD", {"-100", "100"}}, {"HU", {"500", "900"}}, {"HH", {"5", "5"}}, {"Hd", {"2", "2"}}, {"Gmu", {"Temp", "RH"}}}
    ReadOnly setKind As New Dictionary(Of String, String) From {{"TD", "HD"}, {"TU", "HU"}, {"TH", "HH"}, {"Td", "Hd"}, {"Dm", "Gmu"}}
    ReadOnly needPw As String() = {"D3", "D6", "MT", "LT", "TD", "TU", "Dm", "TH", "Td", "DGsWSERVER", "DGsP"}

    Sub Main(args As String())
        Dim ip As IPAddress = Nothing, port, secs As Integer
        If args.Length < 3 OrElse Not IPAddress.TryParse(args(0), ip) OrElse ip.AddressFamily <> AddressFamily.InterNetwork OrElse
           ip.GetAddressBytes()(0) <> 127 OrElse Not Integer.TryParse(args(1), port) OrElse Not Integer.TryParse(args(2), secs) Then
            Console.Error.WriteLine("usage: DeviceStandIn <127.x.x.x> <port> <seconds> [--refuse-password] [--serial X] [--log file] [--ed-serial X] [--ed-mac X] [--ap-mac X] [--level X]")
            Environment.Exit(2)
        End If
        refusePw = args.Contains("--refuse-password")
        Dim opt = Function(name As String, def As String)
                      Dim k As Integer = Array.IndexOf(args, name)
                      Return If(k > 2 AndAlso k + 1 < args.Length, args(k + 1), def)
                  End Function
        apSn = opt("--serial", apSn)
        logFile = opt("--log", logFile)
        edSn = opt("--ed-serial", "E" & If(apSn.Length > 7, apSn.Substring(apSn.Length - 7), apSn))
        edMac = opt("--ed-mac", edMac)
        apMac = opt("--ap-mac", apMac)
        apLevel = opt("--level", apLevel)
        Dim stopAt As DateTime = DateTime.Now.AddSeconds(secs)
        Dim l As New TcpListener(ip, port)
        l.Start()
        Log("listening on " & ip.ToString() & ":" & port & " for " & secs & " s, AP serial " & apSn & ", ED serial " & edSn)
        While DateTime.Now < stopAt
            If l.Pending() Then Serve(l.AcceptSocket(), stopAt) Else Thread.Sleep(50)
        End While
        l.Stop()
        Log("stopped")
    End Sub

    Sub Serve(s As Socket, stopAt As DateTime)
        unlocked = False
        Log("connected " & s.RemoteEndPoint.ToString())
        Dim buf(8191) As Byte, pend As String = ""
        Try
            While DateTime.Now < stopAt
                If Not s.Poll(200000, SelectMode.SelectRead) Then Continue While
                Dim n As Integer = s.Receive(buf)
                If n = 0 Then Exit While
                pend &= Latin1.GetString(buf, 0, n)
                Dim cr As Integer = pend.IndexOf(vbCr)
                While cr >= 0
                    Dim req As String = pend.Substring(0, cr).Replace(vbNullChar, "").Replace(vbLf, "").Trim()
                    pend = pend.Substring(cr + 1)
                    If req.Length > 0 Then
                        Dim rep As String = Answer(req)
                        s.Send(Latin1.GetBytes(rep & vbCrLf))
                        Log(req & " -> " & rep.Replace(vbCr, " | "))
                    End If
                    cr = pend.IndexOf(vbCr)
                End While
            End While
        Catch ex As SocketException
            Log("socket error: " & ex.Message)
        End Try
        s.Close()
        Log("disconnected")
    End Sub

    ' Request "<aaa>CMD;arg;..." (header may be missing: then it is for the AP). Reply
    ' "<aaa>0;CMD;&[;values]" or "<aaa>0;CMD;?"; Bx answers with its x records instead.
    Function Answer(req As String) As String
        Dim addr As Integer = 0, body As String = req, gt As Integer = req.IndexOf(">"c)
        If req.StartsWith("<") AndAlso gt > 0 Then
            If Not Integer.TryParse(req.Substring(1, gt - 1), addr) Then addr = -1
            body = req.Substring(gt + 1)
        End If
        Dim f As String() = body.Split(";"c), cmd As String = f(0), r As String = Nothing
        Dim h As String = "<" & Math.Max(addr, 0).ToString("000") & ">"
        Dim arg = Function(i As Integer) If(i < f.Length, f(i), "")
        If needPw.Contains(cmd) AndAlso Not unlocked Then Return h & "0;" & cmd & ";?"
        Select Case cmd
            Case "P1" : If addr = 0 Then r = P1Fields()
            Case "G0" : If addr = 0 Then r = apModel
            Case "GGsWSERVER" : If addr = 0 Then r = srvIp & ";" & srvPort
            Case "GGsP" : If addr = 0 Then r = srvStatus
            Case "PW" : If addr = 0 AndAlso arg(1) = Password AndAlso Not refusePw Then unlocked = True : r = "2"
            Case "PC" : If addr = 0 Then r = If(refusePw, "0", "2")
            Case "g2" : If addr = 0 AndAlso IsEd(arg(1)) Then r = ""
            Case "DGsC" : If addr = 0 Then r = ""
            Case "Bx" : If addr = 0 AndAlso IsEd(arg(1)) Then Return Dump()
            Case "D3", "D6"
                If addr = 0 Then
                    If cmd = "D3" Then apCode = arg(1) Else apGroup = arg(1)
                    r = ""
                ElseIf addr = ED Then
                    If cmd = "D3" Then edCode = arg(1) Else edGroup = arg(1)
                    r = ""
                End If
            Case "MT"
                If addr = 0 AndAlso IsEd(arg(1)) AndAlso Idx(arg(2)) >= 0 Then
                    rfLog = Idx(arg(2)).ToString()
                    r = rfLog & vbCr & "<" & ED.ToString("000") & ">1;0;0;EMT"
                End If
            Case "LT" : If addr = ED AndAlso Idx(arg(1)) >= 0 Then measIdx = Idx(arg(1)).ToString() : r = ""
            Case "TD", "TU", "TH", "Td", "Dm" : If addr = ED AndAlso SetPairs(setKind(cmd), f, cmd <> "Dm") Then r = ""
            Case "DGsWSERVER"
                Dim a As IPAddress = Nothing
                If addr = 0 AndAlso IPAddress.TryParse(arg(1), a) AndAlso Idx(arg(2)) >= 0 AndAlso Idx(arg(2)) < 65536 Then srvIp = arg(1) : srvPort = arg(2) : r = ""
            Case "DGsP" : If addr = 0 AndAlso (arg(1) = "0" OrElse arg(1) = "1") Then srvStatus = arg(1) : r = ""
        End Select
        If r Is Nothing Then Return h & "0;" & cmd & ";?"
        Return h & "0;" & cmd & ";&" & If(r.Length > 0, ";" & r, "")
    End Function

    Function IsNum(s As String) As Boolean
        Dim d As Double
        Return Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d)
    End Function

    Function Idx(s As String) As Integer
        Dim a As Integer
        Return If(Integer.TryParse(s, NumberStyles.None, CultureInfo.InvariantCulture, a), a, -1)
    End Function

    Function IsEd(s As String) As Boolean
        Return Idx(s) = ED
    End Function

    ' Pairs "ch;value;ch;value..." from field 1 on; nothing is kept unless every pair is valid.
    Function SetPairs(kind As String, f As String(), numeric As Boolean) As Boolean
        Dim a As String() = CType(chan(kind).Clone(), String()), c As Integer
        For i As Integer = 1 To f.Length - 1 Step 2
            If i + 1 >= f.Length OrElse Not Integer.TryParse(f(i), c) OrElse c < 0 OrElse c >= a.Length OrElse (numeric AndAlso Not IsNum(f(i + 1))) Then Return False
            a(c) = f(i + 1)
        Next
        chan(kind) = a
        Return True
    End Function

    ' model;type;SN;user code;fw;fw date;env;group;level;5 spare;MAC;2 spare (ParseData P1, both layouts)
    Function P1Fields() As String
        Return String.Join(";", apModel, "1", apSn, apCode, Fw, FwDate, "0", apGroup, apLevel, "0", "0", "0", "0", "0", apMac, "0", "0")
    End Function

    Function Dump() As String
        Dim e As String = "<" & ED.ToString("000") & ">x;0;0;", mask As String = ((1 << chan("G8").Length) - 1).ToString()
        Dim recs As New List(Of String) From {"<000>x;0;0;P1;&;" & P1Fields(), e & "ND;&;" & edMac, e & "G0;&;" & edModel, e & "G1;&;2;1",
            e & "G2;&;" & edSn, e & "G3;&;" & edCode, e & "G4;&;" & Fw, e & "G5;&;" & FwDate, e & "G6;&;" & edGroup, e & "NT;&;" & rfLog,
            e & "IL;&;" & measIdx & ";0;1", e & "ILD;&;0"}
        For Each kv In chan
            If kv.Key.StartsWith("G") AndAlso kv.Key <> "Gmu" Then
                recs.Add(e & kv.Key & ";&;" & mask & ";" & String.Join(";", kv.Value))
            Else
                recs.Add(e & kv.Key & ";&;" & String.Join(";", kv.Value.Select(Function(v, i) i & ";" & v)))
            End If
        Next
        Return String.Join(vbCr, recs) & vbCr & "<000>x;0;0;Bx;" & recs.Count
    End Function

    Sub Log(s As String)
        Dim line As String = DateTime.Now.ToString("HH:mm:ss.fff") & " " & s
        Console.WriteLine(line)
        If logFile <> "" Then File.AppendAllText(logFile, line & Environment.NewLine)
    End Sub
End Module
