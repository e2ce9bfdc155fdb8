' Builds and tears down the setup window for the device referenced by selectedDevice. The
' constructor fills captions from Dizionario.StringaTesto, resets shared command and request flags
' through Init_flag and Init_fg_cmd, finds the device's row in ds_infonet_server, fills combos and
' spinner ranges, then starts TimerImpostaED and calls Seleziona(2) and AggiornaCampi while
' fg_load_setupED is still True. The closing handler reads the shared SetED_state and
' fg_modifyvalue_ED to decide whether to ask the user; choosing to save keeps the window open by
' setting fg_CMD_PW and SetED_state to 0 and cancelling the close. Only a close that passes both
' checks disposes the sender sockets, stops the read timer and resets the connection flags.
Partial Public Class FormDeviceSetup
    Inherits Form

    ''' <summary>
    ''' Index of the ds_infonet_server Tables(0) row for this device, used for the window title; it
    ''' stays 0 when no row's instrsn matches selectedDevice.Tag, so the first row is used in that
    ''' case.
    ''' </summary>
    Private itm As Integer = 0
    Private oldgroup As String = ""
    Private newgroup As String = ""

    Public Sub New()

        InitializeComponent()

        ' -1 is the value the FormClosing handler treats as nothing in progress, so a new window
        ' starts without the pending-operation warning.
        SetED_state = -1
        ' Stays True for the whole construction and is cleared only on the last line, after
        ' Seleziona and AggiornaCampi have run.
        fg_load_setupED = True
        Me.Cursor = Cursors.WaitCursor

        Me.Button_Reload.Text = Dizionario.StringaTesto(1543)
        Me.Button_Apply.Text = Dizionario.StringaTesto(73)
        Me.Bt_exit.Text = Dizionario.StringaTesto(1007)
        ' Apply starts disabled; the closing handler also disables it when it starts sending
        ' changes.
        Me.Button_Apply.Enabled = False

        Me.Label4.Text = ""
        Me.Label5.Text = ""
        Me.PictureBox_OFF_line.Visible = False
        Me.PictureBox_ON_line.Visible = False
        Me.Command1.Text = ""
        Me.Command2.Text = ""

        ' Hides every indicator image and clears the per-channel flags, then sets the command
        ' flags to their idle values, so the window starts from a known state before any field is
        ' filled.
        Call Init_flag()
        Call Init_fg_cmd()

        ' Set again after the two resets, keeping the load flag True for the rest of construction.
        fg_load_setupED = True

        Dim versione As String
        Dim numVersione As Integer
        Dim parti() As String
        Dim partiTrattino() As String

        ' Linear search in which the first matching row wins. If the table is empty, the title
        ' line below throws because row itm does not exist.
        For h As Integer = 0 To ds_infonet_server.Tables(0).Rows.Count - 1
            If ds_infonet_server.Tables(0).Rows(h)("instrsn").ToString() = selectedDevice.Tag.ToString() Then
                itm = h
                Exit For
            End If
        Next

        statoConnessione = 0

        ' The version is a fixed "1.0" here, so the branch below always takes the dotted form.
        versione = "1.0"
        numVersione = 0
        ' A suffix after '-' is dropped before splitting on '.', so "1.9-rc" is parsed as "1.9".
        If versione.Contains("-") Then
            partiTrattino = versione.Split(New Char() {"-"c})
            parti = partiTrattino(0).Split(New Char() {"."c})
        Else
            parti = versione.Split(New Char() {"."c})
        End If
        ' The value is major*1000 + minor: "1.0" gives 1*1000+0 = 1000, and "1.9" gives 1009. A
        ' string with no '.' leaves parti with one element, and parti(1) would then throw.
        numVersione = Convert.ToInt32(parti(0)) * 1000
        numVersione = numVersione + Convert.ToInt32(parti(1))

        ' With numVersione at 1000, the Else branch runs and the 9A controls are enabled; only a
        ' major of 0 with a minor below 109 would disable them.
        If numVersione < 109 Then
            Me.Panel9A.Enabled = False
            Me.PictureBox9A.Enabled = False
            Me.Label9A.Enabled = False
        Else
            Me.Panel9A.Enabled = True
            Me.PictureBox9A.Enabled = True
            Me.Label9A.Enabled = True
        End If

        ' Panel8B_1 is pinned just below the top of its parent and made visible from the start.
        Me.Panel8B_1.Location = New Point(0, 33)
        Me.Panel8B_1.Visible = True

        fg_req_ED_buzzer_test = -1

        ' The title joins caption 2084 with the serial number from the row found above.
        Me.Text = Dizionario.StringaTesto(2084) + ": " + ds_infonet_server.Tables(0).Rows(itm)("instrsn").ToString()

        ' Setting equal minimum and maximum sizes prevents the user from resizing the window.
        Me.ClientSize = New Size(713, 565)
        Me.MaximumSize = New Size(713, 565)
        Me.MinimumSize = New Size(713, 565)

        ' All four B panels share one location and overlap, so only their visibility decides which
        ' one is seen.
        Me.Panel2B.Location = New Point(182, 9)
        Me.Panel4B.Location = New Point(182, 9)
        Me.Panel8B.Location = New Point(182, 9)
        Me.Panel9B.Location = New Point(182, 9)

        ' The 10 ms timer is started now, but a Windows Forms timer raises Tick only once the
        ' message loop runs, which is after this constructor returns.
        Me.TimerImpostaED.Interval = 10
        Me.TimerImpostaED.Enabled = True
        Me.TimerImpostaED.Start()

        Me.Label2A.Text = Dizionario.StringaTesto(2086)
        Me.Label4A.Text = Dizionario.StringaTesto(1685)
        Me.Label8A.Text = Dizionario.StringaTesto(2085)
        Me.Label9A.Text = Dizionario.StringaTesto(3251)

        Me.Label2B.Text = Dizionario.StringaTesto(2086)
        Me.Label2B_2.Text = Dizionario.StringaTesto(1651)
        Me.Label2B_3.Text = Dizionario.StringaTesto(1650)

        Me.Label3B_3.Text = Dizionario.StringaTesto(2269)
        Me.Label3B_1.Text = Dizionario.StringaTesto(1670)
        Me.Label3B_2.Text = Dizionario.StringaTesto(1671)
        ' Both combos take their items directly from the shared tables table_RFTime and
        ' table_Logging.
        Me.ComboBox3B_1.DataSource = table_RFTime
        Me.ComboBox3B_2.DataSource = table_Logging

        Me.Label4B.Text = Dizionario.StringaTesto(1685)
        Me.Label4B_1T.Text = ""
        Me.Label4B_2T.Text = Dizionario.StringaTesto(1660)
        Me.Label4B_3T.Text = Dizionario.StringaTesto(1661)

        Me.Label9B.Text = Dizionario.StringaTesto(3251)
        Me.Label9B_1T.Text = ""
        Me.Label9B_2T.Text = Dizionario.StringaTesto(3249)
        Me.Label9B_3T.Text = Dizionario.StringaTesto(3250)

        ' Clearing first means each of the twelve combos holds exactly the alarm_delay list in the
        ' same order, so item index i means alarm_delay(i) in every combo.
        Me.ComboBox_9B_I1.Items.Clear()
        Me.ComboBox_9B_I2.Items.Clear()
        Me.ComboBox_9B_I3.Items.Clear()
        Me.ComboBox_9B_I4.Items.Clear()
        Me.ComboBox_9B_I5.Items.Clear()
        Me.ComboBox_9B_I6.Items.Clear()
        Me.ComboBox_9B_I7.Items.Clear()
        Me.ComboBox_9B_I8.Items.Clear()
        Me.ComboBox_9B_I9.Items.Clear()
        Me.ComboBox_9B_I10.Items.Clear()
        Me.ComboBox_9B_I11.Items.Clear()
        Me.ComboBox_9B_I12.Items.Clear()

        ' One pass over alarm_delay adds the same entry to all twelve combos, keeping their
        ' indexes aligned.
        For i As Integer = 0 To alarm_delay.Length - 1
            Me.ComboBox_9B_I1.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I2.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I3.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I4.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I5.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I6.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I7.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I8.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I9.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I10.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I11.Items.Add(alarm_delay(i))
            Me.ComboBox_9B_I12.Items.Add(alarm_delay(i))
        Next

        Me.Label8B.Text = Dizionario.StringaTesto(2085)
        Me.Label8B_1.Text = Dizionario.StringaTesto(2201)
        Me.LabelCh.Text = Dizionario.StringaTesto(2145)
        Me.LabelM.Text = Dizionario.StringaTesto(2146)
        Me.LabelR.Text = Dizionario.StringaTesto(2200)
        Me.LabelUM.Text = Dizionario.StringaTesto(2199)

        ' Rows 1–12 of the measure, resolution and unit columns start blank; only rows 13 and 14
        ' get fixed texts here.
        Me.LabelM_01.Text = ""
        Me.LabelM_02.Text = ""
        Me.LabelM_03.Text = ""
        Me.LabelM_04.Text = ""
        Me.LabelM_05.Text = ""
        Me.LabelM_06.Text = ""
        Me.LabelM_07.Text = ""
        Me.LabelM_08.Text = ""
        Me.LabelM_09.Text = ""
        Me.LabelM_10.Text = ""
        Me.LabelM_11.Text = ""
        Me.LabelM_12.Text = ""
        ' Row 13 is shown with resolution 1 in dBm and row 14 with resolution 0.1 in %, as set in
        ' the following blocks.
        Me.LabelM_13.Text = Dizionario.StringaTesto(2806)
        Me.LabelM_14.Text = Dizionario.StringaTesto(2807)

        Me.LabelR_01.Text = ""
        Me.LabelR_02.Text = ""
        Me.LabelR_03.Text = ""
        Me.LabelR_04.Text = ""
        Me.LabelR_05.Text = ""
        Me.LabelR_06.Text = ""
        Me.LabelR_07.Text = ""
        Me.LabelR_08.Text = ""
        Me.LabelR_09.Text = ""
        Me.LabelR_10.Text = ""
        Me.LabelR_11.Text = ""
        Me.LabelR_12.Text = ""
        Me.LabelR_13.Text = "1"
        Me.LabelR_14.Text = "0.1"

        Me.LabelUM_01.Text = ""
        Me.LabelUM_02.Text = ""
        Me.LabelUM_03.Text = ""
        Me.LabelUM_04.Text = ""
        Me.LabelUM_05.Text = ""
        Me.LabelUM_06.Text = ""
        Me.LabelUM_07.Text = ""
        Me.LabelUM_08.Text = ""
        Me.LabelUM_09.Text = ""
        Me.LabelUM_10.Text = ""
        Me.LabelUM_11.Text = ""
        Me.LabelUM_12.Text = ""
        Me.LabelUM_13.Text = "dBm"
        Me.LabelUM_14.Text = "%"

        ' Each of the 24 spinners (A and B for channels 1–12) gets symmetric bounds of
        ' ±2,147,483,650, slightly wider than the Int32 range of −2,147,483,648 to 2,147,483,647.
        Me.NumericUpDown4B_1A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_1B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_2A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_2B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_3A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_3B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_4A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_4B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_5A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_5B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_6A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_6B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_7A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_7B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_8A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_8B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_9A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_9B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_10A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_10B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_11A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_11B.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_12A.Maximum = New Decimal(2147483650L)
        Me.NumericUpDown4B_12B.Maximum = New Decimal(2147483650L)

        Me.NumericUpDown4B_1A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_1B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_2A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_2B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_3A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_3B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_4A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_4B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_5A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_5B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_6A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_6B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_7A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_7B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_8A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_8B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_9A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_9B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_10A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_10B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_11A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_11B.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_12A.Minimum = New Decimal(-2147483650L)
        Me.NumericUpDown4B_12B.Minimum = New Decimal(-2147483650L)

        ' Both calls run while fg_load_setupED is still True; the flag is cleared only after they
        ' return.
        Call Seleziona(2)
        Call AggiornaCampi()

        Me.Cursor = Cursors.Default
        fg_load_setupED = False

    End Sub

    ''' <summary>
    ''' Sets the command and per-field request flags to -1. fg_CMD_P1 is set to 0 instead, and
    ''' fg_modifyvalue_ED is set to False, so the closing handler sees no unsaved edits.
    ''' </summary>
    Private Sub Init_fg_cmd()

        ' fg_CMD_P1 is the one command flag here reset to 0 rather than -1.
        fg_CMD_P1 = 0
        ' SetED_state is reset here as well as in the constructor, so any caller of this method
        ' also clears the close warning condition.
        SetED_state = -1
        fg_modifyvalue_ED = False

        fg_CMD_g_2 = -1
        fg_CMD_PW = -1
        fg_req_ED_user_code = -1
        fg_req_ED_group = -1
        fg_req_ED_rf_log_interval = -1
        fg_req_ED_meas_interval = -1
        fg_req_ED_thd = -1
        fg_req_ED_thu = -1
        fg_req_ED_ch01_userCode = -1
        fg_req_ED_ch02_userCode = -1
        fg_req_ED_ch03_userCode = -1
        fg_req_ED_ch04_userCode = -1
        fg_req_ED_ch05_userCode = -1
        fg_req_ED_ch06_userCode = -1
        fg_req_ED_ch07_userCode = -1
        fg_req_ED_ch08_userCode = -1
        fg_req_ED_ch09_userCode = -1
        fg_req_ED_ch10_userCode = -1
        fg_req_ED_ch11_userCode = -1
        fg_req_ED_ch12_userCode = -1
        fg_req_ED_soglia = -1
        fg_req_ED_isteresi = -1
        fg_CMD_B_x = -1
        fg_CMD_DG_sC = -1

    End Sub

    Private Sub Init_flag()

        Me.PictureBox2B_2.Visible = False
        Me.PictureBox2B_3.Visible = False

        Me.PictureBox3B_1.Visible = False
        Me.PictureBox3B_2.Visible = False

        Me.PictureBox4B_1D.Visible = False
        Me.PictureBox4B_2D.Visible = False
        Me.PictureBox4B_3D.Visible = False
        Me.PictureBox4B_4D.Visible = False
        Me.PictureBox4B_5D.Visible = False
        Me.PictureBox4B_6D.Visible = False
        Me.PictureBox4B_7D.Visible = False
        Me.PictureBox4B_8D.Visible = False
        Me.PictureBox4B_9D.Visible = False
        Me.PictureBox4B_10D.Visible = False
        Me.PictureBox4B_11D.Visible = False
        Me.PictureBox4B_12D.Visible = False
        Me.PictureBox4B_1U.Visible = False
        Me.PictureBox4B_2U.Visible = False
        Me.PictureBox4B_3U.Visible = False
        Me.PictureBox4B_4U.Visible = False
        Me.PictureBox4B_5U.Visible = False
        Me.PictureBox4B_6U.Visible = False
        Me.PictureBox4B_7U.Visible = False
        Me.PictureBox4B_8U.Visible = False
        Me.PictureBox4B_9U.Visible = False
        Me.PictureBox4B_10U.Visible = False
        Me.PictureBox4B_11U.Visible = False
        Me.PictureBox4B_12U.Visible = False

        Me.PictureBox8B_01.Visible = False
        Me.PictureBox8B_02.Visible = False
        Me.PictureBox8B_03.Visible = False
        Me.PictureBox8B_04.Visible = False
        Me.PictureBox8B_05.Visible = False
        Me.PictureBox8B_06.Visible = False
        Me.PictureBox8B_07.Visible = False
        Me.PictureBox8B_08.Visible = False
        Me.PictureBox8B_09.Visible = False
        Me.PictureBox8B_10.Visible = False
        Me.PictureBox8B_11.Visible = False
        Me.PictureBox8B_12.Visible = False

        Me.PictureBox9B_S1.Visible = False
        Me.PictureBox9B_S2.Visible = False
        Me.PictureBox9B_S3.Visible = False
        Me.PictureBox9B_S4.Visible = False
        Me.PictureBox9B_S5.Visible = False
        Me.PictureBox9B_S6.Visible = False
        Me.PictureBox9B_S7.Visible = False
        Me.PictureBox9B_S8.Visible = False
        Me.PictureBox9B_S9.Visible = False
        Me.PictureBox9B_S10.Visible = False
        Me.PictureBox9B_S11.Visible = False
        Me.PictureBox9B_S12.Visible = False

        Me.PictureBox9B_I1.Visible = False
        Me.PictureBox9B_I2.Visible = False
        Me.PictureBox9B_I3.Visible = False
        Me.PictureBox9B_I4.Visible = False
        Me.PictureBox9B_I5.Visible = False
        Me.PictureBox9B_I6.Visible = False
        Me.PictureBox9B_I7.Visible = False
        Me.PictureBox9B_I8.Visible = False
        Me.PictureBox9B_I9.Visible = False
        Me.PictureBox9B_I10.Visible = False
        Me.PictureBox9B_I11.Visible = False
        Me.PictureBox9B_I12.Visible = False


        ' Each group has one flag per channel 1–12, matching the twelve rows of spinners and
        ' combos set up in the constructor.
        fg_req_ED_thu_1 = False
        fg_req_ED_thu_2 = False
        fg_req_ED_thu_3 = False
        fg_req_ED_thu_4 = False
        fg_req_ED_thu_5 = False
        fg_req_ED_thu_6 = False
        fg_req_ED_thu_7 = False
        fg_req_ED_thu_8 = False
        fg_req_ED_thu_9 = False
        fg_req_ED_thu_10 = False
        fg_req_ED_thu_11 = False
        fg_req_ED_thu_12 = False

        fg_req_ED_thd_1 = False
        fg_req_ED_thd_2 = False
        fg_req_ED_thd_3 = False
        fg_req_ED_thd_4 = False
        fg_req_ED_thd_5 = False
        fg_req_ED_thd_6 = False
        fg_req_ED_thd_7 = False
        fg_req_ED_thd_8 = False
        fg_req_ED_thd_9 = False
        fg_req_ED_thd_10 = False
        fg_req_ED_thd_11 = False
        fg_req_ED_thd_12 = False

        fg_req_ED_soglia_1 = False
        fg_req_ED_soglia_2 = False
        fg_req_ED_soglia_3 = False
        fg_req_ED_soglia_4 = False
        fg_req_ED_soglia_5 = False
        fg_req_ED_soglia_6 = False
        fg_req_ED_soglia_7 = False
        fg_req_ED_soglia_8 = False
        fg_req_ED_soglia_9 = False
        fg_req_ED_soglia_10 = False
        fg_req_ED_soglia_11 = False
        fg_req_ED_soglia_12 = False

        fg_req_ED_isteresi_1 = False
        fg_req_ED_isteresi_2 = False
        fg_req_ED_isteresi_3 = False
        fg_req_ED_isteresi_4 = False
        fg_req_ED_isteresi_5 = False
        fg_req_ED_isteresi_6 = False
        fg_req_ED_isteresi_7 = False
        fg_req_ED_isteresi_8 = False
        fg_req_ED_isteresi_9 = False
        fg_req_ED_isteresi_10 = False
        fg_req_ED_isteresi_11 = False
        fg_req_ED_isteresi_12 = False

    End Sub


    ''' <summary>
    ''' Close raises FormClosing, which can cancel it, so this button does not guarantee the window
    ''' closes.
    ''' </summary>
    Private Sub Bt_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Decides whether the window may close. Both dialogs can cancel the close, and choosing to
    ''' save also cancels it after queuing the save, so cleanup runs only when no operation is
    ''' pending and the user declines to save or has no edits.
    ''' </summary>
    Private Sub FormDeviceSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Any SetED_state other than -1 triggers the warning. No keeps the window open, and Yes
        ' falls through to the unsaved-edits check.
        If SetED_state <> -1 Then
            Dim risp As DialogResult = MessageBox.Show(Dizionario.StringaTesto(2713) + vbCrLf + Dizionario.StringaTesto(2761), "HDServer1", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
            If risp = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If fg_modifyvalue_ED = True Then

            ' Yes/No/Cancel: Cancel keeps the window, Yes saves, and No skips saving and goes
            ' straight to cleanup.
            Dim risp As DialogResult = MessageBox.Show(Dizionario.StringaTesto(1559), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button3)
            If risp = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub

            ElseIf risp = DialogResult.Yes Then

                If fg_CFR21_part11 = True Then

                    ' -2 is preset so that a password dialog closed without setting a result
                    ' cancels the close silently. A result of 0 accepts, and any other value shows
                    ' message 2742 and cancels.
                    fg_verify_Password = -2
                    Form_Request_Password.ShowDialog()
                    Select Case fg_verify_Password
                        Case -2
                            e.Cancel = True
                            Exit Sub
                        Case 0
                        Case Else
                            MessageBox.Show(Dizionario.StringaTesto(2742), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            e.Cancel = True
                            Exit Sub
                    End Select

                End If

                ' Instead of closing, this starts the send: Apply is disabled, fg_CMD_PW and
                ' SetED_state become 0, and the close is cancelled. Because SetED_state is then no
                ' longer -1, a later close attempt shows the first warning.
                Me.Button_Apply.Enabled = False

                fg_CMD_PW = 0
                SetED_state = 0
                e.Cancel = True
                Exit Sub

            End If


        End If


        ' Exceptions are swallowed, so the first Dispose that throws ends the loop silently and
        ' leaves the remaining sockets undisposed.
        Try
            For i As Integer = 0 To senderSock.Length - 1
                senderSock(i).Dispose()
            Next
        Catch ex As Exception

        End Try

        ' The read timer is stopped after the sockets are disposed.
        Call StopReadTimer()

        ' statoConnessione and fg_connect are set before StatoDellaConnessione, so those are the
        ' values it sees.
        statoConnessione = 0
        fg_connect = True
        Call StatoDellaConnessione()

        ' The serial/TCP connection flag returns to -1, the same idle value used for the other
        ' command flags.
        fg_tcp_serial_connect = -1

        ' Clears the received-data box and the new-command and error-view flags.
        Me.m_hexEditReceive.Text = ""
        fg_new_command = False
        fg_viewERR = False

    End Sub


End Class
