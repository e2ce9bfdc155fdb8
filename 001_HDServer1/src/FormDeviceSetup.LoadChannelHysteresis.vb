' Fills one channel's setup controls on the form from the first table of
' Variabili.ds_infonet_server. For a channel number from 0 to 11, loadIsteresi copies that
' channel's chN_isteresi_soglia column into a numeric box and passes its chN_isteresi_temporale
' text through Variabili.alarm_delay into a combo box. It then enables or disables both controls
' based on the channel's type column. The row read is the one at index itm, which must point at an
' existing row before the call. Channel numbers are zero-based in column prefixes but one-based in
' control names and type column suffixes.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports TcpComm

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case reads three columns from row itm of table 0 and writes only the two controls
    ''' belonging to channel ch.
    ''' </summary>
    Private Sub loadIsteresi(ByVal riga As Integer, ByVal ch As Integer)

        ' A ch outside 0 to 11 matches no case and leaves every control unchanged. For example, ch
        ' = 3 reads ch3_isteresi_soglia, ch3_isteresi_temporale and type_4 into
        ' NumericUpDown_9B_S4 and ComboBox_9B_I4.
        Select Case ch

            Case 0
                ' The column text is implicitly converted to Decimal for Value. Non-numeric text
                ' throws, and a number outside the control's Minimum to Maximum range raises
                ' ArgumentOutOfRangeException.
                NumericUpDown_9B_S1.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch0_isteresi_soglia").ToString
                ' The combo box does not show the stored text itself; it receives whatever
                ' Variabili.alarm_delay yields for that text.
                ComboBox_9B_I1.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch0_isteresi_temporale").ToString)
                ' Values are loaded before this check, so a channel whose type_1 is 252 still
                ' displays its stored settings but cannot be edited. CInt throws if type_1 does
                ' not hold integer text.
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_1").ToString) = 252) Then
                    NumericUpDown_9B_S1.Enabled = False
                    ComboBox_9B_I1.Enabled = False
                Else
                    ' Enabled is set in both branches so that a control disabled by an earlier
                    ' load is re-enabled when a channel with a different type is shown.
                    NumericUpDown_9B_S1.Enabled = True
                    ComboBox_9B_I1.Enabled = True
                End If

            ' Same pattern shifted by one: ch1_ columns, type_2, and the S2 and I2 controls.
            Case 1
                NumericUpDown_9B_S2.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch1_isteresi_soglia").ToString
                ComboBox_9B_I2.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch1_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_2").ToString) = 252) Then
                    NumericUpDown_9B_S2.Enabled = False
                    ComboBox_9B_I2.Enabled = False
                Else
                    NumericUpDown_9B_S2.Enabled = True
                    ComboBox_9B_I2.Enabled = True
                End If

            ' Channel 2 uses ch2_ columns, type_3, and the S3 and I3 controls.
            Case 2
                NumericUpDown_9B_S3.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch2_isteresi_soglia").ToString
                ComboBox_9B_I3.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch2_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_3").ToString) = 252) Then
                    NumericUpDown_9B_S3.Enabled = False
                    ComboBox_9B_I3.Enabled = False
                Else
                    NumericUpDown_9B_S3.Enabled = True
                    ComboBox_9B_I3.Enabled = True
                End If

            ' Channel 3 uses ch3_ columns, type_4, and the S4 and I4 controls.
            Case 3
                NumericUpDown_9B_S4.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch3_isteresi_soglia").ToString
                ComboBox_9B_I4.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch3_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_4").ToString) = 252) Then
                    NumericUpDown_9B_S4.Enabled = False
                    ComboBox_9B_I4.Enabled = False
                Else
                    NumericUpDown_9B_S4.Enabled = True
                    ComboBox_9B_I4.Enabled = True
                End If

            ' Channel 4 uses ch4_ columns, type_5, and the S5 and I5 controls.
            Case 4
                NumericUpDown_9B_S5.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch4_isteresi_soglia").ToString
                ComboBox_9B_I5.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch4_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_5").ToString) = 252) Then
                    NumericUpDown_9B_S5.Enabled = False
                    ComboBox_9B_I5.Enabled = False
                Else
                    NumericUpDown_9B_S5.Enabled = True
                    ComboBox_9B_I5.Enabled = True
                End If

            ' Channel 5 uses ch5_ columns, type_6, and the S6 and I6 controls.
            Case 5
                NumericUpDown_9B_S6.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch5_isteresi_soglia").ToString
                ComboBox_9B_I6.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch5_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_6").ToString) = 252) Then
                    NumericUpDown_9B_S6.Enabled = False
                    ComboBox_9B_I6.Enabled = False
                Else
                    NumericUpDown_9B_S6.Enabled = True
                    ComboBox_9B_I6.Enabled = True
                End If

            ' Channel 6 uses ch6_ columns, type_7, and the S7 and I7 controls.
            Case 6
                NumericUpDown_9B_S7.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch6_isteresi_soglia").ToString
                ComboBox_9B_I7.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch6_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_7").ToString) = 252) Then
                    NumericUpDown_9B_S7.Enabled = False
                    ComboBox_9B_I7.Enabled = False
                Else
                    NumericUpDown_9B_S7.Enabled = True
                    ComboBox_9B_I7.Enabled = True
                End If

            ' Channel 7 uses ch7_ columns, type_8, and the S8 and I8 controls.
            Case 7
                NumericUpDown_9B_S8.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch7_isteresi_soglia").ToString
                ComboBox_9B_I8.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch7_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_8").ToString) = 252) Then
                    NumericUpDown_9B_S8.Enabled = False
                    ComboBox_9B_I8.Enabled = False
                Else
                    NumericUpDown_9B_S8.Enabled = True
                    ComboBox_9B_I8.Enabled = True
                End If

            ' Channel 8 uses ch8_ columns, type_9, and the S9 and I9 controls.
            Case 8
                NumericUpDown_9B_S9.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch8_isteresi_soglia").ToString
                ComboBox_9B_I9.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch8_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_9").ToString) = 252) Then
                    NumericUpDown_9B_S9.Enabled = False
                    ComboBox_9B_I9.Enabled = False
                Else
                    NumericUpDown_9B_S9.Enabled = True
                    ComboBox_9B_I9.Enabled = True
                End If

            ' Channel 9 uses ch9_ columns, type_10, and the S10 and I10 controls.
            Case 9
                NumericUpDown_9B_S10.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch9_isteresi_soglia").ToString
                ComboBox_9B_I10.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch9_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_10").ToString) = 252) Then
                    NumericUpDown_9B_S10.Enabled = False
                    ComboBox_9B_I10.Enabled = False
                Else
                    NumericUpDown_9B_S10.Enabled = True
                    ComboBox_9B_I10.Enabled = True
                End If

            ' Channel 10 uses ch10_ columns, type_11, and the S11 and I11 controls.
            Case 10
                NumericUpDown_9B_S11.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch10_isteresi_soglia").ToString
                ComboBox_9B_I11.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch10_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_11").ToString) = 252) Then
                    NumericUpDown_9B_S11.Enabled = False
                    ComboBox_9B_I11.Enabled = False
                Else
                    NumericUpDown_9B_S11.Enabled = True
                    ComboBox_9B_I11.Enabled = True
                End If

            ' Channel 11 is the highest one handled: ch11_ columns, type_12, and the S12 and I12
            ' controls. Supporting more channels would need a new case here along with matching
            ' columns and controls.
            Case 11
                NumericUpDown_9B_S12.Value = Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch11_isteresi_soglia").ToString
                ComboBox_9B_I12.Text = Variabili.alarm_delay(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("ch11_isteresi_temporale").ToString)
                If (CInt(Variabili.ds_infonet_server.Tables(0).Rows(itm).Item("type_12").ToString) = 252) Then
                    NumericUpDown_9B_S12.Enabled = False
                    ComboBox_9B_I12.Enabled = False
                Else
                    NumericUpDown_9B_S12.Enabled = True
                    ComboBox_9B_I12.Enabled = True
                End If
        End Select

    End Sub


End Class
