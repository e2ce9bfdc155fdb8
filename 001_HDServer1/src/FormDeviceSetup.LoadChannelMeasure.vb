Imports System.Data.OleDb
Imports TcpComm
Imports MetroFramework
Imports TcpCommunicationFramework

Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes only the controls of channel ch. Values 0 to 11 map to control suffixes 1 to 12, so
    ''' ch 0 fills Label4B_1, NumericUpDown4B_1A and 1B, LabelM_01, TextBox8B_01, LabelR_01 and
    ''' LabelUM_01. The twelve branches run the same steps, so a change to the procedure has to be
    ''' copied into every branch to keep the channels consistent.
    ''' </summary>
    Private Sub LoadValueMeas(ByVal riga As Integer, ByVal ch As Integer)

        ' Type code, unit index and resolution exponent. Each is read as text and converted to
        ' Integer on assignment, so a blank or non-numeric cell throws InvalidCastException.
        Dim tipo As Integer
        Dim um As Integer
        Dim res As Integer

        ' Alarm thresholds as stored in the row, before they are scaled by the resolution
        ' exponent.
        Dim alrmmin As Double
        Dim alrmmax As Double

        Dim ris As String = "0"
        ' Spinner step and spinner bounds. Unlike the alarm values, they are applied exactly as
        ' read, without the 10^res scaling.
        Dim increment As Double
        Dim maxth As Double
        Dim minth As Double

        ' The column names follow two numbering schemes. The type_, um_, res_, al_low_, al_high_
        ' and text_ columns use ch + 1. The chN_increment, chN_maxth, chN_minth and
        ' chN_fgmeasname_config columns use ch itself. For example, ch 4 reads type_5 together
        ' with ch4_maxth.
        Select Case ch
            ' Channel 0 reads the _1 columns and the ch0_ columns and fills the controls ending in
            ' 1 or 01.
            Case Is = 0
                ' ToString turns a DBNull cell into an empty string, and that empty string then
                ' fails the implicit conversion to Integer.
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_1").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_1").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_1").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_1"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_1"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' The increment and threshold cells are assigned straight to the string with no
                ' numeric parse first, so the dot replacement works on their stored text. For
                ' example, "0.5" with SeparatoreDecimale "," becomes "0,5" before parsing.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch0_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch0_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch0_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_1.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' Both bounds are set before Value. NumericUpDown rejects a Value outside
                ' Minimum..Maximum with ArgumentOutOfRangeException, so setting the bounds first
                ' makes the new alarm values be checked against this channel's limits instead of
                ' the spinner's earlier ones. The Double bounds are converted to Decimal on
                ' assignment.
                NumericUpDown4B_1A.Maximum = maxth
                NumericUpDown4B_1B.Maximum = maxth
                ' If minth is greater than maxth, NumericUpDown raises Maximum to the new Minimum,
                ' so the range never ends up inverted. Changing the bounds also moves the
                ' spinner's current Value inside the new range.
                NumericUpDown4B_1A.Minimum = minth
                NumericUpDown4B_1B.Minimum = minth
                ' Dividing by 10^res turns the stored value into display units. Example: al_low_1
                ' = 250 with res_1 = 1 gives 250 / 10 = 25, shown as 25.0. With res_1 = -1 the
                ' divisor is 0.1 and the same 250 becomes 2500.
                NumericUpDown4B_1A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_1B.Value = alrmmax / (10 ^ res)
                ' DecimalPlaces may not be negative (NumericUpDown throws), so a negative res is
                ' shown with no decimals. Otherwise res digits are shown; for example, res 2
                ' displays 12.34.
                If res < 0 Then
                    NumericUpDown4B_1A.DecimalPlaces = 0
                    NumericUpDown4B_1B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_1A.DecimalPlaces = res
                    NumericUpDown4B_1B.DecimalPlaces = res
                End If

                ' Increment may not be negative, or the assignment throws. It is applied without
                ' the res scaling, so it is given directly in display units.
                NumericUpDown4B_1A.Increment = increment
                NumericUpDown4B_1B.Increment = increment
                ' LabelM_01 always shows the standard name for the type code, whatever the text
                ' box holds.
                LabelM_01.Text = StringaMisura(tipo)
                ' The flag is compared as lower-case text. A Boolean column, whose ToString gives
                ' "True", and a text column holding "true" or "TRUE" both enable the custom name.
                ' Any other value, including an empty cell, shows the standard name and disables
                ' the box.
                If ds_infonet_server.Tables(0).Rows(itm)("ch0_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_01.Text = ds_infonet_server.Tables(0).Rows(itm)("text_1").ToString()
                    TextBox8B_01.Enabled = True
                Else
                    TextBox8B_01.Text = StringaMisura(tipo)
                    TextBox8B_01.Enabled = False
                End If
                ' The resolution label shows the smallest step that res allows: res 2 gives 1 /
                ' 100 = 0.01, res 0 gives 1, and res -1 gives 1 / 0.1 = 10.
                LabelR_01.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_01.Text = unitMeas(um)
                ' Both spinners are enabled first, so a channel last loaded with type 252 does not
                ' stay locked when a different type is loaded. Only type code 252 disables them
                ' again, after their values and bounds have been filled.
                NumericUpDown4B_1A.Enabled = True
                NumericUpDown4B_1B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_1A.Enabled = False
                    NumericUpDown4B_1B.Enabled = False
                End If

            ' Channel 1 reads the _2 columns and the ch1_ columns and fills the controls ending in
            ' 2 or 02.
            Case Is = 1
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_2").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_2").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_2").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_2"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ' The high alarm goes through the same parse, text and separator steps as the low
                ' alarm. The low value feeds the A spinner and the high value feeds the B spinner.
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_2"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' ch1_increment is copied into ris as text, so its stored form, not a parsed
                ' number, is what the separator swap works on.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch1_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch1_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch1_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_2.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' The A and B spinners share the same bounds, so the low and high alarms are
                ' limited to the same range.
                NumericUpDown4B_2A.Maximum = maxth
                NumericUpDown4B_2B.Maximum = maxth
                NumericUpDown4B_2A.Minimum = minth
                NumericUpDown4B_2B.Minimum = minth
                ' Example: al_low_2 = 15 and al_high_2 = 300 with res_2 = 1 give A = 1.5 and B =
                ' 30. Both must lie between ch1_minth and ch1_maxth, or this assignment throws.
                NumericUpDown4B_2A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_2B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_2A.DecimalPlaces = 0
                    NumericUpDown4B_2B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_2A.DecimalPlaces = res
                    NumericUpDown4B_2B.DecimalPlaces = res
                End If

                NumericUpDown4B_2A.Increment = increment
                NumericUpDown4B_2B.Increment = increment
                LabelM_02.Text = StringaMisura(tipo)
                ' When ch1_fgmeasname_config is true, the box shows text_2 and can be edited.
                ' Otherwise it shows the standard measure name and is disabled.
                If ds_infonet_server.Tables(0).Rows(itm)("ch1_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_02.Text = ds_infonet_server.Tables(0).Rows(itm)("text_2").ToString()
                    TextBox8B_02.Enabled = True
                Else
                    TextBox8B_02.Text = StringaMisura(tipo)
                    TextBox8B_02.Enabled = False
                End If
                LabelR_02.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_02.Text = unitMeas(um)
                NumericUpDown4B_2A.Enabled = True
                NumericUpDown4B_2B.Enabled = True
                ' Type code 252 locks both alarm spinners of this channel but leaves their loaded
                ' values in place.
                If tipo = 252 Then
                    NumericUpDown4B_2A.Enabled = False
                    NumericUpDown4B_2B.Enabled = False
                End If

            ' Channel 2 reads the _3 columns and the ch2_ columns and fills the controls ending in
            ' 3 or 03.
            Case Is = 2
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_3").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_3").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_3").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_3"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_3"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' ch2_increment, ch2_maxth and ch2_minth pass through ris as text. A value such as
                ' "100.5" becomes "100,5" when the separator is a comma.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch2_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch2_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch2_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_3.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' Bounds first, then values, as in the other channels. Reversing the order can
                ' make the Value assignment throw against the previous limits.
                NumericUpDown4B_3A.Maximum = maxth
                NumericUpDown4B_3B.Maximum = maxth
                NumericUpDown4B_3A.Minimum = minth
                NumericUpDown4B_3B.Minimum = minth
                ' With res_3 = 0 the divisor is 10^0 = 1, so the stored alarms appear unchanged
                ' and the next step sets DecimalPlaces to 0.
                NumericUpDown4B_3A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_3B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_3A.DecimalPlaces = 0
                    NumericUpDown4B_3B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_3A.DecimalPlaces = res
                    NumericUpDown4B_3B.DecimalPlaces = res
                End If

                NumericUpDown4B_3A.Increment = increment
                NumericUpDown4B_3B.Increment = increment
                LabelM_03.Text = StringaMisura(tipo)
                ' The custom-name flag for this channel is read from ch2_fgmeasname_config, while
                ' its name text comes from text_3.
                If ds_infonet_server.Tables(0).Rows(itm)("ch2_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_03.Text = ds_infonet_server.Tables(0).Rows(itm)("text_3").ToString()
                    TextBox8B_03.Enabled = True
                Else
                    TextBox8B_03.Text = StringaMisura(tipo)
                    TextBox8B_03.Enabled = False
                End If
                ' The label reads 1 for res 0 and 0.001 for res 3.
                LabelR_03.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_03.Text = unitMeas(um)
                NumericUpDown4B_3A.Enabled = True
                NumericUpDown4B_3B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_3A.Enabled = False
                    NumericUpDown4B_3B.Enabled = False
                End If

            ' Channel 3 reads the _4 columns and the ch3_ columns and fills the controls ending in
            ' 4 or 04.
            Case Is = 3
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_4").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_4").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_4").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_4"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ' al_high_4 is parsed, rewritten and parsed again, the same path al_low_4 took
                ' just above.
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_4"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ris = ds_infonet_server.Tables(0).Rows(itm)("ch3_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch3_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch3_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_4.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' The bounds come from ch3_maxth and ch3_minth and are converted from Double to
                ' Decimal as they are assigned.
                NumericUpDown4B_4A.Maximum = maxth
                NumericUpDown4B_4B.Maximum = maxth
                NumericUpDown4B_4A.Minimum = minth
                NumericUpDown4B_4B.Minimum = minth
                ' The alarm values are divided by 10^res_4 but the bounds are not, so the bounds
                ' must already be in display units for the values to fit.
                NumericUpDown4B_4A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_4B.Value = alrmmax / (10 ^ res)
                ' Example: res_4 = 3 gives three decimals on both spinners. res_4 = -2 gives none,
                ' and the division by 0.01 multiplies the stored alarms by 100.
                If res < 0 Then
                    NumericUpDown4B_4A.DecimalPlaces = 0
                    NumericUpDown4B_4B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_4A.DecimalPlaces = res
                    NumericUpDown4B_4B.DecimalPlaces = res
                End If

                NumericUpDown4B_4A.Increment = increment
                NumericUpDown4B_4B.Increment = increment
                LabelM_04.Text = StringaMisura(tipo)
                If ds_infonet_server.Tables(0).Rows(itm)("ch3_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_04.Text = ds_infonet_server.Tables(0).Rows(itm)("text_4").ToString()
                    TextBox8B_04.Enabled = True
                Else
                    TextBox8B_04.Text = StringaMisura(tipo)
                    TextBox8B_04.Enabled = False
                End If
                LabelR_04.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_04.Text = unitMeas(um)
                NumericUpDown4B_4A.Enabled = True
                NumericUpDown4B_4B.Enabled = True
                ' The 252 check runs after the enable lines above, so it always has the last word
                ' for this channel.
                If tipo = 252 Then
                    NumericUpDown4B_4A.Enabled = False
                    NumericUpDown4B_4B.Enabled = False
                End If

            ' Channel 4 reads the _5 columns and the ch4_ columns and fills the controls ending in
            ' 5 or 05.
            Case Is = 4
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_5").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_5").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_5").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_5"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_5"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' The step, upper bound and lower bound for this channel come from ch4_increment,
                ' ch4_maxth and ch4_minth.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch4_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch4_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch4_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_5.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_5A.Maximum = maxth
                NumericUpDown4B_5B.Maximum = maxth
                NumericUpDown4B_5A.Minimum = minth
                NumericUpDown4B_5B.Minimum = minth
                ' Negative alarms pass through unchanged in sign. For example, al_low_5 = -50 with
                ' res_5 = 1 gives -5.0, which needs ch4_minth of -5 or lower.
                NumericUpDown4B_5A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_5B.Value = alrmmax / (10 ^ res)
                ' The same res value sets the decimal display of both spinners, so the low and
                ' high alarms always show the same number of digits.
                If res < 0 Then
                    NumericUpDown4B_5A.DecimalPlaces = 0
                    NumericUpDown4B_5B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_5A.DecimalPlaces = res
                    NumericUpDown4B_5B.DecimalPlaces = res
                End If

                NumericUpDown4B_5A.Increment = increment
                NumericUpDown4B_5B.Increment = increment
                LabelM_05.Text = StringaMisura(tipo)
                ' A true ch4_fgmeasname_config shows the stored text_5 for editing. Otherwise the
                ' standard name is shown and the box is locked.
                If ds_infonet_server.Tables(0).Rows(itm)("ch4_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_05.Text = ds_infonet_server.Tables(0).Rows(itm)("text_5").ToString()
                    TextBox8B_05.Enabled = True
                Else
                    TextBox8B_05.Text = StringaMisura(tipo)
                    TextBox8B_05.Enabled = False
                End If
                ' LabelR_05 shows the reciprocal of 10^res_5. For res_5 = 1 this is 0.1, matching
                ' the spinner's single decimal place.
                LabelR_05.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_05.Text = unitMeas(um)
                NumericUpDown4B_5A.Enabled = True
                NumericUpDown4B_5B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_5A.Enabled = False
                    NumericUpDown4B_5B.Enabled = False
                End If

            ' Channel 5 reads the _6 columns and the ch5_ columns and fills the controls ending in
            ' 6 or 06.
            Case Is = 5
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_6").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_6").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_6").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_6"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_6"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ris = ds_infonet_server.Tables(0).Rows(itm)("ch5_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ' The upper and lower spinner limits for this channel are parsed from ch5_maxth
                ' and ch5_minth after the separator swap.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch5_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch5_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_6.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_6A.Maximum = maxth
                NumericUpDown4B_6B.Maximum = maxth
                NumericUpDown4B_6A.Minimum = minth
                NumericUpDown4B_6B.Minimum = minth
                ' Example: al_high_6 = 1000 with res_6 = 2 gives B = 10.00. That value must not
                ' exceed ch5_maxth.
                NumericUpDown4B_6A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_6B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_6A.DecimalPlaces = 0
                    NumericUpDown4B_6B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_6A.DecimalPlaces = res
                    NumericUpDown4B_6B.DecimalPlaces = res
                End If

                NumericUpDown4B_6A.Increment = increment
                NumericUpDown4B_6B.Increment = increment
                LabelM_06.Text = StringaMisura(tipo)
                ' The custom-name flag comes from ch5_fgmeasname_config and the custom text from
                ' text_6.
                If ds_infonet_server.Tables(0).Rows(itm)("ch5_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_06.Text = ds_infonet_server.Tables(0).Rows(itm)("text_6").ToString()
                    TextBox8B_06.Enabled = True
                Else
                    TextBox8B_06.Text = StringaMisura(tipo)
                    TextBox8B_06.Enabled = False
                End If
                ' The resolution label uses the same 10^res divisor as the spinner values. For
                ' example, res_6 = 2 shows 0.01.
                LabelR_06.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_06.Text = unitMeas(um)
                NumericUpDown4B_6A.Enabled = True
                NumericUpDown4B_6B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_6A.Enabled = False
                    NumericUpDown4B_6B.Enabled = False
                End If

            ' Channel 6 reads the _7 columns and the ch6_ columns and fills the controls ending in
            ' 7 or 07.
            Case Is = 6
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_7").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_7").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_7").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_7"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_7"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' ch6_increment goes through the same text-to-number path as the thresholds that
                ' follow.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch6_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch6_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch6_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_7.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' The spinner limits are set before Value, so the alarm values from al_low_7 and
                ' al_high_7 are checked against this channel's limits.
                NumericUpDown4B_7A.Maximum = maxth
                NumericUpDown4B_7B.Maximum = maxth
                NumericUpDown4B_7A.Minimum = minth
                NumericUpDown4B_7B.Minimum = minth
                ' Example: al_low_7 = 5 with res_7 = 1 gives 0.5. With res_7 = 0 it stays 5.
                NumericUpDown4B_7A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_7B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_7A.DecimalPlaces = 0
                    NumericUpDown4B_7B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_7A.DecimalPlaces = res
                    NumericUpDown4B_7B.DecimalPlaces = res
                End If

                NumericUpDown4B_7A.Increment = increment
                NumericUpDown4B_7B.Increment = increment
                LabelM_07.Text = StringaMisura(tipo)
                ' A true ch6_fgmeasname_config shows text_7 and lets it be edited. Otherwise the
                ' box shows the standard measure name and is disabled.
                If ds_infonet_server.Tables(0).Rows(itm)("ch6_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_07.Text = ds_infonet_server.Tables(0).Rows(itm)("text_7").ToString()
                    TextBox8B_07.Enabled = True
                Else
                    TextBox8B_07.Text = StringaMisura(tipo)
                    TextBox8B_07.Enabled = False
                End If
                ' LabelR_07 reads 1 / 10^res_7, for example 0.1 for res_7 = 1.
                LabelR_07.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_07.Text = unitMeas(um)
                NumericUpDown4B_7A.Enabled = True
                NumericUpDown4B_7B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_7A.Enabled = False
                    NumericUpDown4B_7B.Enabled = False
                End If

            ' Channel 7 reads the _8 columns and the ch7_ columns and fills the controls ending in
            ' 8 or 08.
            Case Is = 7
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_8").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_8").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_8").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_8"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ' The high alarm for this channel comes from al_high_8 and ends up in the B
                ' spinner.
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_8"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ris = ds_infonet_server.Tables(0).Rows(itm)("ch7_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch7_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch7_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_8.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                ' Both spinners of this channel take their bounds from ch7_maxth and ch7_minth.
                NumericUpDown4B_8A.Maximum = maxth
                NumericUpDown4B_8B.Maximum = maxth
                NumericUpDown4B_8A.Minimum = minth
                NumericUpDown4B_8B.Minimum = minth
                NumericUpDown4B_8A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_8B.Value = alrmmax / (10 ^ res)
                ' A negative res_8 shows whole numbers only, because NumericUpDown does not accept
                ' negative DecimalPlaces.
                If res < 0 Then
                    NumericUpDown4B_8A.DecimalPlaces = 0
                    NumericUpDown4B_8B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_8A.DecimalPlaces = res
                    NumericUpDown4B_8B.DecimalPlaces = res
                End If

                NumericUpDown4B_8A.Increment = increment
                NumericUpDown4B_8B.Increment = increment
                LabelM_08.Text = StringaMisura(tipo)
                ' Custom naming for this channel depends on ch7_fgmeasname_config, and the custom
                ' name comes from text_8.
                If ds_infonet_server.Tables(0).Rows(itm)("ch7_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_08.Text = ds_infonet_server.Tables(0).Rows(itm)("text_8").ToString()
                    TextBox8B_08.Enabled = True
                Else
                    TextBox8B_08.Text = StringaMisura(tipo)
                    TextBox8B_08.Enabled = False
                End If
                LabelR_08.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_08.Text = unitMeas(um)
                NumericUpDown4B_8A.Enabled = True
                NumericUpDown4B_8B.Enabled = True
                ' For type 252 the loaded alarms stay visible but cannot be edited.
                If tipo = 252 Then
                    NumericUpDown4B_8A.Enabled = False
                    NumericUpDown4B_8B.Enabled = False
                End If

            ' Channel 8 reads the _9 columns and the ch8_ columns and fills the controls ending in
            ' 9 or 09.
            Case Is = 8
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_9").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_9").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_9").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_9"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_9"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' The step and both limits for this channel come from ch8_increment, ch8_maxth and
                ' ch8_minth.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch8_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch8_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch8_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_9.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_9A.Maximum = maxth
                NumericUpDown4B_9B.Maximum = maxth
                NumericUpDown4B_9A.Minimum = minth
                NumericUpDown4B_9B.Minimum = minth
                ' Example: al_low_9 = 0 gives 0 for any res, and it fits only if ch8_minth is 0 or
                ' lower.
                NumericUpDown4B_9A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_9B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_9A.DecimalPlaces = 0
                    NumericUpDown4B_9B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_9A.DecimalPlaces = res
                    NumericUpDown4B_9B.DecimalPlaces = res
                End If

                NumericUpDown4B_9A.Increment = increment
                NumericUpDown4B_9B.Increment = increment
                LabelM_09.Text = StringaMisura(tipo)
                ' The flag in ch8_fgmeasname_config decides whether text_9 or the standard name
                ' fills the box.
                If ds_infonet_server.Tables(0).Rows(itm)("ch8_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_09.Text = ds_infonet_server.Tables(0).Rows(itm)("text_9").ToString()
                    TextBox8B_09.Enabled = True
                Else
                    TextBox8B_09.Text = StringaMisura(tipo)
                    TextBox8B_09.Enabled = False
                End If
                ' LabelR_09 shows the step size that matches the spinner's decimal places when
                ' res_9 is zero or positive.
                LabelR_09.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_09.Text = unitMeas(um)
                NumericUpDown4B_9A.Enabled = True
                NumericUpDown4B_9B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_9A.Enabled = False
                    NumericUpDown4B_9B.Enabled = False
                End If

            ' Channel 9 is the first where the two numbering schemes differ by two digits: it
            ' reads type_10 and the other _10 columns, but ch9_increment, ch9_maxth, ch9_minth and
            ' ch9_fgmeasname_config.
            Case Is = 9
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_10").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_10").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_10").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_10"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_10"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' The limits and step for this channel come from the ch9_ columns, not from
                ' columns numbered 10.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch9_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch9_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch9_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_10.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_10A.Maximum = maxth
                NumericUpDown4B_10B.Maximum = maxth
                NumericUpDown4B_10A.Minimum = minth
                NumericUpDown4B_10B.Minimum = minth
                ' The alarms come from al_low_10 and al_high_10, scaled by res_10. For example,
                ' 1234 with res_10 = 3 gives 1.234.
                NumericUpDown4B_10A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_10B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_10A.DecimalPlaces = 0
                    NumericUpDown4B_10B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_10A.DecimalPlaces = res
                    NumericUpDown4B_10B.DecimalPlaces = res
                End If

                NumericUpDown4B_10A.Increment = increment
                NumericUpDown4B_10B.Increment = increment
                LabelM_10.Text = StringaMisura(tipo)
                ' The flag is read from ch9_fgmeasname_config, while the custom name is read from
                ' text_10.
                If ds_infonet_server.Tables(0).Rows(itm)("ch9_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_10.Text = ds_infonet_server.Tables(0).Rows(itm)("text_10").ToString()
                    TextBox8B_10.Enabled = True
                Else
                    TextBox8B_10.Text = StringaMisura(tipo)
                    TextBox8B_10.Enabled = False
                End If
                ' LabelR_10 and LabelUM_10 are filled from res_10 and um_10.
                LabelR_10.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_10.Text = unitMeas(um)
                NumericUpDown4B_10A.Enabled = True
                NumericUpDown4B_10B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_10A.Enabled = False
                    NumericUpDown4B_10B.Enabled = False
                End If

            ' Channel 10 reads the _11 columns and the ch10_ columns and fills the controls ending
            ' in 11.
            Case Is = 10
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_11").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_11").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_11").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_11"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_11"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' The step and limits for this channel come from ch10_increment, ch10_maxth and
                ' ch10_minth.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch10_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch10_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch10_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_11.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_11A.Maximum = maxth
                NumericUpDown4B_11B.Maximum = maxth
                NumericUpDown4B_11A.Minimum = minth
                NumericUpDown4B_11B.Minimum = minth
                ' The alarms from al_low_11 and al_high_11 are divided by 10^res_11 and must fit
                ' within ch10_minth..ch10_maxth, or the assignment throws.
                NumericUpDown4B_11A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_11B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_11A.DecimalPlaces = 0
                    NumericUpDown4B_11B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_11A.DecimalPlaces = res
                    NumericUpDown4B_11B.DecimalPlaces = res
                End If

                NumericUpDown4B_11A.Increment = increment
                NumericUpDown4B_11B.Increment = increment
                LabelM_11.Text = StringaMisura(tipo)
                ' When ch10_fgmeasname_config is true, text_11 fills the box and editing is
                ' allowed.
                If ds_infonet_server.Tables(0).Rows(itm)("ch10_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_11.Text = ds_infonet_server.Tables(0).Rows(itm)("text_11").ToString()
                    TextBox8B_11.Enabled = True
                Else
                    TextBox8B_11.Text = StringaMisura(tipo)
                    TextBox8B_11.Enabled = False
                End If
                LabelR_11.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_11.Text = unitMeas(um)
                NumericUpDown4B_11A.Enabled = True
                NumericUpDown4B_11B.Enabled = True
                ' Type code 252 on type_11 locks both spinners of this channel.
                If tipo = 252 Then
                    NumericUpDown4B_11A.Enabled = False
                    NumericUpDown4B_11B.Enabled = False
                End If

            ' Channel 11 is the last one handled. It reads the _12 columns and the ch11_ columns
            ' and fills the controls ending in 12.
            Case Is = 11
                tipo = ds_infonet_server.Tables(0).Rows(itm)("type_12").ToString
                um = ds_infonet_server.Tables(0).Rows(itm)("um_12").ToString()
                res = ds_infonet_server.Tables(0).Rows(itm)("res_12").ToString()

                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_low_12"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmin = Convert.ToDouble(ris)
                ris = Convert.ToDouble(ds_infonet_server.Tables(0).Rows(itm)("al_high_12"))
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                alrmmax = Convert.ToDouble(ris)

                ' ch11_increment, ch11_maxth and ch11_minth follow the same separator swap and
                ' parse as the other channels.
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch11_increment")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                increment = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch11_maxth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                maxth = Convert.ToDouble(ris)
                ris = ds_infonet_server.Tables(0).Rows(itm)("ch11_minth")
                If SeparatoreDecimale <> "." Then
                    ris = ris.Replace(".", SeparatoreDecimale)
                End If
                minth = Convert.ToDouble(ris)

                'ALIAS
                Label4B_12.Text = StringaMisura(tipo) & " (" & unitMeas(um) & ")"
                NumericUpDown4B_12A.Maximum = maxth
                NumericUpDown4B_12B.Maximum = maxth
                NumericUpDown4B_12A.Minimum = minth
                NumericUpDown4B_12B.Minimum = minth
                ' Example: al_high_12 = 75 with res_12 = -1 gives 75 / 0.1 = 750, shown with no
                ' decimals.
                NumericUpDown4B_12A.Value = alrmmin / (10 ^ res)
                NumericUpDown4B_12B.Value = alrmmax / (10 ^ res)
                If res < 0 Then
                    NumericUpDown4B_12A.DecimalPlaces = 0
                    NumericUpDown4B_12B.DecimalPlaces = 0
                Else
                    NumericUpDown4B_12A.DecimalPlaces = res
                    NumericUpDown4B_12B.DecimalPlaces = res
                End If

                NumericUpDown4B_12A.Increment = increment
                NumericUpDown4B_12B.Increment = increment
                LabelM_12.Text = StringaMisura(tipo)
                ' The flag in ch11_fgmeasname_config selects between text_12 and the standard
                ' measure name.
                If ds_infonet_server.Tables(0).Rows(itm)("ch11_fgmeasname_config").ToString.ToLower = "true" Then
                    TextBox8B_12.Text = ds_infonet_server.Tables(0).Rows(itm)("text_12").ToString()
                    TextBox8B_12.Enabled = True
                Else
                    TextBox8B_12.Text = StringaMisura(tipo)
                    TextBox8B_12.Enabled = False
                End If
                ' LabelR_12 shows 10 when res_12 is -1, matching the step implied by that
                ' resolution.
                LabelR_12.Text = Convert.ToString(1 / (10 ^ res))
                LabelUM_12.Text = unitMeas(um)
                NumericUpDown4B_12A.Enabled = True
                NumericUpDown4B_12B.Enabled = True
                If tipo = 252 Then
                    NumericUpDown4B_12A.Enabled = False
                    NumericUpDown4B_12B.Enabled = False
                End If

            ' A ch outside 0 to 11 matches no branch, so no control is changed and no error is
            ' raised.
            Case Else

        End Select

    End Sub
End Class
