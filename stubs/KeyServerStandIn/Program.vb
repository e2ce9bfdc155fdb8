' Stand-in for the licence key server that Form_Sok talks to on TCP port 15151. It takes the
' client's "ID_CHECK:nnnn" (or "KEY?") and always refuses: its answer never equals the hash the
' client expects, so the client's key check fails. It computes no hash and hands out no key.
' Usage: KeyServerStandIn.exe [port (15151)] [seconds (60)]
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 15151), secs As Integer = If(args.Length > 1, CInt(args(1)), 60)
        Dim stopAt As DateTime = DateTime.Now.AddSeconds(secs), l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("key server stand-in on 127.0.0.1:" & port & " for " & secs & " s (always refuses)")
        While DateTime.Now < stopAt
            If Not l.Pending() Then Thread.Sleep(50) : Continue While
            Using s As Socket = l.AcceptSocket()
                Dim buf(1023) As Byte, n As Integer = 0
                If s.Poll(5000000, SelectMode.SelectRead) Then n = s.Receive(buf)
                Console.WriteLine("received """ & Encoding.ASCII.GetString(buf, 0, n) & """ -> REFUSED")
                If n > 0 Then s.Send(Encoding.ASCII.GetBytes("REFUSED"))
                Thread.Sleep(500)
            End Using
        End While
        l.Stop()
    End Sub
End Module
