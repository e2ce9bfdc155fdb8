' Runs three polled steps of the device setup sequence. Each step is driven by its own request
' flag in Variabili: -1 means finished and sets SetED_state, 0 queues a command in ListBox_SerCmd
' and writes an audit row, 1 waits on cntTimeOut, 2 records success and 3 records an error. The
' first step sends the high alarm thresholds of up to twelve channels as one "TU" command. The
' other two send the user code text of channel index 0 and 1 as "Dm" commands. All three read row
' itm of ds_infonet_server table 0 and share Variabili.Info_Activity, whose old and new values
' written at send time are reused by the later cases. None of these methods sets its flag to 2 or
' 3 itself.
Imports HDLibrary
Imports MetroFramework
Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports Ionic.Zip

Partial Public Class FormDeviceSetup
    Inherits Form

    ''' <summary>
    ''' Sends the chosen high alarm thresholds. Every call runs one step of the flag state machine:
    ''' -1 sets state 19, 0 builds, sends and logs the command, 1 counts down to a resend, 2 handles
    ''' success and 3 handles a command error. It is meant to be called over and over until the flag
    ''' reaches -1.
    ''' </summary>
    Private Sub SetED_MeasThu()
        ' Holds the previous threshold of the channel being handled. Each enabled channel block
        ' overwrites it before use.
        Dim soglia_precedente As String

        ' Holds the integer sent for each channel. Each one is assigned only inside the block of
        ' its own channel flag.
        Dim thu_01 As String
        Dim thu_02 As String
        Dim thu_03 As String
        Dim thu_04 As String
        Dim thu_05 As String
        Dim thu_06 As String
        Dim thu_07 As String
        Dim thu_08 As String
        Dim thu_09 As String
        Dim thu_10 As String
        Dim thu_11 As String
        Dim thu_12 As String

        ' Collects ";index;value" pairs with a leading separator. For example, channels 1 and 3
        ' with res 1 and res 0 and values 12.5 and 3 give ";0;125;2;3".
        Dim thu_send As String

        Select Case Variabili.fg_req_ED_thu
            ' The step is finished, so the sequence moves on to state 19. Cases 2 and 3 already
            ' set state 19 before they set the flag to -1.
            Case -1
                Variabili.SetED_state = 19
            Case 0
                ' The flag is set to 1 before the command is built, so the next call waits and
                ' does not queue the command a second time.
                Variabili.fg_req_ED_thu = 1
                ' The wait lasts about 3000 calls of Case 1 before the command is sent again.
                Variabili.cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2231)

                ' Both audit strings are cleared so that the separator checks below start from an
                ' empty string.
                Variabili.Info_Activity.new_data = ""
                Variabili.Info_Activity.old_data = ""

                thu_send = ""

                ' Each channel block runs only when its fg_req_ED_thu_N flag is True. Channel N is
                ' sent with the index N-1, so the indexes run from 0 to 11.
                If Variabili.fg_req_ED_thu_1 = True Then
                    ' The device value is the shown value times 10 to the power res_1, rounded by
                    ' CInt. For example, res 2 and 1.25 give 125. A res that is not numeric, or a
                    ' product beyond the Int32 range, throws an exception here.
                    thu_01 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_1").ToString)) * CDbl(NumericUpDown4B_1B.Value)))
                    thu_send = thu_send & ";" & "0" & ";" & thu_01

                    ' A ";" is added only when something is already there, so the audit strings
                    ' have no leading separator, unlike thu_send.
                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    ' The new audit value is the decimal shown in the control, not the scaled
                    ' integer that is sent.
                    Variabili.Info_Activity.new_data += Label4B_1.Text & "=" & NumericUpDown4B_1B.Value.ToString
                    ' soglia_precedente holds the old threshold text, produced by Conver from the
                    ' stored al_high_1 and res_1.
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_1").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_1").ToString)
                    ' The old entry uses the same label as the new entry, so the Nth item of
                    ' old_data and of new_data describe the same channel.
                    Variabili.Info_Activity.old_data += Label4B_1.Text & "=" & soglia_precedente
                End If

                ' Channel 2 repeats the pattern of channel 1 with index 1, res_2 and al_high_2.
                If Variabili.fg_req_ED_thu_2 = True Then
                    thu_02 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_2").ToString)) * CDbl(NumericUpDown4B_2B.Value)))
                    thu_send = thu_send & ";" & "1" & ";" & thu_02

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_2.Text & "=" & NumericUpDown4B_2B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_2").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_2").ToString)
                    Variabili.Info_Activity.old_data += Label4B_2.Text & "=" & soglia_precedente
                End If

                ' Channel 3 is sent with index 2. The other channels follow the same mapping up to
                ' channel 12.
                If Variabili.fg_req_ED_thu_3 = True Then
                    thu_03 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_3").ToString)) * CDbl(NumericUpDown4B_3B.Value)))
                    thu_send = thu_send & ";" & "2" & ";" & thu_03

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_3.Text & "=" & NumericUpDown4B_3B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_3").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_3").ToString)
                    Variabili.Info_Activity.old_data += Label4B_3.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_4 = True Then
                    thu_04 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_4").ToString)) * CDbl(NumericUpDown4B_4B.Value)))
                    thu_send = thu_send & ";" & "3" & ";" & thu_04

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_4.Text & "=" & NumericUpDown4B_4B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_4").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_4").ToString)
                    Variabili.Info_Activity.old_data += Label4B_4.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_5 = True Then
                    thu_05 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_5").ToString)) * CDbl(NumericUpDown4B_5B.Value)))
                    thu_send = thu_send & ";" & "4" & ";" & thu_05

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_5.Text & "=" & NumericUpDown4B_5B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_5").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_5").ToString)
                    Variabili.Info_Activity.old_data += Label4B_5.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_6 = True Then
                    thu_06 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_6").ToString)) * CDbl(NumericUpDown4B_6B.Value)))
                    thu_send = thu_send & ";" & "5" & ";" & thu_06

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_6.Text & "=" & NumericUpDown4B_6B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_6").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_6").ToString)
                    Variabili.Info_Activity.old_data += Label4B_6.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_7 = True Then
                    thu_07 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_7").ToString)) * CDbl(NumericUpDown4B_7B.Value)))
                    thu_send = thu_send & ";" & "6" & ";" & thu_07

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_7.Text & "=" & NumericUpDown4B_7B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_7").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_7").ToString)
                    Variabili.Info_Activity.old_data += Label4B_7.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_8 = True Then
                    thu_08 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_8").ToString)) * CDbl(NumericUpDown4B_8B.Value)))
                    thu_send = thu_send & ";" & "7" & ";" & thu_08

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_8.Text & "=" & NumericUpDown4B_8B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_8").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_8").ToString)
                    Variabili.Info_Activity.old_data += Label4B_8.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_9 = True Then
                    thu_09 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_9").ToString)) * CDbl(NumericUpDown4B_9B.Value)))
                    thu_send = thu_send & ";" & "8" & ";" & thu_09

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_9.Text & "=" & NumericUpDown4B_9B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_9").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_9").ToString)
                    Variabili.Info_Activity.old_data += Label4B_9.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_10 = True Then
                    thu_10 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_10").ToString)) * CDbl(NumericUpDown4B_10B.Value)))
                    thu_send = thu_send & ";" & "9" & ";" & thu_10

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_10.Text & "=" & NumericUpDown4B_10B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_10").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_10").ToString)
                    Variabili.Info_Activity.old_data += Label4B_10.Text & "=" & soglia_precedente
                End If

                ' From channel 11 on the index has two digits ("10", "11"), so the command fields
                ' are not a fixed width.
                If Variabili.fg_req_ED_thu_11 = True Then
                    thu_11 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_11").ToString)) * CDbl(NumericUpDown4B_11B.Value)))
                    thu_send = thu_send & ";" & "10" & ";" & thu_11

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_11.Text & "=" & NumericUpDown4B_11B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_11").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_11").ToString)
                    Variabili.Info_Activity.old_data += Label4B_11.Text & "=" & soglia_precedente
                End If

                If Variabili.fg_req_ED_thu_12 = True Then
                    thu_12 = Convert.ToString(CInt(Math.Pow(10, CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_12").ToString)) * CDbl(NumericUpDown4B_12B.Value)))
                    thu_send = thu_send & ";" & "11" & ";" & thu_12

                    If Variabili.Info_Activity.new_data <> "" Then
                        Variabili.Info_Activity.new_data += ";"
                    End If
                    If Variabili.Info_Activity.old_data <> "" Then
                        Variabili.Info_Activity.old_data += ";"
                    End If

                    Variabili.Info_Activity.new_data += Label4B_12.Text & "=" & NumericUpDown4B_12B.Value.ToString
                    soglia_precedente = Conver(CDbl(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("al_high_12").ToString), Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("res_12").ToString)
                    Variabili.Info_Activity.old_data += Label4B_12.Text & "=" & soglia_precedente
                End If

                ' All selected channels go out in one line, "<addrid>TU" followed by the pairs. If
                ' no channel flag is set, thu_send stays empty and only "<addrid>TU" is queued.
                ListBox_SerCmd.Items.Add("<" & Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">" & "TU" & thu_send)

                ' The audit row records that the command was sent. old_data and new_data stay in
                ' Info_Activity so that Case 2 can log them again.
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label4B.Text & "/" & Label4B_3T.Text
                Variabili.Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 1
                ' The counter is decremented only while it is positive, so it cannot go below
                ' zero.
                If Variabili.cntTimeOut > 0 Then Variabili.cntTimeOut -= 1
                ' Starting from 3000, the counter reaches 1 after 2999 calls. The flag then
                ' returns to 0, and the next call rebuilds and resends the whole command, writes
                ' another audit row and sets the counter back to 3000.
                If Variabili.cntTimeOut = 1 Then Variabili.fg_req_ED_thu = 0
            Case 2
                ''''''''''''''''''''''''''''''''''' resetta tutte le richieste
                Variabili.fg_req_ED_thu = -1

                ' The next state is set here directly, so the sequence continues even before Case
                ' -1 runs.
                Variabili.SetED_state = 19
                ' The counter is reset so that the next step starts with a full wait.
                Variabili.cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2232)

                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label4B.Text & "/" & Label4B_3T.Text
                Variabili.Info_Activity.remark = Label5.Text
                ' The success row repeats the old and new values saved when the command was sent.
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
            Case 3
                ''''''''''''''''''''''''''''''''''' errore nel comando
                ''''''''''''''''''''''''''''''''''' resetta tutte le richieste
                Variabili.fg_req_ED_thu = -1

                ' After an error the sequence still moves on to state 19 and does not retry.
                Variabili.SetED_state = 19
                Variabili.cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2279)
                ' This error flag is set only by the threshold step. The user code steps below do
                ' not set it.
                Variabili.fg_modifyvalue_ED_error = True

                '''''''''''''''''''''''''''''' EVENT LOG '''''''''''''''''''''''''''''
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label4B.Text & "/" & Label4B_3T.Text
                Variabili.Info_Activity.remark = Label5.Text
                ' The error row logs "-" for both values, so the values saved at send time are
                ' replaced and are not repeated.
                Variabili.Info_Activity.new_data = "-"
                Variabili.Info_Activity.old_data = "-"
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the user code of channel index 0 using the same -1/0/1/2/3 flag states. Completion
    ''' moves the sequence to state 20.
    ''' </summary>
    Private Sub setED_ch01_userCode()
        Select Case Variabili.fg_req_ED_ch01_userCode
            Case -1
                Variabili.SetED_state = 20
            Case 0
                Variabili.fg_req_ED_ch01_userCode = 1

                ' The text box content is added after "Dm;0;" exactly as typed, with no scaling or
                ' conversion.
                ListBox_SerCmd.Items.Add("<" & Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">" & "Dm;0;" & TextBox8B_01.Text)

                ' Here the counter is set after the command is queued. Both happen within the same
                ' call, so the order has no effect on the wait.
                Variabili.cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2250)

                ' These empty values are replaced a few lines below before any use.
                Variabili.Info_Activity.new_data = ""
                Variabili.Info_Activity.old_data = ""

                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text

                ''''''''''''''''''''''' vecchio valore
                Variabili.Info_Activity.new_data = TextBox8B_01.Text
                ' The old value is the text_1 column of the loaded row, not a value read back from
                ' the device.
                Variabili.Info_Activity.old_data = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("text_1").ToString

                ''''''''''''''''''''''''''''''''''' AUDIT TRAIL: comando inviato
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 1
                If Variabili.cntTimeOut > 0 Then Variabili.cntTimeOut -= 1
                ' When the countdown runs out, Case 0 runs again. It queues "Dm" a second time and
                ' writes another send audit row.
                If Variabili.cntTimeOut = 1 Then Variabili.fg_req_ED_ch01_userCode = 0
            Case 2
                ''''''''''''''''''''''''''''''''''' resetta tutte le richieste
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 20
                Variabili.fg_req_ED_ch01_userCode = -1

                Label5.Text = Dizionario.StringaTesto(2251)
                ' fg_new_command is set after success and after error alike. The threshold step
                ' does not set it.
                Variabili.fg_new_command = True

                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
            Case 3
                ''''''''''''''''''''''''''''''''''' comando errato
                Variabili.SetED_state = 20
                Variabili.fg_req_ED_ch01_userCode = -1

                Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True

                ''''''''''''''''''''''''''''''''''''' EVENT LOG
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text
                ''''''''''''''''''''''''''''''''''' in caso di errore oppure mancata risposta lascia il vecchio valore
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select
    End Sub

    ''' <summary>
    ''' Sends the user code of channel index 1. It has the same structure as the channel index 0
    ''' step but uses TextBox8B_02, column text_2 and next state 21.
    ''' </summary>
    Private Sub setED_ch02_userCode()
        Select Case Variabili.fg_req_ED_ch02_userCode
            Case -1
                Variabili.SetED_state = 21
            Case 0
                Variabili.fg_req_ED_ch02_userCode = 1

                ' The fixed index 1 after "Dm" selects the second channel. The text is added
                ' unchanged.
                ListBox_SerCmd.Items.Add("<" & Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">" & "Dm;1;" & TextBox8B_02.Text)

                Variabili.cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2250)

                Variabili.Info_Activity.new_data = ""
                Variabili.Info_Activity.old_data = ""

                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text

                ''''''''''''''''''''''' vecchio valore
                Variabili.Info_Activity.new_data = TextBox8B_02.Text
                ' The old value comes from the text_2 column of the loaded row.
                Variabili.Info_Activity.old_data = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("text_2").ToString

                ''''''''''''''''''''''''''''''''''' AUDIT TRAIL: comando inviato
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 1
                If Variabili.cntTimeOut > 0 Then Variabili.cntTimeOut -= 1
                ' When the counter reaches 1, the flag is set back to 0 so the command is queued
                ' and logged again on the next call.
                If Variabili.cntTimeOut = 1 Then Variabili.fg_req_ED_ch02_userCode = 0
            Case 2
                ''''''''''''''''''''''''''''''''''' resetta tutte le richieste
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 21
                Variabili.fg_req_ED_ch02_userCode = -1

                Label5.Text = Dizionario.StringaTesto(2251)
                ' The success path sets fg_new_command and the flag -1 together, so the sequence
                ' then stays in state 21.
                Variabili.fg_new_command = True

                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
            Case 3
                ''''''''''''''''''''''''''''''''''' comando errato
                Variabili.SetED_state = 21
                Variabili.fg_req_ED_ch02_userCode = -1

                Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True

                ''''''''''''''''''''''''''''''''''''' EVENT LOG
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Variabili.Info_Activity.remark = Label5.Text
                ''''''''''''''''''''''''''''''''''' in caso di errore oppure mancata risposta lascia il vecchio valore
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select
    End Sub

End Class
