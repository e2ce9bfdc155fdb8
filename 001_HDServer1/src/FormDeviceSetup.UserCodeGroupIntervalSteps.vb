' Drives, one step per call, the exchanges that change a device's user code, group name, RF log
' interval and measurement interval, and also turns scaled numbers into text. Each step method
' reads its own request flag: 0 queues a command string on ListBox_SerCmd and logs an audit entry,
' 1 counts cntTimeOut down and re-arms the request when it runs out, and the higher values close
' the exchange with a status text in Label5 and a final audit entry. The target device is
' ds_infonet_server.Tables(0).Rows(itm): its addrid addresses the command and its stored column
' gives the audit's old value. All steps share cntTimeOut, SetED_state, Label5 and Info_Activity,
' so two exchanges running at once would mix their counters and audit data.
Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One step of the user-code change; the idle branch and both closing branches set SetED_state
    ''' to 6, while the send and wait branches leave it untouched.
    ''' </summary>
    Private Sub SetED_UserCode()
        Dim num_states As Integer = 6

        ' Here the flag only moves 0 to 1, 1 back to 0 on timeout, and 2 or 3 to -1; it reaches 2
        ' or 3 only by assignment outside this method.
        Select Case (fg_req_ED_user_code)
            Case -1   ' no richiesta
                SetED_state = num_states

            Case 0
                ' Setting the flag to 1 at once makes the next call wait instead of sending again,
                ' and each attempt restarts the count at 3000 calls.
                fg_req_ED_user_code = 1 : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2204)
                ' Queues the command text "<addrid>D3;newcode"; for example, addrid 12 and code
                ' ABC give "<12>D3;ABC".
                ListBox_SerCmd.Items.Add("<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">D3;" & TextBox2B_1.Text)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_2.Text
                Info_Activity.remark = Label5.Text
                ' The old and new values stay in Info_Activity so that the closing branch can log
                ' the same pair.
                Info_Activity.old_data = ds_infonet_server.Tables(0).Rows(itm).Item("usercode").ToString
                Info_Activity.new_data = TextBox2B_1.Text
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 1  ' attesa risposta
                ' Worked example: from 3000 the counter reaches 1 on the 2999th waiting call, the
                ' flag drops to 0, and the next call re-sends the command, logs the request again
                ' and restarts the count, so each timeout adds another audit entry.
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                If cntTimeOut = 1 Then
                    fg_req_ED_user_code = 0
                End If

            Case 2  ' risposta ricevuta
                ' Returning the flag to -1 makes later calls take the idle branch.
                fg_req_ED_user_code = -1
                SetED_state = num_states
                cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2205)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_2.Text
                Info_Activity.remark = Label5.Text
                ' old_data and new_data are not reassigned here, so this entry repeats the pair
                ' logged with the request.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 3
                fg_req_ED_user_code = -1
                SetED_state = num_states
                cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2252)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_2.Text
                Info_Activity.remark = Label5.Text
                ' Copying old_data over new_data records that the value stays as it was in this
                ' outcome.
                Info_Activity.new_data = Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

        End Select

    End Sub

    ''' <summary>
    ''' Same flag protocol as SetED_UserCode, applied to the group name with state number 7 and
    ''' command D6.
    ''' </summary>
    Private Sub setED_Group()
        Dim num_state As Integer = 7

        Select Case fg_req_ED_group
            Case -1   ' non richiesto
                SetED_state = num_state

            Case 0  ' do richiesta
                fg_req_ED_group = 1 : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2206)
                ' The old and new group names are kept in the shared fields oldgroup and newgroup
                ' as well as in Info_Activity.
                oldgroup = ds_infonet_server.Tables(0).Rows(itm).Item("groupname").ToString
                newgroup = TextBox2B_2.Text
                ' For example, addrid 12 and group Lab queue "<12>D6;Lab".
                ListBox_SerCmd.Items.Add("<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">D6;" & newgroup)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_3.Text
                Info_Activity.remark = Label5.Text
                Info_Activity.old_data = oldgroup
                Info_Activity.new_data = newgroup
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 1  ' attesa risposta
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                If cntTimeOut = 1 Then
                    fg_req_ED_group = 0
                End If

            Case 2  ' risposta ricevuta
                fg_req_ED_group = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2207)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_3.Text
                Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 3
                fg_req_ED_group = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2268)

                'Tracciatura memoria Audit Trail
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label2B.Text & "/" & Label2B_3.Text
                Info_Activity.remark = Label5.Text
                ' As in SetED_UserCode, this outcome logs the old group as the new value.
                Info_Activity.new_data = Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

        End Select
    End Sub

    ''' <summary>
    ''' RF log interval step with state number 8; its closing branches are 3, 4 and 5, and it skips
    ''' the device when the value is unchanged.
    ''' </summary>
    Private Sub setED_RfLogTime()
        Dim num_state As Integer = 8

        Select Case fg_req_ED_rf_log_interval
            Case -1
                SetED_state = num_state

            Case 0 ' do richiesta
                fg_req_ED_rf_log_interval = 1 : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2212)
                ' The stored rf_log_time is read as text, passed through CDbl and compared with
                ' new_RF_Log_time; a non-numeric cell makes CDbl throw InvalidCastException.
                If new_RF_Log_time <> CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("rf_log_time").ToString) Then
                    ' The command here is addr_AP followed by "MT;addrid;value", without the angle
                    ' brackets used by the other steps; for example, addrid 12 and value 3 add
                    ' "MT;12;3" after addr_AP.
                    ListBox_SerCmd.Items.Add(addr_AP & "MT;" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ";" & (new_RF_Log_time).ToString)
                    Info_Activity.dateActivity = Now
                    Info_Activity.remark = Label5.Text
                    ' table_RFTime is indexed by the interval value, so the audit stores the
                    ' trimmed table texts rather than the raw numbers; category is not set here,
                    ' so the entry keeps whatever category Info_Activity last held.
                    Info_Activity.old_data = table_RFTime(CInt(ds_infonet_server.Tables(0).Rows(itm).Item("rf_log_time").ToString)).Trim
                    Info_Activity.new_data = table_RFTime(new_RF_Log_time).Trim
                    AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)
                Else
                    ' An unchanged value sends nothing and jumps straight to 5, so the next call
                    ' closes the step without waiting for a timeout.
                    fg_req_ED_rf_log_interval = 5
                End If

            Case 1  ' attesa risposta
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                If cntTimeOut = 1 Then
                    fg_req_ED_rf_log_interval = 0
                End If

            Case 3
                fg_req_ED_rf_log_interval = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2214)
                ' Branches 3 and 4 raise fg_modifyvalue_ED_error; branch 5 leaves it as it is.
                fg_modifyvalue_ED_error = True
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 4
                fg_req_ED_rf_log_interval = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2278)
                fg_modifyvalue_ED_error = True
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                ' This outcome logs the old interval text as the new value.
                Info_Activity.new_data = Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 5 ' caso di non variazione del valore
                fg_req_ED_rf_log_interval = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2213)
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                ' On the unchanged path, case 0 did not set old_data or new_data, so this entry
                ' carries the values left by earlier steps.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

        End Select
    End Sub

    ''' <summary>
    ''' Measurement interval step with state number 11; unlike setED_RfLogTime, it sends the command
    ''' even when the value is unchanged.
    ''' </summary>
    Private Sub setED_MeasTime()
        Dim num_state As Integer = 11

        Select Case fg_req_ED_meas_interval
            Case -1
                SetED_state = num_state

            Case 0 ' do richiesta
                fg_req_ED_meas_interval = 1 : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2215)
                ' The combo's SelectedIndex is zero-padded to three digits; for example, index 7
                ' with addrid 12 gives "<12>LT;007".
                ListBox_SerCmd.Items.Add("<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">LT;" & String.Format("{0:000}", ComboBox3B_2.SelectedIndex))
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                ' The same table_RFTime turns both the stored meas_time and the combo index into
                ' audit text, so both are read as indexes into one table.
                Info_Activity.old_data = table_RFTime(CInt(ds_infonet_server.Tables(0).Rows(itm).Item("meas_time").ToString)).Trim
                Info_Activity.new_data = table_RFTime(ComboBox3B_2.SelectedIndex).Trim
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 1  ' attesa risposta
                If cntTimeOut > 0 Then cntTimeOut = cntTimeOut - 1
                If cntTimeOut = 1 Then
                    fg_req_ED_meas_interval = 0
                End If

            Case 2
                fg_req_ED_meas_interval = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2216)
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case 3
                fg_req_ED_meas_interval = -1
                SetED_state = num_state : cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2273)
                Info_Activity.dateActivity = Now
                Info_Activity.remark = Label5.Text
                Info_Activity.new_data = Info_Activity.old_data
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

        End Select
    End Sub

    ''' <summary>
    ''' Divides num by ten raised to res and returns the result as text formatted in the current
    ''' culture. Because ^ binds tighter than /, 10 ^ CInt(res) is computed first: num 1234 with res
    ''' "2" gives 1234 / 100, or "12.34". A res of "0" returns num as it is, "-1" multiplies it to
    ''' 12340, and CInt rounds "2.6" to 3 but throws InvalidCastException on non-numeric text.
    ''' </summary>
    Private Function Conver(ByVal num As Double, ByVal res As String) As String
        num = num / 10 ^ CInt(res)
        Return num.ToString
    End Function

End Class
