Imports System.Net, System.Net.Sockets
Imports System.Threading

''' <summary>
''' Holds the state for one asynchronous receive: the socket, a byte buffer and a StringBuilder for
''' accumulating text. Because VB array bounds are upper indices, buffer(BufferSize) has 257
''' elements, 0 through 256.
''' </summary>
Public Class StateObject
    Public workSocket As Socket = Nothing
    Public Const BufferSize As Integer = 256
    Public buffer(BufferSize) As Byte
    Public sb As New System.Text.StringBuilder
End Class
Public Class Form_Sok


    ''' <summary>
    ''' The one TCP port, used both for the endpoint and for the Connect call.
    ''' </summary>
    Private Const port As Integer = 15151
    ' ManualResetEvent instances signal completion.
    Private Shared connectDone As New ManualResetEvent(False)
    Private Shared sendDone As New ManualResetEvent(False)
    Private Shared receiveDone As New ManualResetEvent(False)

    ' response from the remote device.
    Private Shared response As String = String.Empty
    Private Shared risposta_id_check As String = String.Empty

    ''' <summary>
    ''' True while the form is loading, so that filling the text box and numeric control from the
    ''' saved file does not enable the Save button through their change events.
    ''' </summary>
    Dim fg_load As Boolean = True


    Private Sub FormImposta_MySQL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fg_load = True
        Button_Save.Enabled = False
        Me.ClientSize = New System.Drawing.Size(510, 400)
        Me.MaximumSize = New System.Drawing.Size(510, 400)
        Me.MinimumSize = New System.Drawing.Size(510, 400)

        Text = StringaTesto(3684) ' Connect Socket
        Label1B.Text = StringaTesto(3685) ' Set parameters 
        Label1B_2.Text = StringaTesto(3687) ' IP Address
        Label1B_5.Text = StringaTesto(2465) ' Timeout (sec)
        Button_Test.Text = StringaTesto(1015) ' Execute
        Button_Exit.Text = StringaTesto(1007) ' Esci
        Button_Save.Text = StringaTesto(2468) ' Salva
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.ToolTipText = ""
        Label1.Text = StringaTesto(3905) ' Load or initialize KEY in
        Label2.Text = StringaTesto(3906)
        Label3.Text = StringaTesto(3907)

        ' Load_TCPClient_key fills the controls here, before fg_load is cleared at the next step.
        Load_TCPClient_key()
        fg_load = False

    End Sub
    ''' <summary>
    ''' Runs a challenge-response handshake with the device and then asks it for its key. It returns
    ''' True only if the connection succeeds and the reply hash matches. Every failure path sets the
    ''' status bar and returns False.
    ''' </summary>
    Public Function Connect_socket() As Boolean

        ToolStripStatusLabel1.Text = ""
        Refresh()
        Dim ipAddr As IPAddress

        ' Only a literal IP address is accepted, so host names stop here.
        If Not IPAddress.TryParse(TextBox1B_1.Text, ipAddr) Then
            ToolStripStatusLabel1.Text = "IP not valid!"
            Return False
        End If

        Thread.Sleep(1000)
        Dim hostEntry As System.Net.IPHostEntry
        hostEntry = System.Net.Dns.GetHostEntry(TextBox1B_1.Text)
        Thread.Sleep(1000)
        'Create an EndPoint to the Device
        Dim endPt As IPEndPoint = New IPEndPoint(ipAddr, Form_Sok.port)
        Thread.Sleep(1000)
        'Create a Socket
        Dim newSock As Socket = New Socket(AddressFamily.InterNetwork, _
                        SocketType.Stream, ProtocolType.Tcp)
        ' Blocking Receive calls on this socket wait at most 4000 ms.
        newSock.ReceiveTimeout = 4000

        Try
            ' Connect to the Device
            newSock.Connect(ipAddr, Form_Sok.port)

        Catch ex As Exception
            ToolStripStatusLabel1.Text = "Impossibile stabilire la connessione"
            Return False
        End Try
        Thread.Sleep(1000)


        ' A four-digit random challenge is sent as "ID_CHECK:nnnn". Send only starts an
        ' asynchronous send, and nothing waits on sendDone, so the fixed pause comes before the
        ' blocking Receive.
        Dim id_check As String = New_id_check()
        Send(newSock, "ID_CHECK:" & id_check)
        Thread.Sleep(2000)
        Dim bytes(1024) As Byte

        Dim bytesRec As Integer = newSock.Receive(bytes)
        Dim ritcp As String = System.Text.Encoding.UTF8.GetString(bytes, 0, bytesRec)


        ' The expected reply is the SHA-1 of the challenge plus a fixed suffix, as 40 lowercase
        ' hex characters. For example, challenge "0042" gives the hash of "0042" followed by that
        ' suffix.
        Dim str As String = id_check & "SALT_PLACEHOLDER"

        Dim sshdb As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim bytStr() As Byte = System.Text.Encoding.ASCII.GetBytes(str)
        bytStr = sshdb.ComputeHash(bytStr)
        Dim risultato As String = ""
        For Each b As Byte In bytStr
            risultato += b.ToString("x2")
        Next

        ' This is an exact, case-sensitive string comparison, so any extra characters in the
        ' reply, such as a line ending, cause a mismatch.
        If ritcp = risultato Then
            Send(newSock, "KEY?")
            Thread.Sleep(2000)
            ' This clears only the last element of the buffer. Stale bytes are not decoded,
            ' because GetString reads just the first bytesRec bytes.
            bytes(1024) = Nothing
            bytesRec = newSock.Receive(bytes)
            ritcp = System.Text.Encoding.UTF8.GetString(bytes, 0, bytesRec)

            ToolStripStatusLabel1.Text = ritcp

        Else
            ToolStripStatusLabel1.Text = "ERROR!!!"
            newSock.Close()
            Return False
        End If

        newSock.Shutdown(SocketShutdown.Both)
        newSock.Close()
        Return True
    End Function
    ''' <summary>
    ''' Four cryptographic random bytes become a UInt32, which is reduced modulo 10000 and
    ''' zero-padded. For example, 1234567 mod 10000 = 4567 gives "4567", and 42 gives "0042".
    ''' </summary>
    Private Shared Function New_id_check() As String
        Dim rnd(3) As Byte
        Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(rnd)
        End Using
        Return (BitConverter.ToUInt32(rnd, 0) Mod 10000UI).ToString("D4")
    End Function
    ''' <summary>
    ''' Completes a BeginConnect whose AsyncState is the socket, then signals connectDone.
    ''' </summary>
    Private Shared Sub ConnectCallback(ByVal ar As IAsyncResult)

        ' Retrieve the socket from the state object.
        Dim client As Socket = CType(ar.AsyncState, Socket)

        ' Complete the connection.
        client.EndConnect(ar)

        ' Signal that the connection has been made.
        connectDone.Set()
    End Sub
    ''' <summary>
    ''' Encodes the text as ASCII and starts the send asynchronously. SendCallback finishes it on
    ''' another thread.
    ''' </summary>
    Private Shared Sub Send(ByVal client As Socket, ByVal data As String)

        ' Convert the string data to byte data using ASCII encoding.
        Dim byteData As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
        'Sistema i dati in coda tramite un oggetto IAsyncResult
        ' Begin sending the data to the remote device.
        client.BeginSend(byteData, 0, byteData.Length, 0, _
        New AsyncCallback(AddressOf SendCallback), client)
    End Sub
    ''' <summary>
    ''' Ends the send, logs the byte count to the console, and sets sendDone.
    ''' </summary>
    Private Shared Sub SendCallback(ByVal ar As IAsyncResult)

        ' Retrieve the socket from the state object.
        Dim client As Socket = CType(ar.AsyncState, Socket)

        ' Complete sending the data to the remote device.
        Dim bytesSent As Integer = client.EndSend(ar)
        Console.WriteLine("Sent {0} bytes to server.", bytesSent)

        ' Signal that all bytes have been sent.
        sendDone.Set()
    End Sub

    ''' <summary>
    ''' The button is disabled for the whole handshake so that it cannot be started twice. The
    ''' result sets fg_kwkey_cfr and colours the monitor form's menu item green or red.
    ''' </summary>
    Private Sub Button_Connect_Click(sender As Object, e As EventArgs) Handles Button_Test.Click
        Me.Cursor = Cursors.WaitCursor

        Button_Test.Enabled = False

        If Connect_socket() Then
            fg_kwkey_cfr = True
        Else
            fg_kwkey_cfr = False
        End If

        With FormStartStopMonitor
            If fg_kwkey_cfr Then
                .ToolStripMenuItem_logo_cfr21.BackColor = Color.Green
            Else
                .ToolStripMenuItem_logo_cfr21.BackColor = Color.Red

            End If
        End With

        Button_Test.Enabled = True

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Button_Exit_Click(sender As System.Object, e As EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub
    '----------------------------
    Private Sub Save_TCPClient_key()
        Dim stringatotale As String = TextBox1B_1.Text
        stringatotale &= ";"
        stringatotale &= NumericUpDown1B_1.Value.ToString
        System.IO.File.WriteAllText(DirectoryIni & "TCPClient_key.txt", stringatotale)
    End Sub
    Private Sub Load_TCPClient_key()
        ' The file must exist and contain at least one ';', otherwise stringasplit(1) cannot be
        ' read. The second field must convert to a decimal within the NumericUpDown range.
        Dim stringatotale As String = System.IO.File.ReadAllText(DirectoryIni & "TCPClient_key.txt")
        Dim stringasplit() As String = stringatotale.Trim.Split(";"c)
        TextBox1B_1.Text = stringasplit(0).Trim
        NumericUpDown1B_1.Value = Convert.ToDecimal(stringasplit(1).Trim)

    End Sub
    ''' <summary>
    ''' Save turns itself off again until the next edit re-enables it.
    ''' </summary>
    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        Button_Save.Enabled = False
        Button_Test.Enabled = True
        Save_TCPClient_key()

    End Sub
    ''' <summary>
    ''' One handler serves both controls. During load it does nothing.
    ''' </summary>
    Private Sub TextBox1B_1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1B_1.TextChanged, NumericUpDown1B_1.ValueChanged
        If fg_load Then Exit Sub
        Button_Save.Enabled = True
    End Sub

End Class
