' Two polled state machines send configuration commands to a device and record each step in the
' MySQL audit trail. Each method is driven by its own request flag: -1 only reports the method's
' state number through SetED_state, 0 queues a command prefixed by the current row's addrid in
' ListBox_SerCmd and moves to 1, 1 counts cntTimeOut down and drops back to 0 to resend, and 2 or
' 3 close the request with a success or failure message. Both methods use cntTimeOut, Label5, the
' dataset row itm and Info_Activity, whose old and new values stored when sending are reused when
' the answer is logged.
Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Advances the request that writes TextBox8B_12's text as a user code; each call runs one step
    ''' chosen by fg_req_ED_ch12_userCode.
    ''' </summary>
    Private Sub setED_ch12_userCode()
        ' State number this method reports through SetED_state when idle or when the request ends.
        Const stato As Integer = 54

        ' The method never sets the flag to 2 or 3 itself; it only reacts to those values once the
        ' flag holds them.
        Select Case fg_req_ED_ch12_userCode
            Case -1
                SetED_state = stato

            Case 0
                ' Starts the wait for an answer; case 1 counts this down.
                cntTimeOut = 3000
                fg_req_ED_ch12_userCode = 1
                Label5.Text = StringaTesto(2250)
                ' Queues the command, for example addrid 7 and text AB12 give "<7>Dm;11;AB12".
                ListBox_SerCmd.Items.Add("<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString() & ">" & "Dm;11;" & TextBox8B_12.Text)

                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Info_Activity.remark = Label5.Text
                Info_Activity.new_data = TextBox8B_12.Text
                ' The old value comes from the row's text_12 column and stays in Info_Activity so
                ' cases 2 and 3 can log it again.
                Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(itm).Item("text_12").ToString()
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 1
                ' Each call while waiting takes one from the counter; starting at 3000, the 2999th
                ' call leaves it at 1.
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                ' Returning to 0 makes the next call queue the same command again and write
                ' another audit entry.
                If cntTimeOut = 1 Then
                    fg_req_ED_ch12_userCode = 0
                End If

            Case 2 ' risposta corretta
                cntTimeOut = 3000
                SetED_state = stato
                fg_req_ED_ch12_userCode = -1
                Label5.Text = StringaTesto(2251)
                ' fg_new_command is raised on both success and failure.
                fg_new_command = True

                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Info_Activity.remark = Label5.Text
                ' old_data and new_data still hold what case 0 stored, so the success entry
                ' repeats the attempted change.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
            Case 3 ' risposta errata
                SetED_state = stato
                fg_req_ED_ch12_userCode = -1
                Label5.Text = StringaTesto(2252)
                fg_new_command = True

                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label8B.Text & "/" & Label8B_1.Text
                Info_Activity.remark = Label5.Text
                ' Copying old_data into new_data makes the failure entry show no change.
                Info_Activity.new_data = Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
        End Select
    End Sub

    ''' <summary>
    ''' Advances the request that sends hysteresis thresholds for up to twelve channels in one TH
    ''' command; each call runs one step chosen by fg_req_ED_soglia.
    ''' </summary>
    Private Sub setED_soglia()
        Const stato As Integer = 55 ' stato memorizzato
        Dim tmpRiga As String

        '--------------------------------------------------------------------------
        '       SetED_Soglia
        '--------------------------------------------------------------------------
        Select Case fg_req_ED_soglia

            Case -1
                SetED_state = stato

            Case 0 ' send command  
                fg_req_ED_soglia = 1
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3252)

                ' Both audit strings start empty so the separator checks below add ";" only
                ' between entries, never before the first.
                Info_Activity.new_data = ""
                Info_Activity.old_data = ""

                tmpRiga = ""

                ' Each selected channel N adds index N-1 and its NumericUpDown value to the
                ' command, and reads its old value from column chN-1_isteresi_soglia; channels are
                ' checked in order 1 to 12, so indexes stay ascending.
                If fg_req_ED_soglia_1 Then
                    ' For example channels 1 and 3 set to 5 and 7 give ";0;5;2;7".
                    tmpRiga = tmpRiga & ";" & "0;" & Convert.ToString(NumericUpDown_9B_S1.Value)
                    ' new_data collects "label=value" pairs, so the same two channels give
                    ' "<Label9B_1 text>=5;<Label9B_3 text>=7".
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_1.Text & "=" & NumericUpDown_9B_S1.Value.ToString()
                    Info_Activity.old_data &= Label9B_1.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch0_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_2 Then
                    tmpRiga = tmpRiga & ";" & "1;" & Convert.ToString(NumericUpDown_9B_S2.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_2.Text & "=" & NumericUpDown_9B_S2.Value.ToString()
                    Info_Activity.old_data &= Label9B_2.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch1_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_3 Then
                    tmpRiga = tmpRiga & ";" & "2;" & Convert.ToString(NumericUpDown_9B_S3.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_3.Text & "=" & NumericUpDown_9B_S3.Value.ToString()
                    Info_Activity.old_data &= Label9B_3.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch2_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_4 Then
                    tmpRiga = tmpRiga & ";" & "3;" & Convert.ToString(NumericUpDown_9B_S4.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_4.Text & "=" & NumericUpDown_9B_S4.Value.ToString()
                    Info_Activity.old_data &= Label9B_4.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch3_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_5 Then
                    tmpRiga = tmpRiga & ";" & "4;" & Convert.ToString(NumericUpDown_9B_S5.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_5.Text & "=" & NumericUpDown_9B_S5.Value.ToString()
                    Info_Activity.old_data &= Label9B_5.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch4_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_6 Then
                    tmpRiga = tmpRiga & ";" & "5;" & Convert.ToString(NumericUpDown_9B_S6.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_6.Text & "=" & NumericUpDown_9B_S6.Value.ToString()
                    Info_Activity.old_data &= Label9B_6.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch5_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_7 Then
                    tmpRiga = tmpRiga & ";" & "6;" & Convert.ToString(NumericUpDown_9B_S7.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_7.Text & "=" & NumericUpDown_9B_S7.Value.ToString()
                    Info_Activity.old_data &= Label9B_7.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch6_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_8 Then
                    tmpRiga = tmpRiga & ";" & "7;" & Convert.ToString(NumericUpDown_9B_S8.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_8.Text & "=" & NumericUpDown_9B_S8.Value.ToString()
                    Info_Activity.old_data &= Label9B_8.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch7_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_9 Then
                    tmpRiga = tmpRiga & ";" & "8;" & Convert.ToString(NumericUpDown_9B_S9.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_9.Text & "=" & NumericUpDown_9B_S9.Value.ToString()
                    Info_Activity.old_data &= Label9B_9.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch8_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_10 Then
                    tmpRiga = tmpRiga & ";" & "9;" & Convert.ToString(NumericUpDown_9B_S10.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_10.Text & "=" & NumericUpDown_9B_S10.Value.ToString()
                    Info_Activity.old_data &= Label9B_10.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch9_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_11 Then
                    tmpRiga = tmpRiga & ";" & "10;" & Convert.ToString(NumericUpDown_9B_S11.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_11.Text & "=" & NumericUpDown_9B_S11.Value.ToString()
                    Info_Activity.old_data &= Label9B_11.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch10_isteresi_soglia").ToString()
                End If
                If fg_req_ED_soglia_12 Then
                    tmpRiga = tmpRiga & ";" & "11;" & Convert.ToString(NumericUpDown_9B_S12.Value)
                    If Info_Activity.new_data <> "" Then
                        Info_Activity.new_data &= ";"
                    End If
                    If Info_Activity.old_data <> "" Then
                        Info_Activity.old_data &= ";"
                    End If
                    Info_Activity.new_data &= Label9B_12.Text & "=" & NumericUpDown_9B_S12.Value.ToString()
                    Info_Activity.old_data &= Label9B_12.Text & "=" & ds_infonet_server.Tables(0).Rows(itm).Item("ch11_isteresi_soglia").ToString()
                End If
                ' Channels 1 and 3 at 5 and 7 with addrid 7 give "<7>TH;0;5;2;7"; with no channel
                ' selected the command is just "<7>TH".
                ListBox_SerCmd.Items.Add("<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString() & ">" & "TH" & tmpRiga)

                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label9B.Text & "/" & Label9B_2T.Text
                Info_Activity.remark = Label5.Text
                ' An audit entry is written on every send, including each resend after a timeout.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 1
                ' The countdown matches setED_ch12_userCode: starting from 3000, the 2999th call
                ' in this state leaves 1.
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                If cntTimeOut = 1 Then
                    ' Back to 0, the next call rebuilds the command from the current flags and
                    ' controls, so edits made while waiting are sent.
                    fg_req_ED_soglia = 0
                End If

            Case 2 ' risposta corretta
                ' Resetting cntTimeOut here and in case 3 leaves it at 3000 for the next request.
                fg_req_ED_soglia = -1
                SetED_state = stato
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3253)
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label9B.Text & "/" & Label9B_2T.Text
                Info_Activity.remark = Label5.Text
                ' Uses old_data and new_data built in case 0, so the entry lists each changed
                ' channel.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
            Case 3 ' risposta errata
                fg_req_ED_soglia = -1
                SetED_state = stato
                cntTimeOut = 3000
                Label5.Text = StringaTesto(3254)
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label9B.Text & "/" & Label9B_2T.Text
                Info_Activity.remark = Label5.Text
                ' "-" replaces both values, so a failed request logs no channel values.
                Info_Activity.new_data = "-"
                Info_Activity.old_data = "-"
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

        End Select
    End Sub


End Class
