' Drives a device setup form with a four-tab header and a line-based command exchange over a
' socket, both polled by a timer. Each timer tick reads incoming bytes, then runs AP_operazioni,
' then sends at most one queued command, so a reply completed in a tick is handled before the next
' command goes out. Outgoing commands wait in ListBox_SerCmd and are sent one at a time, gated by
' fg_new_command. Incoming text builds up in m_hexEditReceive until a line feed ends it, then it
' is parsed and cleared. The remaining helpers spread per-channel values from a reply into twelve
' channel slots and write thresholds and user codes into struct_info_NET entries.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Net.Sockets
Imports System.Convert

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   PANNELLO
    '------------------------------------------------------------
    Private Sub Panel2A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2A.Click, Label2A.Click, PictureBox2A.Click
        ' The panel, its label and its picture share one handler, so a click anywhere on the tab
        ' header selects it; the number passed is the suffix of the controls Seleziona highlights.
        Seleziona(2)
    End Sub

    Private Sub Panel8A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel8A.Click, Label8A.Click, PictureBox8A.Click
        ' Same pattern as the other tab headers, with suffix 8.
        Seleziona(8)
    End Sub

    Private Sub Panel4A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel4A.Click, Label4A.Click, PictureBox4A.Click
        ' Same pattern, with suffix 4.
        Seleziona(4)
    End Sub

    Private Sub Panel9A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel9A.Click, Label9A.Click, PictureBox9A.Click
        ' Same pattern, with suffix 9.
        Seleziona(9)
    End Sub

    '----------------------------------------------------------------------------------
    ' seleziona pannelo
    '----------------------------------------------------------------------------------
    Public Sub Seleziona(ByVal num As Integer)
        ' Each case gives the chosen A panel a dark blue background with a bold white label and
        ' shows its B panel, then resets the other three A panels to system colours with a regular
        ' font and hides their B panels, so afterwards only the chosen B panel is visible. Any
        ' number other than 2, 4, 8 or 9 matches no case and leaves the display as it was.
        Select Case num
            Case 2
                Panel2A.BackColor = Color.FromArgb(0, 79, 159)
                Label2A.ForeColor = Color.White
                Label2A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                Panel2B.Visible = True
                Panel4A.BackColor = SystemColors.Control
                Label4A.ForeColor = SystemColors.ControlText
                Label4A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel4B.Visible = False
                Panel8A.BackColor = SystemColors.Control
                Label8A.ForeColor = SystemColors.ControlText
                Label8A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel8B.Visible = False
                Panel9A.BackColor = SystemColors.Control
                Label9A.ForeColor = SystemColors.ControlText
                Label9A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel9B.Visible = False

            Case 4
                Panel4A.BackColor = Color.FromArgb(0, 79, 159)
                Label4A.ForeColor = Color.White
                Label4A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                Panel4B.Visible = True
                Panel2A.BackColor = SystemColors.Control
                Label2A.ForeColor = SystemColors.ControlText
                Label2A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel2B.Visible = False
                Panel8A.BackColor = SystemColors.Control
                Label8A.ForeColor = SystemColors.ControlText
                Label8A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel8B.Visible = False
                Panel9A.BackColor = SystemColors.Control
                Label9A.ForeColor = SystemColors.ControlText
                Label9A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel9B.Visible = False

            Case 8
                Panel8A.BackColor = Color.FromArgb(0, 79, 159)
                Label8A.ForeColor = Color.White
                Label8A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                Panel8B.Visible = True
                Panel2A.BackColor = SystemColors.Control
                Label2A.ForeColor = SystemColors.ControlText
                Label2A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel2B.Visible = False
                Panel4A.BackColor = SystemColors.Control
                Label4A.ForeColor = SystemColors.ControlText
                Label4A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel4B.Visible = False
                Panel9A.BackColor = SystemColors.Control
                Label9A.ForeColor = SystemColors.ControlText
                Label9A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel9B.Visible = False

            Case 9
                Panel9A.BackColor = Color.FromArgb(0, 79, 159)
                Label9A.ForeColor = Color.White
                Label9A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, 0)
                Panel9B.Visible = True
                Panel2A.BackColor = SystemColors.Control
                Label2A.ForeColor = SystemColors.ControlText
                Label2A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel2B.Visible = False
                Panel4A.BackColor = SystemColors.Control
                Label4A.ForeColor = SystemColors.ControlText
                Label4A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel4B.Visible = False
                Panel8A.BackColor = SystemColors.Control
                Label8A.ForeColor = SystemColors.ControlText
                Label8A.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
                Panel8B.Visible = False

        End Select

    End Sub

    '------------------------------------------------------------
    '   TIMER
    '------------------------------------------------------------
    Private Sub TimerImpostaED_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerImpostaED.Tick
        ' leggi dato ricevuto
        ReceiveData()
        ' gestisci operazione dati
        AP_operazioni()
        ' gestisci invio dati seriale
        Invio_comando_seriale()
    End Sub

    '----------------------------------------------------------------------------------
    ' invia comando seriale
    '----------------------------------------------------------------------------------
    Private Sub Invio_comando_seriale()
        Dim txt As String = ""

        ' Sending happens only while fg_new_command is True, and InviaDato clears it after a
        ' successful send, so one command goes out and the rest of the queue waits until the flag
        ' is True again. If the send fails, the flag stays True and the head of the list is kept,
        ' so the same command is tried again on a later tick.
        If fg_new_command Then
            '' verifica lista comandi
            If ListBox_SerCmd.Items.Count > 0 Then
                '' leggi in testa il comando
                txt = ListBox_SerCmd.Items.Item(0).ToString
                '' invia dato seriale
                If InviaDato(txt) Then
                    '' togli il dato in testa alla lista
                    If ListBox_SerCmd.Items.Count > 0 Then ListBox_SerCmd.Items.RemoveAt(0)
                    '' visualizza il dato inviato
                    Command2.Text = txt
                End If
            End If
        Else
            '' il segnale è libero pulisci la variabile
            txt = ""
        End If

    End Sub

    '----------------------------------------------------------------------------------
    ' Invia dato seriale
    '----------------------------------------------------------------------------------
    Private Function InviaDato(ByVal send_text As String) As Boolean
        Dim txt As String
        Dim bytes() As Byte
        Dim i As Integer

        ' A carriage return (13) ends every command; for example "ABC" goes out as four bytes, the
        ' last being 13.
        txt = send_text + Chr(13)
        Dim c() As Char = txt.ToCharArray
        ' The array gets txt.Length elements, one per character, ending with the CR.
        ReDim bytes(txt.Length - 1)

        ' Convert.ToByte(Char) throws OverflowException for a character above 255. This loop sits
        ' outside the Try, so such a command raises the exception to the caller instead of
        ' returning False.
        For i = 0 To c.Length - 1
            bytes(i) = Convert.ToByte(c(i))
        Next

        ' invia messaggio
        Try
            ' senderSock(0) is the same socket that ReceiveData reads. Any exception from Send
            ' leaves fg_new_command True and returns False, so Invio_comando_seriale keeps the
            ' command queued.
            senderSock(0).Send(bytes)
        Catch ex As Exception
            fg_new_command = True
            Return False
        End Try

        ' Clearing the flag stops Invio_comando_seriale from sending more until the flag is set
        ' True again.
        fg_new_command = False

        Return True

    End Function


    '----------------------------------------------------------------------------------
    ' Ricezione pacchetto dati Seriale
    '----------------------------------------------------------------------------------
    Private Sub ReceiveData()

        ' A connection state of 0 skips polling completely; any other value goes on to read the
        ' socket.
        If statoConnessione = 0 Then
            '' Timer connessione stoppato
            Exit Sub
        End If

        Try

            ' Receive is called only when Available reports bytes already buffered, so it returns
            ' at once instead of waiting for data.
            If senderSock(0).Available <> 0 Then

                ' ReceiveTimeout is in milliseconds, so 100000 allows up to 100 seconds, and it
                ' applies only if Receive has to block.
                senderSock(0).ReceiveTimeout = 100000

                ' At most 8192 bytes are taken per tick; a longer burst is read over several
                ' ticks.
                Dim byteReceive() As Byte = New Byte(8191) {}
                Dim result As Integer = senderSock(0).Receive(byteReceive)

                If result > 0 Then

                    ' ASCII decoding turns any byte above 127 into '?'.
                    Dim strappend As String = Encoding.ASCII.GetString(byteReceive, 0, result)

                    ' Fragments build up in the text control across ticks, so a message that
                    ' arrives in several pieces is joined before parsing.
                    m_hexEditReceive.AppendText(strappend)

                    ' The message counts as complete only when the buffer ends with LF. If a chunk
                    ' holds an LF followed by the start of the next message, nothing is parsed
                    ' yet, and both are passed to ParseData together once a later chunk ends with
                    ' LF.
                    If m_hexEditReceive.Text.EndsWith(Chr(10)) Then
                        ElaboraDato()
                    End If

                End If
            End If

        Catch ex As Exception
            '' Stampa su DEBUG.PRINT
            System.Diagnostics.Debug.Print(ex.ToString)
        End Try

    End Sub

    '----------------------------------------------------------------------------------
    ' Elabora dati
    '----------------------------------------------------------------------------------
    Private Sub ElaboraDato()

        '' timeout ricezione togli connessione ( se esiste )
        SerialTimeOut = 10

        ' Parse errors are caught and ignored, so a malformed message is still cleared below and
        ' cannot block the messages after it.
        Try
            ParseData(m_hexEditReceive.Text)
        Catch ex As Exception
        End Try

        ' cancella messaggio
        m_hexEditReceive.Text = ""
        ' Refresh repaints the emptied control right away.
        m_hexEditReceive.Refresh()

    End Sub


    '----------------------------------------------------------------------------------
    ' Completa campi non presenti
    '----------------------------------------------------------------------------------
    Private Function CompletaCampi(ByVal campi() As String, ByVal header As Integer) As String()
        ' Returns header + 12 items: the first header fields are copied as they are, then one slot
        ' per channel 0..11. An enabled channel takes the next packed value from campi, starting
        ' at index header, and a disabled one gets "". The enable mask is the decimal number in
        ' campi(5). For example, campi(5) = "5" gives binary "101", which is padded to
        ' "000000000101" and reversed, so channel 0 gets campi(header), channel 2 gets
        ' campi(header + 1), and all other channels are empty.
        Dim ch As Integer
        Dim abilita_temp As String
        Dim abilita As String = ""
        Dim str_temp() As Char
        Dim abilitato() As Char
        Dim i As Integer
        Dim gg As Integer
        Dim z As Integer
        Dim temp_campi_succ() As String
        Dim cont_ch As Integer

        ' 2 Bytes per 12 ch = 24
        ' ottieni flag abilitazione	e trasforma a binario
        abilita_temp = Convert.ToString(CInt(campi(5).Trim), 2)

        ' Adds 12 minus the digit count of leading zeros. A mask above 4095 has more than 12
        ' digits and gets no padding, and the reversal below then reads only its first 12
        ' characters.
        For ch = abilita_temp.ToCharArray.Length To 11
            abilita += "0"
        Next

        ' aggiungi abilitazione 
        abilita += abilita_temp

        ' inverti il dato
        str_temp = abilita.ToCharArray
        ' After the reversal, abilitato(i) holds bit i of the mask, least significant bit first.
        ReDim abilitato(11)

        ch = 11
        For i = 0 To 11
            abilitato(i) = str_temp(ch)
            ch = ch - 1
        Next

        ' An upper bound of header + 11 gives header + 12 elements, one per copied header field
        ' plus one per channel.
        ReDim temp_campi_succ(header + 11)
        gg = 0
        ' gg ends equal to header, so channel i is stored at index header + i.
        For z = 0 To header - 1
            temp_campi_succ(z) = campi(z)
            gg = gg + 1
        Next

        ' Aggiungi le soglie di ciascun canale
        cont_ch = 0
        ' cont_ch counts only enabled channels, so packed values are used in order. campi must
        ' hold at least header plus the number of set bits, or the read throws
        ' IndexOutOfRangeException.
        For i = 0 To 11
            If CStr(abilitato(i)) = "1" Then
                temp_campi_succ(i + gg) = campi(cont_ch + header)
                cont_ch = cont_ch + 1
            Else
                temp_campi_succ(i + gg) = ""
            End If

        Next

        Return temp_campi_succ

    End Function


    ''' <summary>
    ''' Stores a threshold for channel num of entry temp_net(ch); here ch is the entry index, not
    ''' the channel. When up is True the value goes to UpTh, otherwise to DwTh, and both cases set
    ''' fgTh. CDbl reads val with the current culture's number format and throws on text that is not
    ''' numeric. A num outside 0..11 matches no case and changes nothing.
    ''' </summary>
    Private Sub inserisci_SogliaAllarme_NET(ByRef temp_net() As struct_info_NET, ByVal ch As Integer, ByVal up As Boolean, ByVal num As Integer, ByVal val As String)

        If up Then

            Select Case num


                Case 0
                    temp_net(ch).ch0.fgTh = True
                    temp_net(ch).ch0.UpTh = CDbl(val)

                Case 1
                    temp_net(ch).ch1.fgTh = True
                    temp_net(ch).ch1.UpTh = CDbl(val)

                Case 2
                    temp_net(ch).ch2.fgTh = True
                    temp_net(ch).ch2.UpTh = CDbl(val)

                Case 3
                    temp_net(ch).ch3.fgTh = True
                    temp_net(ch).ch3.UpTh = CDbl(val)

                Case 4
                    temp_net(ch).ch4.fgTh = True
                    temp_net(ch).ch4.UpTh = CDbl(val)

                Case 5
                    temp_net(ch).ch5.fgTh = True
                    temp_net(ch).ch5.UpTh = CDbl(val)

                Case 6
                    temp_net(ch).ch6.fgTh = True
                    temp_net(ch).ch6.UpTh = CDbl(val)

                Case 7
                    temp_net(ch).ch7.fgTh = True
                    temp_net(ch).ch7.UpTh = CDbl(val)

                Case 8
                    temp_net(ch).ch8.fgTh = True
                    temp_net(ch).ch8.UpTh = CDbl(val)

                Case 9
                    temp_net(ch).ch9.fgTh = True
                    temp_net(ch).ch9.UpTh = CDbl(val)

                Case 10
                    temp_net(ch).ch10.fgTh = True
                    temp_net(ch).ch10.UpTh = CDbl(val)

                Case 11
                    temp_net(ch).ch11.fgTh = True
                    temp_net(ch).ch11.UpTh = CDbl(val)


            End Select

        Else

            ' Mirrors the branch above, but writes DwTh and leaves UpTh as it was.
            Select Case num


                Case 0
                    temp_net(ch).ch0.fgTh = True
                    temp_net(ch).ch0.DwTh = CDbl(val)

                Case 1
                    temp_net(ch).ch1.fgTh = True
                    temp_net(ch).ch1.DwTh = CDbl(val)

                Case 2
                    temp_net(ch).ch2.fgTh = True
                    temp_net(ch).ch2.DwTh = CDbl(val)

                Case 3
                    temp_net(ch).ch3.fgTh = True
                    temp_net(ch).ch3.DwTh = CDbl(val)

                Case 4
                    temp_net(ch).ch4.fgTh = True
                    temp_net(ch).ch4.DwTh = CDbl(val)

                Case 5
                    temp_net(ch).ch5.fgTh = True
                    temp_net(ch).ch5.DwTh = CDbl(val)

                Case 6
                    temp_net(ch).ch6.fgTh = True
                    temp_net(ch).ch6.DwTh = CDbl(val)

                Case 7
                    temp_net(ch).ch7.fgTh = True
                    temp_net(ch).ch7.DwTh = CDbl(val)

                Case 8
                    temp_net(ch).ch8.fgTh = True
                    temp_net(ch).ch8.DwTh = CDbl(val)

                Case 9
                    temp_net(ch).ch9.fgTh = True
                    temp_net(ch).ch9.DwTh = CDbl(val)

                Case 10
                    temp_net(ch).ch10.fgTh = True
                    temp_net(ch).ch10.DwTh = CDbl(val)

                Case 11
                    temp_net(ch).ch11.fgTh = True
                    temp_net(ch).ch11.DwTh = CDbl(val)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Stores a user code for one channel of entry indice and sets fgUserCode to mark the code as
    ''' present. Unlike the threshold helper, the channel arrives here as text.
    ''' </summary>
    Private Sub loadUserCodeMeasure(ByRef temp_net() As struct_info_NET, ByVal indice As Integer, ByVal canale As String, ByVal codice As String)
        ' canale is matched as exact text "0".."11". Forms such as "01" or " 1" match no case and are
        ' ignored.
        Select Case canale
            Case "0"
                temp_net(indice).ch0.fgUserCode = True
                temp_net(indice).ch0.UserCode = codice
            Case "1"
                temp_net(indice).ch1.fgUserCode = True
                temp_net(indice).ch1.UserCode = codice
            Case "2"
                temp_net(indice).ch2.fgUserCode = True
                temp_net(indice).ch2.UserCode = codice
            Case "3"
                temp_net(indice).ch3.fgUserCode = True
                temp_net(indice).ch3.UserCode = codice
            Case "4"
                temp_net(indice).ch4.fgUserCode = True
                temp_net(indice).ch4.UserCode = codice
            Case "5"
                temp_net(indice).ch5.fgUserCode = True
                temp_net(indice).ch5.UserCode = codice
            Case "6"
                temp_net(indice).ch6.fgUserCode = True
                temp_net(indice).ch6.UserCode = codice
            Case "7"
                temp_net(indice).ch7.fgUserCode = True
                temp_net(indice).ch7.UserCode = codice
            Case "8"
                temp_net(indice).ch8.fgUserCode = True
                temp_net(indice).ch8.UserCode = codice
            Case "9"
                temp_net(indice).ch9.fgUserCode = True
                temp_net(indice).ch9.UserCode = codice
            Case "10"
                temp_net(indice).ch10.fgUserCode = True
                temp_net(indice).ch10.UserCode = codice
            Case "11"
                temp_net(indice).ch11.fgUserCode = True
                temp_net(indice).ch11.UserCode = codice
        End Select
    End Sub



End Class
