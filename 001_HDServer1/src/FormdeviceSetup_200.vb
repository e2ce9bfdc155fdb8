' Builds one device command that writes up to twelve scaled values taken from NumericUpDown4B_1A
' to NumericUpDown4B_12A for the device on row itm of ds_infonet_server, and follows it through a
' small state machine held in fg_req_ED_thd. Each call does one step: state 0 queues the command
' in ListBox_SerCmd and logs an audit row, state 1 counts down a timeout and falls back to 0 to
' resend, and states 2 and 3 close the request as success or error. The fields shared across calls
' are the state flag, cntTimeOut, the twelve per-entry flags and Info_Activity, which carries the
' old and new values from the request to its completion log.
Imports System.Windows.Forms
Imports DundasWinGauge
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports MetroFramework
Imports System.Runtime.InteropServices
Imports TcpComm

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be called repeatedly: each call acts only on the current value of fg_req_ED_thd and
    ''' leaves the next step to a later call.
    ''' </summary>
    Private Sub setED_MeasThd()
        Dim tmp2 As String = ""
        ' The value written to SetED_state on every path that ends the request, whether it ended
        ' normally, by error or was already finished.
        Dim Indice_Stato As Integer = 12

        ' Nothing in this method assigns 2 or 3, so without an outside change to fg_req_ED_thd the
        ' request keeps cycling between 0 and 1.
        Select Case fg_req_ED_thd
            Case (-1)       ' Richiesto comando = "fine"
                ' Idle after completion: each further call only sets SetED_state again and sends
                ' nothing.
                SetED_state = Indice_Stato

            Case (0)        ' richiesto comando scrittura variabile
                ' Moving to 1 straight away makes the next call wait instead of queueing a second
                ' copy of the command.
                fg_req_ED_thd = 1
                ' The wait budget is counted in calls made while in state 1, not in time units.
                cntTimeOut = 3000

                Label5.Text = Dizionario.StringaTesto(2229)
                ' Both strings start empty so that the checks below put ";" only between entries,
                ' never before the first one.
                Info_Activity.new_data = ""
                Info_Activity.old_data = ""

                Dim soglia As String = ""
                Dim Addr_Device As String
                Dim val As Integer

                ' All twelve blocks share one pattern: block N runs only if fg_req_ED_thd_N is
                ' set, writes index N-1 in the command and reads columns res_N and al_low_N.
                If (fg_req_ED_thd_1) Then
                    ' ^ binds tighter than *, so the value is the control's value times 10 to the
                    ' power res_1, and CInt then rounds it to an integer with ties going to the
                    ' even number. Example: res_1 "2" and control 1.25 give 125. A non-numeric
                    ' res_1 throws InvalidCastException, and a result outside the Int32 range
                    ' throws OverflowException.
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_1").ToString) * NumericUpDown4B_1A.Value)
                    ' Adds an index;value pair, so entries 1 and 3 set to 125 and 40 give
                    ' ";0;125;2;40".
                    soglia = soglia & ";0;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_1.Text & "=" & NumericUpDown4B_1A.Value.ToString
                    ' The audit's old side is al_low_1 from the table, formatted by Conver with
                    ' res_1. The new side is the control's unscaled value, so the audit records
                    ' readable values while the command carries the scaled integer.
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_1").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_1").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_1.Text & "=" & tmp2

                End If

                ' Same steps as entry 1, for entry 2 at index 1.
                If (fg_req_ED_thd_2) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_2").ToString) * NumericUpDown4B_2A.Value)
                    soglia = soglia & ";1;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_2.Text & "=" & NumericUpDown4B_2A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_2").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_2").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_2.Text & "=" & tmp2
                End If

                ' Entry 3 at index 2.
                If (fg_req_ED_thd_3) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_3").ToString) * NumericUpDown4B_3A.Value)
                    soglia = soglia & ";2;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_3.Text & "=" & NumericUpDown4B_3A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_3").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_3").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_3.Text & "=" & tmp2
                End If

                ' Entry 4 at index 3.
                If (fg_req_ED_thd_4) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_4").ToString) * NumericUpDown4B_4A.Value)
                    soglia = soglia & ";3;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_4.Text & "=" & NumericUpDown4B_4A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_4").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_4").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_4.Text & "=" & tmp2
                End If

                ' Entry 5 at index 4.
                If (fg_req_ED_thd_5) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_5").ToString) * NumericUpDown4B_5A.Value)
                    soglia = soglia & ";4;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_5.Text & "=" & NumericUpDown4B_5A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_5").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_5").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_5.Text & "=" & tmp2
                End If

                ' Entry 6 at index 5.
                If (fg_req_ED_thd_6) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_6").ToString) * NumericUpDown4B_6A.Value)
                    soglia = soglia & ";5;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_6.Text & "=" & NumericUpDown4B_6A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_6").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_6").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_6.Text & "=" & tmp2
                End If

                ' Entry 7 at index 6.
                If (fg_req_ED_thd_7) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_7").ToString) * NumericUpDown4B_7A.Value)
                    soglia = soglia & ";6;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_7.Text & "=" & NumericUpDown4B_7A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_7").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_7").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_7.Text & "=" & tmp2
                End If

                ' Entry 8 at index 7.
                If (fg_req_ED_thd_8) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_8").ToString) * NumericUpDown4B_8A.Value)
                    soglia = soglia & ";7;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_8.Text & "=" & NumericUpDown4B_8A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_8").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_8").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_8.Text & "=" & tmp2
                End If

                ' Entry 9 at index 8.
                If (fg_req_ED_thd_9) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_9").ToString) * NumericUpDown4B_9A.Value)
                    soglia = soglia & ";8;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_9.Text & "=" & NumericUpDown4B_9A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_9").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_9").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_9.Text & "=" & tmp2
                End If

                ' Entry 10 at index 9.
                If (fg_req_ED_thd_10) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_10").ToString) * NumericUpDown4B_10A.Value)
                    soglia = soglia & ";9;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_10.Text & "=" & NumericUpDown4B_10A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_10").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_10").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_10.Text & "=" & tmp2
                End If

                ' Entry 11 at index 10.
                If (fg_req_ED_thd_11) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_11").ToString) * NumericUpDown4B_11A.Value)
                    soglia = soglia & ";10;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_11.Text & "=" & NumericUpDown4B_11A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_11").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_11").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_11.Text & "=" & tmp2
                End If

                ' Entry 12 at index 11; the index is always one less than the control's number.
                If (fg_req_ED_thd_12) Then
                    val = CInt(10 ^ CInt(ds_infonet_server.Tables(0).Rows(itm).Item("res_12").ToString) * NumericUpDown4B_12A.Value)
                    soglia = soglia & ";11;" & val
                    If (Info_Activity.new_data <> "") Then
                        Info_Activity.new_data = Info_Activity.new_data & ";"
                    End If
                    If (Info_Activity.old_data <> "") Then
                        Info_Activity.old_data = Info_Activity.old_data & ";"
                    End If
                    Info_Activity.new_data = Info_Activity.new_data & Label4B_12.Text & "=" & NumericUpDown4B_12A.Value.ToString
                    tmp2 = Conver(CDbl(ds_infonet_server.Tables(0).Rows(itm).Item("al_low_12").ToString), ds_infonet_server.Tables(0).Rows(itm).Item("res_12").ToString)
                    Info_Activity.old_data = Info_Activity.old_data & Label4B_12.Text & "=" & tmp2
                End If
                ' With addrid 5 the command reads "<5>TD;0;125;2;40". If no entry flag is set, it
                ' is just "<5>TD" with no pairs.
                Addr_Device = "<" & ds_infonet_server.Tables(0).Rows(itm).Item("addrid").ToString & ">" & "TD" & soglia
                ' The command is only added to ListBox_SerCmd here; this method does not send it
                ' itself or check the reply.
                ListBox_SerCmd.Items.Add(Addr_Device)

                Info_Activity.dateActivity = Now()
                Info_Activity.category = Me.Text & "/" & Label4B.Text & "/" & Label4B_2T.Text
                Info_Activity.remark = Label5.Text
                ' Logs the request at once with the strings just built. They stay in
                ' Info_Activity, so the success case later logs the same old and new pair again.
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            Case (1)        ' richiesta in corso
                ' Counts down by one per call and stops at 0.
                If (cntTimeOut > 0) Then
                    cntTimeOut -= 1
                End If
                ' Starting from 3000, this is reached on the 2999th waiting call. Returning to 0
                ' rebuilds and requeues the command and writes another audit row on the next call,
                ' and case 0 resets the counter to 3000.
                If (cntTimeOut = 1) Then
                    fg_req_ED_thd = 0
                End If

            ' Normal end: becomes idle, restores the counter for the next request and logs
            ' completion with the text from entry 2230.
            Case (2)        ' termine regolare richiesta
                fg_req_ED_thd = -1
                SetED_state = Indice_Stato
                cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2230)
                Info_Activity.dateActivity = Now()
                Info_Activity.category = Me.Text & "/" & Label4B.Text & "/" & Label4B_2T.Text
                Info_Activity.remark = Label5.Text
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)

            ' Error end: the same steps as a normal end, but it logs the text from entry 2280 and
            ' replaces the values.
            Case (3)        ' termine per errore richiesta
                fg_req_ED_thd = -1
                SetED_state = Indice_Stato
                cntTimeOut = 3000
                Label5.Text = Dizionario.StringaTesto(2280)
                Info_Activity.dateActivity = Now
                Info_Activity.category = Me.Text & "/" & Label4B.Text & "/" & Label4B_2T.Text
                Info_Activity.remark = Label5.Text
                ' Overwrites the built strings so the error row does not record values as written.
                Info_Activity.new_data = "-"
                Info_Activity.old_data = "-"
                AddTo_AuditTrail_MySQL(Info_Activity.dateActivity, Info_Activity.computer, Info_USER.login, Info_Activity.category, Info_Activity.remark, Info_Activity.old_data, Info_Activity.new_data)


        End Select

    End Sub



End Class
