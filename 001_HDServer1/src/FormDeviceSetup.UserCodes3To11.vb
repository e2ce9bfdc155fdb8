' Runs nine copies of one request cycle, one copy for each of channels 3 through 11. Each copy
' moves forward one step per call and keeps its step in its own Variabili.fg_req_ED_chNN_userCode
' flag. At 0 it queues a text command on ListBox_SerCmd, built from the selected row's addrid and
' the channel's TextBox8B_NN value, and writes an audit row. At 1 it counts down
' Variabili.cntTimeOut and returns to 0 to resend. At 2 or 3 it shows a result, writes an audit
' row, raises fg_new_command and sets the flag back to -1. The copies share cntTimeOut and
' Info_Activity, so two copies at step 1 at the same time would count down one counter and
' overwrite each other's audit values.
Imports MySql.Data.MySqlClient

Imports System
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.ComponentModel

Imports DundasWinGauge
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Net.Sockets

Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Advances the channel-3 request by one step per call. The countdown only moves when the
    ''' method is called, so the wait is measured in calls, not in time. The method changes only
    ''' shared Variabili fields, Label5, the command list and the audit table, and it returns
    ''' nothing.
    ''' </summary>
    Private Sub setED_ch03_userCode()

        ' The flag values handled are -1, 0, 1, 2 and 3, and any other value falls through the
        ' Select with no effect. None of these methods ever sets the flag to 2 or 3, so success or
        ' failure is written into the flag from outside, and it only takes effect on the next call
        ' here.
        Select Case Variabili.fg_req_ED_ch03_userCode
            Case -1 'disabilito richiesta
                ' While idle, the method only stores 22 in SetED_state, so repeated idle calls
                ' change nothing else. Success and failure store the same 22, so after a request
                ' ends the state value matches the idle one.
                Variabili.SetED_state = 22
            Case 0 'Inizio Trattamento Richiesta
                ' Arms the shared counter before the flag moves to 1, so the first call in the
                ' waiting step counts down from 3000.
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch03_userCode = 1
                ' The queued text is the addrid of row itm inside angle brackets, then "Dm;", the
                ' fixed index 2, a semicolon and the text box value. For example, addrid 5 and
                ' text 1234 give "<5>Dm;2;1234". In every method here the index is one less than
                ' the channel number.
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "2" + ";" + Me.TextBox8B_03.Text)
                ' Label5 must be set before remark is filled, because the audit remark copies the
                ' label text rather than reading the dictionary entry again.
                Me.Label5.Text = Dizionario.StringaTesto(2250)
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                ' The category joins the form title and the two Label8B captions with slashes, so
                ' every audit row from these methods carries the same path and differs only in
                ' remark and data.
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' new_data and old_data go into the shared Info_Activity here and are not
                ' rewritten on success, so the success row later reuses this pair.
                Variabili.Info_Activity.new_data = TextBox8B_03.Text
                ' The earlier value comes from column text_3 of the same row itm that supplied
                ' addrid. A DBNull in that column becomes an empty string through ToString.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_3").ToString()
                ' A start row is written on every entry to this step, including each resend after
                ' a timeout. A request that times out twice before it finishes therefore leaves
                ' three start rows.
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 1 '"In attesa di risposta"

                ' The guard stops the counter from going below 0 if the waiting step is ever
                ' entered with the counter already at 0.
                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                ' The resend fires at 1, not at 0. Counting down from 3000, the 2999th waiting
                ' call brings the counter to 1 and sets the flag to 0. The next call then queues
                ' the command again and rearms the counter, so on this path the counter never
                ' reaches 0.
                If Variabili.cntTimeOut = 1 Then
                    Variabili.fg_req_ED_ch03_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                ' Rearming here leaves the shared counter at 3000 for the next request of any
                ' channel, although the start step rearms it in any case.
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 22
                ' Returning to -1 ends the request. From now on only the idle branch runs until
                ' something outside sets the flag to 0 again.
                Variabili.fg_req_ED_ch03_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                ' fg_new_command is raised only when a request closes, on success or failure, and
                ' never on start or on a timeout resend.
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' Because old_data and new_data are not assigned in this step, this row records
                ' the pair stored at start, unless another channel's start step has overwritten
                ' Info_Activity in the meantime.
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                ' Failure leaves cntTimeOut as it is. It matters again only when a start step
                ' rearms it.
                Variabili.SetED_state = 22
                Variabili.fg_req_ED_ch03_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' Copying old_data into new_data gives the failure row the earlier value on both
                ' sides, so the row records no change of value.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 4. It uses command index 3, column text_4, text box TextBox8B_04 and
    ''' the state value 23, which is stored while idle and on both endings.
    ''' </summary>
    Private Sub setED_ch04_userCode()

        ' Only this channel's own flag is read, but the countdown and audit fields it uses are the
        ' same shared ones as the other channels.
        Select Case Variabili.fg_req_ED_ch04_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 23
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch04_userCode = 1
                ' For channel 4 the index is 3, so addrid 5 and text 77 give "<5>Dm;3;77".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "3" + ";" + Me.TextBox8B_04.Text)
                Me.Label5.Text = Dizionario.StringaTesto(2250)
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_04.Text
                ' The earlier value is read from text_4 at the time the request starts. If the row
                ' changes while the request is waiting, the success row still shows the value read
                ' here.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_4").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                ' Reaching 1 sends the flag back to 0, so the next call resends the command with
                ' whatever TextBox8B_04 holds at that moment, which may differ from the first
                ' send.
                If Variabili.cntTimeOut = 1 Then
                    Variabili.fg_req_ED_ch04_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 23
                ' The flag must be set to -1 here. If it were left at 2, every later call would
                ' write another success row and raise fg_new_command again.
                Variabili.fg_req_ED_ch04_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 23
                Variabili.fg_req_ED_ch04_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' The failure row reuses old_data from the start step, so if another channel
                ' started in the meantime, this row carries that channel's earlier value.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 5: command index 4, column text_5, text box TextBox8B_05 and state
    ''' value 24.
    ''' </summary>
    Private Sub setED_ch05_userCode()

        Select Case Variabili.fg_req_ED_ch05_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 24
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch05_userCode = 1
                ' With index 4, addrid 12 and text 900 give "<12>Dm;4;900". The text box value is
                ' added as typed, with no check, so an empty box sends a command that ends in a
                ' bare semicolon.
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "4" + ";" + Me.TextBox8B_05.Text)
                Me.Label5.Text = Dizionario.StringaTesto(2250)
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_05.Text
                ' old_data is captured after new_data, but both are set before the audit call,
                ' which is all the order has to respect.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_5").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                ' With 3000 as the starting value, a resend happens about every 2999 waiting calls
                ' for as long as no result arrives. There is no retry limit, so the cycle repeats
                ' indefinitely.
                If Variabili.cntTimeOut = 1 Then
                    Variabili.fg_req_ED_ch05_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 24
                ' The success step stores 24 in SetED_state before it clears the flag. Both are
                ' plain assignments, so their order only matters to code running between them.
                Variabili.fg_req_ED_ch05_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 24
                Variabili.fg_req_ED_ch05_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' Setting new_data equal to old_data also changes the shared Info_Activity, so a
                ' later row that does not assign new_data will carry this earlier value.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 6: command index 5, column text_6, text box TextBox8B_06 and state
    ''' value 25.
    ''' </summary>
    Private Sub setED_ch06_userCode()

        Select Case Variabili.fg_req_ED_ch06_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 25
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch06_userCode = 1
                ' Here Label5 is set before the command is queued. The order does not matter to
                ' the queue, only to the remark that copies the label below.
                Me.Label5.Text = Dizionario.StringaTesto(2250)

                ' With index 5, addrid 3 and text 42 give "<3>Dm;5;42".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "5" + ";" + Me.TextBox8B_06.Text)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_06.Text
                ' Column text_6 holds the earlier value for this channel. The column name and the
                ' text box suffix both follow the channel number.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_6").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                ' A resend only happens through this test. If other code sets cntTimeOut to 0
                ' while this channel waits, the guard above stops the countdown at 0, and the flag
                ' stays at 1 until the outside result arrives.
                If Variabili.cntTimeOut = 1 Then
                    Variabili.fg_req_ED_ch06_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                ' The state value 25 is the same as the idle value, so code that reads SetED_state
                ' cannot tell a finished request from an idle one by that value alone.
                Variabili.SetED_state = 25
                Variabili.fg_req_ED_ch06_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 25
                Variabili.fg_req_ED_ch06_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' The failure row records the earlier value as both old and new.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 7: command index 6, column text_7, text box TextBox8B_07 and state
    ''' value 26.
    ''' </summary>
    Private Sub setED_ch07_userCode()

        Select Case Variabili.fg_req_ED_ch07_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 26
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch07_userCode = 1
                ' With index 6, addrid 8 and text 5 give "<8>Dm;6;5". The command is queued before
                ' Label5 changes, which does not affect the audit remark.
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "6" + ";" + Me.TextBox8B_07.Text)
                Me.Label5.Text = Dizionario.StringaTesto(2250)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_07.Text
                ' The earlier value is taken from text_7 of row itm. If itm changes between calls,
                ' the start step reads a different row.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_7").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                ' The counter is shared with the other channels, so a start step on another
                ' channel resets it to 3000 and lengthens this channel's wait.
                If Variabili.cntTimeOut = 1 Then
                    Variabili.fg_req_ED_ch07_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                Variabili.SetED_state = 26
                ' Clearing the flag to -1 stops any further success handling for channel 7 until
                ' the flag is set to 0 again from outside.
                Variabili.fg_req_ED_ch07_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 26
                Variabili.fg_req_ED_ch07_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                'LOG activity
                Variabili.fg_new_command = True
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 8: command index 7, column text_8, text box TextBox8B_08 and state
    ''' value 27.
    ''' </summary>
    Private Sub setED_ch08_userCode()

        Select Case Variabili.fg_req_ED_ch08_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 27
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch08_userCode = 1
                Me.Label5.Text = Dizionario.StringaTesto(2250)
                ' With index 7, addrid 20 and text 0 give "<20>Dm;7;0".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "7" + ";" + Me.TextBox8B_08.Text)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_08.Text
                ' As in the other channels, the row at itm must exist in Tables(0). Both the
                ' addrid and text_8 reads index it directly.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_8").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                If Variabili.cntTimeOut = 1 Then
                    ' After this reset, the next call takes the start branch again, which writes
                    ' another start row with the same remark and a fresh timestamp.
                    Variabili.fg_req_ED_ch08_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                ' On success the counter is rearmed and 27 is stored, in the same order as the
                ' other channels.
                Variabili.SetED_state = 27
                Variabili.fg_req_ED_ch08_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 27
                Variabili.fg_req_ED_ch08_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' The failure row shows old_data on both sides.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 9: command index 8, column text_9, text box TextBox8B_09 and state
    ''' value 28.
    ''' </summary>
    Private Sub setED_ch09_userCode()

        Select Case Variabili.fg_req_ED_ch09_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 28
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch09_userCode = 1

                Me.Label5.Text = Dizionario.StringaTesto(2250)
                ' With index 8, addrid 1 and text 250 give "<1>Dm;8;250".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "8" + ";" + Me.TextBox8B_09.Text)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_09.Text
                ' text_9 supplies the earlier value recorded in the start row and reused by the
                ' success row.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_9").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                If Variabili.cntTimeOut = 1 Then
                    ' The flag goes back to 0, which means another send and another start row on
                    ' the next call, not a failure ending.
                    Variabili.fg_req_ED_ch09_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                ' Success stores 28, the same value the idle branch keeps storing.
                Variabili.SetED_state = 28
                Variabili.fg_req_ED_ch09_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 28
                Variabili.fg_req_ED_ch09_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' On failure, both data fields of the row hold the value read from text_9 at
                ' start.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub



    ''' <summary>
    ''' Same cycle for channel 10: command index 9, column text_10, text box TextBox8B_10 and state
    ''' value 29.
    ''' </summary>
    Private Sub setED_ch10_userCode()

        Select Case Variabili.fg_req_ED_ch10_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 29
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch10_userCode = 1

                Me.Label5.Text = Dizionario.StringaTesto(2250)
                ' With index 9, addrid 4 and text 31 give "<4>Dm;9;31".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "9" + ";" + Me.TextBox8B_10.Text)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_10.Text
                ' The column name text_10 has two digits, matching the text box suffix 10.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_10").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                If Variabili.cntTimeOut = 1 Then
                    ' When the counter reaches 1, the request restarts from the start step.
                    Variabili.fg_req_ED_ch10_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                ' The success step stores 29 and clears the flag in the same call.
                Variabili.SetED_state = 29
                Variabili.fg_req_ED_ch10_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 29
                Variabili.fg_req_ED_ch10_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' The failure row records the earlier text_10 value on both sides.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


    ''' <summary>
    ''' Same cycle for channel 11: command index 10, column text_11, text box TextBox8B_11 and state
    ''' value 30, the highest state value among these methods.
    ''' </summary>
    Private Sub setED_ch11_userCode()

        Select Case Variabili.fg_req_ED_ch11_userCode
            Case -1 'disabilito richiesta
                Variabili.SetED_state = 30
            Case 0 'Inizio Trattamento Richiesta
                Variabili.cntTimeOut = 3000
                Variabili.fg_req_ED_ch11_userCode = 1

                Me.Label5.Text = Dizionario.StringaTesto(2250)
                ' The index is the string "10", so the command becomes two characters longer than
                ' for the single-digit channels. For example, addrid 4 and text 31 give
                ' "<4>Dm;10;31".
                ListBox_SerCmd.Items.Add("<" + Variabili.ds_infonet_server.Tables(0).Rows(Me.itm).Item("addrid").ToString() + ">Dm;" + "10" + ";" + Me.TextBox8B_11.Text)

                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                Variabili.Info_Activity.new_data = TextBox8B_11.Text
                ' text_11 holds the earlier value that is reused in the success and failure rows.
                Variabili.Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(Me.itm).Item("text_11").ToString()
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)


            Case 1 '"In attesa di risposta"

                If Variabili.cntTimeOut > 0 Then
                    Variabili.cntTimeOut -= 1
                End If
                If Variabili.cntTimeOut = 1 Then
                    ' Resetting the flag to 0 causes a resend and a new start row on the next
                    ' call.
                    Variabili.fg_req_ED_ch11_userCode = 0 '"STAND BY"
                End If
            Case 2 '"Richiesta completata con successo"
                Variabili.cntTimeOut = 3000
                ' The success step stores 30, the idle value for this channel.
                Variabili.SetED_state = 30
                Variabili.fg_req_ED_ch11_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2251)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)

            Case 3 '"Richiesta terminata senza successo
                Variabili.SetED_state = 30
                Variabili.fg_req_ED_ch11_userCode = -1 '"DISABILITATO"
                Me.Label5.Text = Dizionario.StringaTesto(2252)
                Variabili.fg_new_command = True
                'LOG activity
                Variabili.Info_Activity.dateActivity = Now
                Variabili.Info_Activity.category = Me.Text + "/" + Me.Label8B.Text + "/" + Me.Label8B_1.Text
                Variabili.Info_Activity.remark = Me.Label5.Text
                ' The failure row carries the earlier value in both data fields.
                Variabili.Info_Activity.new_data = Variabili.Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Variabili.Info_Activity.dateActivity, Variabili.Info_Activity.computer, Variabili.Info_USER.login, Variabili.Info_Activity.category, Variabili.Info_Activity.remark, Variabili.Info_Activity.old_data, Variabili.Info_Activity.new_data)
        End Select


    End Sub


End Class
