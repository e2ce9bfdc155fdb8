' Implements part of the device setup apply sequence as small state machines that are called
' repeatedly, along with the form handlers that start them. Editing a field resets that setting's
' request flag to 0 and enables Apply. Button_Apply_Click then starts the sequence by setting
' SetED_state to 0 and fg_new_command, and it does so only when SetED_state is -1 and any password
' check has passed. setED_isteresi and setED_CMD_B_x each switch on their own flag: 0 queues a
' text command in ListBox_SerCmd, 1 waits on the shared cntTimeOut and falls back to 0 to resend,
' 2 and 3 end the step, and -1 holds SetED_state at the step's number. Both read the selected
' device from ds_infonet_server.Tables(0).Rows(itm), and setED_isteresi re-arms fg_CMD_B_x to 0
' whenever it ends.
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Office2010.Word.DrawingShape
Imports MySql.Data.MySqlClient

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One step of the sequence, which sends the per-channel hysteresis delay settings and records
    ''' an audit entry. The flag moves 0 → 1 here, and this method never sets 2 or 3 itself.
    ''' </summary>
    Private Sub setED_isteresi()
        ' SetED_state value this step writes when it ends or sits idle; setED_CMD_B_x uses 98 the
        ' same way.
        Dim ST_ED As Integer = 56
        Dim txt_cmd As String

        Select Case fg_req_ED_isteresi
            ' Idle or finished: keeps SetED_state at 56 and arms fg_CMD_B_x at 0, so
            ' setED_CMD_B_x's Case 0 will queue its Bx command when that step runs.
            Case -1
                SetED_state = ST_ED
                fg_CMD_B_x = 0
            Case 0
                ' Moved to 1 before anything is queued, so the next call waits for a reply instead
                ' of sending a second command.
                fg_req_ED_isteresi = 1
                ' Timeout budget counted in calls of Case 1, not in time units: starting at 3000,
                ' it reaches 1 after 2999 waiting calls.
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3255)
                ' Cleared so the separator checks below add no leading ";" before the first
                ' changed channel.
                Info_Activity.new_data = ""
                Info_Activity.old_data = ""
                txt_cmd = ""
                If fg_req_ED_isteresi_1 Then
                    ' SelectedIndex is sent as the channel's value, so the combo item order
                    ' defines the code the device receives. With no selection, -1 is sent.
                    ' Each flagged channel appends ";<channel 0-11>;<index>". Example: channels 1
                    ' and 3 flagged with indices 2 and 5 give ";0;2;2;5", queued as
                    ' "<addrid>Td;0;2;2;5". With no flag set, only "Td" is queued.
                    txt_cmd = txt_cmd + ";0;" + Convert.ToString(ComboBox_9B_I1.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        ' A separator is added only when something is already present, giving
                        ' "label=value" pairs such as "A=x;B=y".
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_1.Text + "=" + ComboBox_9B_I1.Text
                    ' The old value is the stored database field turned into a number through CDec
                    ' and then CInt, which rounds halves to even, before alarm_delay turns it into
                    ' text. An empty or DBNull field makes CDec throw.
                    Info_Activity.old_data += Label9B_1.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch0_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_2 Then
                    txt_cmd = txt_cmd + ";1;" + Convert.ToString(ComboBox_9B_I2.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_2.Text + "=" + ComboBox_9B_I2.Text
                    Info_Activity.old_data += Label9B_2.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch1_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_3 Then
                    txt_cmd = txt_cmd + ";2;" + Convert.ToString(ComboBox_9B_I3.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_3.Text + "=" + ComboBox_9B_I3.Text
                    Info_Activity.old_data += Label9B_3.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch2_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_4 Then
                    txt_cmd = txt_cmd + ";3;" + Convert.ToString(ComboBox_9B_I4.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_4.Text + "=" + ComboBox_9B_I4.Text
                    Info_Activity.old_data += Label9B_4.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch3_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_5 Then
                    txt_cmd = txt_cmd + ";4;" + Convert.ToString(ComboBox_9B_I5.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_5.Text + "=" + ComboBox_9B_I5.Text
                    Info_Activity.old_data += Label9B_5.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch4_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_6 Then
                    txt_cmd = txt_cmd + ";5;" + Convert.ToString(ComboBox_9B_I6.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_6.Text + "=" + ComboBox_9B_I6.Text
                    Info_Activity.old_data += Label9B_6.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch5_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_7 Then
                    txt_cmd = txt_cmd + ";6;" + Convert.ToString(ComboBox_9B_I7.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_7.Text + "=" + ComboBox_9B_I7.Text
                    Info_Activity.old_data += Label9B_7.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch6_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_8 Then
                    txt_cmd = txt_cmd + ";7;" + Convert.ToString(ComboBox_9B_I8.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_8.Text + "=" + ComboBox_9B_I8.Text
                    Info_Activity.old_data += Label9B_8.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch7_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_9 Then
                    txt_cmd = txt_cmd + ";8;" + Convert.ToString(ComboBox_9B_I9.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_9.Text + "=" + ComboBox_9B_I9.Text
                    Info_Activity.old_data += Label9B_9.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch8_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_10 Then
                    txt_cmd = txt_cmd + ";9;" + Convert.ToString(ComboBox_9B_I10.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_10.Text + "=" + ComboBox_9B_I10.Text
                    Info_Activity.old_data += Label9B_10.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch9_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_11 Then
                    txt_cmd = txt_cmd + ";10;" + Convert.ToString(ComboBox_9B_I11.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_11.Text + "=" + ComboBox_9B_I11.Text
                    Info_Activity.old_data += Label9B_11.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch10_isteresi_temporale").ToString)))
                End If
                If fg_req_ED_isteresi_12 Then
                    txt_cmd = txt_cmd + ";11;" + Convert.ToString(ComboBox_9B_I12.SelectedIndex)
                    '---------------------------------------------
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data += ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data += ";"
                    End If
                    Info_Activity.new_data += Label9B_12.Text + "=" + ComboBox_9B_I12.Text
                    Info_Activity.old_data += Label9B_12.Text + "=" + alarm_delay(CInt(CDec(ds_infonet_server.Tables(0).Rows(itm).Item("ch11_isteresi_temporale").ToString)))
                End If
                '------------------------send
                ListBox_SerCmd.Items.Add("<" + ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString + ">" + "Td" + txt_cmd)
                '---------------------------------------------
                '---------------------------------------------
                Info_Activity.dateActivity = Now()
                ' Audit category is the form caption followed by the two group labels, separated
                ' by "/".
                Info_Activity.category = Text + "/" + Label9B.Text + "/" + Label9B_3T.Text
                Info_Activity.remark = Label5.Text
                ' Written when the command is queued, before any reply. A timeout returns to Case
                ' 0 and runs this whole block again, so each resend adds another audit row and
                ' queues another command.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                '---------------------------------------------
            Case 1
                ' Example: with cntTimeOut at 3000, the 2999th call in this state brings it to 1.
                ' It is never left at 0 by the wait, because the check fires at 1.
                If cntTimeOut > 0 Then cntTimeOut -= 1
                If cntTimeOut = 1 Then
                    ' Falls back to Case 0, which rebuilds the command from the current combo
                    ' selections and resends it.
                    fg_req_ED_isteresi = 0    'timer scaduto
                End If
            Case 2    'errore in risposta
                ' Set to -1, so the next call runs Case -1 and repeats the same SetED_state and
                ' fg_CMD_B_x assignments.
                fg_req_ED_isteresi = -1
                SetED_state = ST_ED
                fg_CMD_B_x = 0
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3256)
                '---------------------------------------------
                Info_Activity.dateActivity = Now()
                Info_Activity.category = Text + "/" + Label9B.Text + "/" + Label9B_3T.Text
                Info_Activity.remark = Label5.Text
                ' Logs the old_data and new_data pairs built in Case 0, with the error text from
                ' Label5 as the remark.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                '---------------------------------------------
            Case 3
                ' Ends the step the same way as Case 2, but with message 3257 and no value pairs.
                fg_req_ED_isteresi = -1
                fg_CMD_B_x = 0
                SetED_state = ST_ED
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3257)
                '---------------------------------------------
                Info_Activity.dateActivity = Now()
                Info_Activity.category = Text + "/" + Label9B.Text + "/" + Label9B_3T.Text
                Info_Activity.remark = Label5.Text
                ' "-" replaces both value lists, so this audit row carries no channel data.
                Info_Activity.new_data = "-"
                Info_Activity.old_data = "-"
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                '---------------------------------------------
        End Select
    End Sub

    ''' <summary>
    ''' Sequence step that queues a single Bx command for the selected device. It uses the same 0/1
    ''' send-and-wait pattern as setED_isteresi, and its flag is armed by that method's Case -1.
    ''' </summary>
    Private Sub setED_CMD_B_x()
        ' SetED_state value written when this step ends or sits idle.
        Dim ST_ED As Integer = 98

        Select Case fg_CMD_B_x
            Case -1
                SetED_state = ST_ED
            Case 0
                cntTimeOut = 3000
                fg_CMD_B_x = 1
                ' Sent to address 000, with the selected device's addrid as the argument instead
                ' of as the address. varclientB_x is set to 0 while the command is outstanding.
                ListBox_SerCmd.Items.Add("<000>" + "Bx;" + ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString)
                varclientB_x = 0
            Case 1
                ' Same countdown as setED_isteresi: when cntTimeOut reaches 1, the flag returns to
                ' 0 and the Bx command is queued again.
                If cntTimeOut > 0 Then cntTimeOut -= 1
                If cntTimeOut = 1 Then
                    fg_CMD_B_x = 0
                End If
            Case 2      'fine
                ' Finish: sets the flag to -1 so later calls only hold SetED_state, and sets
                ' varclientB_x to -1 and fg_new_command to True.
                cntTimeOut = 3000
                SetED_state = ST_ED
                fg_CMD_B_x = -1

                fg_new_command = True
                varclientB_x = -1
            Case 3      'errore
                ' Same exit as Case 2, except cntTimeOut keeps whatever value it had.
                SetED_state = ST_ED
                fg_CMD_B_x = -1
                fg_new_command = True
                varclientB_x = -1

        End Select
    End Sub

    ''' <summary>
    ''' Marks the user code as changed and arms its request flag at 0, so the next Apply sends it.
    ''' </summary>
    Private Sub TextBox2B_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2B_1.TextChanged
        ' Skipped while fg_load_setupED is set, so filling the form with loaded values does not
        ' count as a user edit.
        If fg_load_setupED Then Exit Sub
        fg_req_ED_user_code = 0

        PictureBox2B_2.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox2B_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2B_2.TextChanged
        If fg_load_setupED Then Exit Sub
        ' Same pattern for the group field: arms fg_req_ED_group and shows the PictureBox2B_3
        ' marker.
        fg_req_ED_group = 0
        PictureBox2B_3.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    '----------------------------------------------------------------------------
    Private Sub Button_Reload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reload.Click
        If fg_load_setupED Then Exit Sub
        ' A sequence is running whenever SetED_state is not -1, and a reload at that point is
        ' refused with a warning.
        If SetED_state <> -1 Then
            MessageBox.Show(StringaTesto(2713), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor is set before Reload_all runs.
        Reload_all()
    End Sub

    ''' <summary>
    ''' Starts the apply sequence once it is idle and any required password has been confirmed.
    ''' </summary>
    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        If SetED_state <> -1 Then
            MessageBox.Show(StringaTesto(2713), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3)
            Exit Sub
        End If
        If fg_CFR21_part11 Then
            ' Preset to -2 before the dialog opens, so closing the dialog without a verdict counts
            ' as a cancel. Only 0 continues, and any other value is treated as a wrong password.
            fg_verify_Password = -2
            My.Forms.Form_Request_Password.ShowDialog()
            Select Case fg_verify_Password
                Case -2
                    Exit Sub        'utente ha annullato
                Case 0          'password ok
                Case Else       'password errata
                    MessageBox.Show(StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
            End Select
        End If
        '-------------------------------------------
        Button_Apply.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Arms the password command step at 0 so it sends on its first run.
        fg_CMD_PW = 0

        ' SetED_state 0 is the first step of the sequence. Both guards in this file wait for it to
        ' return to -1.
        SetED_state = 0
        fg_new_command = True

    End Sub
    '----------------------------------------------------------------------------
    Private Sub ComboBox3B_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3B_1.SelectedIndexChanged
        ' Shows how long the flash log would last at the chosen logging interval, and marks the
        ' interval as changed.
        If fg_load_setupED Then Exit Sub
        Label3B_3.Text = StringaTesto(2269) + " "
        Label3B_3.Text += Flash_memory_capacity.ToString
        Label3B_3.Text += " " + StringaTesto(2272)
        Label3B_3.Text += vbCrLf
        new_RF_Log_time = ComboBox3B_1.SelectedIndex
        ' Total time is seconds per sample times the number of samples in flash. Example: 60 s ×
        ' 10000 = 600000 s, which is shown as 6 days 22:40:00. Both values are Integer, so a
        ' product above Integer.MaxValue raises OverflowException.
        Dim totsec As Integer = table_RFTime_sec(new_RF_Log_time)
        totsec = totsec * Flash_memory_capacity
        ' Adding the time to Now and subtracting Now again turns the seconds into a TimeSpan,
        ' which gives Days, Hours, Minutes and Seconds.
        Dim FinalTime As DateTime = Now().AddSeconds(totsec)
        Dim diffResult As TimeSpan = FinalTime.Subtract(Now())
        Dim txtP As String

        txtP = ""
        ' Text 2270 is used only when the count is exactly one day. Text 2271 covers all other
        ' counts, including zero.
        If diffResult.Days = 1 Then
            txtP = StringaTesto(2270)
        Else
            txtP = StringaTesto(2271)
        End If
        Label3B_3.Text += diffResult.Days & " " & txtP & " " & String.Format("{0:00}", diffResult.Hours) & ":" & String.Format("{0:00}", diffResult.Minutes) & ":" & String.Format("{0:00}", diffResult.Seconds)

        ' Arms the logging interval request at 0, so the next Apply sends the index stored in
        ' new_RF_Log_time.
        fg_req_ED_rf_log_interval = 0
        PictureBox3B_1.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True

    End Sub
End Class
