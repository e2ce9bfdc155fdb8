' Refreshes the device setup form from one record, the row at index itm in the first table of
' ds_infonet_server, which is shared form state set outside this method. The method first clears,
' hides or disables every per-channel control, then reveals only the controls for channels whose
' present flag reads "true". It hands the per-channel value loading to LoadValueMeas for the
' measurement section and to loadIsteresi for the hysteresis section, passing a zero-based channel
' index. Two lookup combos are bound to table_RFTime and table_Logging and then positioned from
' stored indices. The method ends by calling Init_flag and Init_fg_cmd and resetting the command
' and online status widgets.
Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

#Region "Gruppo B4"
#End Region

#Region "Gruppo B2"
#End Region

    ''' <summary>
    ''' Needs ds_infonet_server loaded and itm pointing at an existing row before it is called.
    ''' Every control is reset first and shown again only on demand, so a channel that is absent in
    ''' the current record never shows values left over from a record displayed earlier. Removing
    ''' any reset block would let stale state leak between records.
    ''' </summary>
    Private Sub AggiornaCampi()
        ' Blanks the twelve M, R and UM labels. Nothing later in this method refills them, so they
        ' stay empty unless other code writes to them.
        LabelM_01.Text = ""
        LabelM_02.Text = ""
        LabelM_03.Text = ""
        LabelM_04.Text = ""
        LabelM_05.Text = ""
        LabelM_06.Text = ""
        LabelM_07.Text = ""
        LabelM_08.Text = ""
        LabelM_09.Text = ""
        LabelM_10.Text = ""
        LabelM_11.Text = ""
        LabelM_12.Text = ""

        LabelR_01.Text = ""
        LabelR_02.Text = ""
        LabelR_03.Text = ""
        LabelR_04.Text = ""
        LabelR_05.Text = ""
        LabelR_06.Text = ""
        LabelR_07.Text = ""
        LabelR_08.Text = ""
        LabelR_09.Text = ""
        LabelR_10.Text = ""
        LabelR_11.Text = ""
        LabelR_12.Text = ""

        LabelUM_01.Text = ""
        LabelUM_02.Text = ""
        LabelUM_03.Text = ""
        LabelUM_04.Text = ""
        LabelUM_05.Text = ""
        LabelUM_06.Text = ""
        LabelUM_07.Text = ""
        LabelUM_08.Text = ""
        LabelUM_09.Text = ""
        LabelUM_10.Text = ""
        LabelUM_11.Text = ""
        LabelUM_12.Text = ""

        ' The twelve 8B text boxes are emptied here and disabled further down, whatever the
        ' channel flags say.
        TextBox8B_01.Text = ""
        TextBox8B_02.Text = ""
        TextBox8B_03.Text = ""
        TextBox8B_04.Text = ""
        TextBox8B_05.Text = ""
        TextBox8B_06.Text = ""
        TextBox8B_07.Text = ""
        TextBox8B_08.Text = ""
        TextBox8B_09.Text = ""
        TextBox8B_10.Text = ""
        TextBox8B_11.Text = ""
        TextBox8B_12.Text = ""

        ' These two reads sit outside any Try, so a missing column or an itm outside the row range
        ' raises to the caller instead of showing a message box. A DBNull value turns into an
        ' empty string through ToString.
        TextBox2B_1.Text = ds_infonet_server.Tables(0).Rows(itm)("usercode").ToString()

        TextBox2B_2.Text = ds_infonet_server.Tables(0).Rows(itm)("groupname").ToString()
        ' The DataSource is bound before Text is assigned, so the Text assignment below can select
        ' a matching item from the bound list.
        ComboBox3B_1.DataSource = table_RFTime
        ComboBox3B_2.DataSource = table_Logging
        ' The rf_log_time column holds an index into table_RFTime. For example, a stored "2"
        ' selects the text of table_RFTime(2). An empty or non-numeric value makes CInt throw, and
        ' so does an index out of range. The empty Catch swallows these, leaving the combo on
        ' whatever the binding selected.
        Try
            ComboBox3B_1.Text = table_RFTime(CInt(ds_infonet_server.Tables(0).Rows(itm)("rf_log_time").ToString()))
        Catch ex As Exception
        End Try
        ' The same index lookup applies to meas_time against table_Logging, with the same silent
        ' fallback when conversion or indexing fails.
        Try
            ComboBox3B_2.Text = table_Logging(CInt(ds_infonet_server.Tables(0).Rows(itm)("meas_time").ToString()))
        Catch ex As Exception
        End Try

        ' Hides all twelve measurement rows (a label plus the A and B numeric boxes) so that only
        ' channels flagged present below become visible again.
        Label4B_1.Visible = False
        NumericUpDown4B_1A.Visible = False
        NumericUpDown4B_1B.Visible = False
        Label4B_2.Visible = False
        NumericUpDown4B_2A.Visible = False
        NumericUpDown4B_2B.Visible = False
        Label4B_3.Visible = False
        NumericUpDown4B_3A.Visible = False
        NumericUpDown4B_3B.Visible = False
        Label4B_4.Visible = False
        NumericUpDown4B_4A.Visible = False
        NumericUpDown4B_4B.Visible = False
        Label4B_5.Visible = False
        NumericUpDown4B_5A.Visible = False
        NumericUpDown4B_5B.Visible = False
        Label4B_6.Visible = False
        NumericUpDown4B_6A.Visible = False
        NumericUpDown4B_6B.Visible = False
        Label4B_7.Visible = False
        NumericUpDown4B_7A.Visible = False
        NumericUpDown4B_7B.Visible = False
        Label4B_8.Visible = False
        NumericUpDown4B_8A.Visible = False
        NumericUpDown4B_8B.Visible = False
        Label4B_9.Visible = False
        NumericUpDown4B_9A.Visible = False
        NumericUpDown4B_9B.Visible = False
        Label4B_10.Visible = False
        NumericUpDown4B_10A.Visible = False
        NumericUpDown4B_10B.Visible = False
        Label4B_11.Visible = False
        NumericUpDown4B_11A.Visible = False
        NumericUpDown4B_11B.Visible = False
        Label4B_12.Visible = False
        NumericUpDown4B_12A.Visible = False
        NumericUpDown4B_12B.Visible = False

        ' Disables the 8B text boxes unconditionally. No branch in this method enables them again.
        TextBox8B_01.Enabled = False
        TextBox8B_02.Enabled = False
        TextBox8B_03.Enabled = False
        TextBox8B_04.Enabled = False
        TextBox8B_05.Enabled = False
        TextBox8B_06.Enabled = False
        TextBox8B_07.Enabled = False
        TextBox8B_08.Enabled = False
        TextBox8B_09.Enabled = False
        TextBox8B_10.Enabled = False
        TextBox8B_11.Enabled = False
        TextBox8B_12.Enabled = False

        ' One Try covers all twelve channels. If channel k throws, for example because its flag
        ' column is missing or LoadValueMeas fails, channels after k are skipped and stay hidden,
        ' and only one message appears. Column chN maps to controls numbered N+1, so ch0 maps to
        ' _1 and ch11 to _12. ToLower makes "True" and "TRUE" match, while an empty value or any
        ' other text leaves the row hidden.
        Try
            If (ds_infonet_server.Tables(0).Rows(itm)("ch0_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_1.Visible = True
                NumericUpDown4B_1A.Visible = True
                NumericUpDown4B_1B.Visible = True
                ' Runs after the row's controls are made visible, with the row index and the
                ' zero-based channel number.
                LoadValueMeas(itm, 0)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch1_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_2.Visible = True
                NumericUpDown4B_2A.Visible = True
                NumericUpDown4B_2B.Visible = True
                LoadValueMeas(itm, 1)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch2_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_3.Visible = True
                NumericUpDown4B_3A.Visible = True
                NumericUpDown4B_3B.Visible = True
                LoadValueMeas(itm, 2)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch3_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_4.Visible = True
                NumericUpDown4B_4A.Visible = True
                NumericUpDown4B_4B.Visible = True
                LoadValueMeas(itm, 3)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch4_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_5.Visible = True
                NumericUpDown4B_5A.Visible = True
                NumericUpDown4B_5B.Visible = True
                LoadValueMeas(itm, 4)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch5_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_6.Visible = True
                NumericUpDown4B_6A.Visible = True
                NumericUpDown4B_6B.Visible = True
                LoadValueMeas(itm, 5)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch6_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_7.Visible = True
                NumericUpDown4B_7A.Visible = True
                NumericUpDown4B_7B.Visible = True
                LoadValueMeas(itm, 6)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch7_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_8.Visible = True
                NumericUpDown4B_8A.Visible = True
                NumericUpDown4B_8B.Visible = True
                LoadValueMeas(itm, 7)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch8_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_9.Visible = True
                NumericUpDown4B_9A.Visible = True
                NumericUpDown4B_9B.Visible = True
                LoadValueMeas(itm, 8)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch9_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_10.Visible = True
                NumericUpDown4B_10A.Visible = True
                NumericUpDown4B_10B.Visible = True
                LoadValueMeas(itm, 9)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch10_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_11.Visible = True
                NumericUpDown4B_11A.Visible = True
                NumericUpDown4B_11B.Visible = True
                LoadValueMeas(itm, 10)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch11_fgchpresent").ToString().ToLower() = "true") Then
                Label4B_12.Visible = True
                NumericUpDown4B_12A.Visible = True
                NumericUpDown4B_12B.Visible = True
                LoadValueMeas(itm, 11)
            End If

        Catch ex As Exception
            ' The exception is reported instead of rethrown, so execution continues with the
            ' hysteresis section.
            System.Windows.Forms.MessageBox.Show("Error loading channel measurement values: " & ex.Message)
        End Try

        Label9B_1.Visible = False
        NumericUpDown_9B_S1.Visible = False
        Label9B_2.Visible = False
        NumericUpDown_9B_S2.Visible = False
        Label9B_3.Visible = False
        NumericUpDown_9B_S3.Visible = False
        Label9B_4.Visible = False
        NumericUpDown_9B_S4.Visible = False
        Label9B_5.Visible = False
        NumericUpDown_9B_S5.Visible = False
        Label9B_6.Visible = False
        NumericUpDown_9B_S6.Visible = False
        Label9B_7.Visible = False
        NumericUpDown_9B_S7.Visible = False
        Label9B_8.Visible = False
        NumericUpDown_9B_S8.Visible = False
        Label9B_9.Visible = False
        NumericUpDown_9B_S9.Visible = False
        Label9B_10.Visible = False
        NumericUpDown_9B_S10.Visible = False
        Label9B_11.Visible = False
        NumericUpDown_9B_S11.Visible = False
        Label9B_12.Visible = False
        NumericUpDown_9B_S12.Visible = False

        ComboBox_9B_I1.Visible = False
        ComboBox_9B_I2.Visible = False
        ComboBox_9B_I3.Visible = False
        ComboBox_9B_I4.Visible = False
        ComboBox_9B_I5.Visible = False
        ComboBox_9B_I6.Visible = False
        ComboBox_9B_I7.Visible = False
        ComboBox_9B_I8.Visible = False
        ComboBox_9B_I9.Visible = False
        ComboBox_9B_I10.Visible = False
        ComboBox_9B_I11.Visible = False
        ComboBox_9B_I12.Visible = False



        ' This record-wide flag is read outside any Try. It sets Enabled on all twelve S/I pairs
        ' at once, independently of visibility, so a channel hidden now still carries the enabled
        ' state for when it is shown. A value of "False" or an empty value takes the Else branch.
        If (ds_infonet_server.Tables(0).Rows(itm)("fg_presenza_isteresi").ToString().ToLower() = "true") Then

            NumericUpDown_9B_S1.Enabled = True
            ComboBox_9B_I1.Enabled = True

            NumericUpDown_9B_S2.Enabled = True
            ComboBox_9B_I2.Enabled = True

            NumericUpDown_9B_S3.Enabled = True
            ComboBox_9B_I3.Enabled = True

            NumericUpDown_9B_S4.Enabled = True
            ComboBox_9B_I4.Enabled = True

            NumericUpDown_9B_S5.Enabled = True
            ComboBox_9B_I5.Enabled = True

            NumericUpDown_9B_S6.Enabled = True
            ComboBox_9B_I6.Enabled = True

            NumericUpDown_9B_S7.Enabled = True
            ComboBox_9B_I7.Enabled = True

            NumericUpDown_9B_S8.Enabled = True
            ComboBox_9B_I8.Enabled = True

            NumericUpDown_9B_S9.Enabled = True
            ComboBox_9B_I9.Enabled = True

            NumericUpDown_9B_S10.Enabled = True
            ComboBox_9B_I10.Enabled = True

            NumericUpDown_9B_S11.Enabled = True
            ComboBox_9B_I11.Enabled = True

            NumericUpDown_9B_S12.Enabled = True
            ComboBox_9B_I12.Enabled = True
        Else

            ' Both branches assign every pair, so the enabled state from a previously displayed
            ' record never carries over.
            NumericUpDown_9B_S1.Enabled = False
            ComboBox_9B_I1.Enabled = False

            NumericUpDown_9B_S2.Enabled = False
            ComboBox_9B_I2.Enabled = False

            NumericUpDown_9B_S3.Enabled = False
            ComboBox_9B_I3.Enabled = False

            NumericUpDown_9B_S4.Enabled = False
            ComboBox_9B_I4.Enabled = False

            NumericUpDown_9B_S5.Enabled = False
            ComboBox_9B_I5.Enabled = False

            NumericUpDown_9B_S6.Enabled = False
            ComboBox_9B_I6.Enabled = False

            NumericUpDown_9B_S7.Enabled = False
            ComboBox_9B_I7.Enabled = False

            NumericUpDown_9B_S8.Enabled = False
            ComboBox_9B_I8.Enabled = False

            NumericUpDown_9B_S9.Enabled = False
            ComboBox_9B_I9.Enabled = False

            NumericUpDown_9B_S10.Enabled = False
            ComboBox_9B_I10.Enabled = False

            NumericUpDown_9B_S11.Enabled = False
            ComboBox_9B_I11.Enabled = False

            NumericUpDown_9B_S12.Enabled = False
            ComboBox_9B_I12.Enabled = False

        End If


        ' This Try is separate from the measurement one, so a failure there does not block the
        ' hysteresis rows, though within this block the same stop-at-first-error behaviour
        ' applies.
        Try


            ' Copies the current captions of the 4B labels, including any text changed by
            ' LoadValueMeas above, so that each hysteresis row shows the same caption as its
            ' measurement row. The copy happens before the visibility checks, so hidden rows also
            ' get captions.
            Label9B_1.Text = Label4B_1.Text
            Label9B_2.Text = Label4B_2.Text
            Label9B_3.Text = Label4B_3.Text
            Label9B_4.Text = Label4B_4.Text
            Label9B_5.Text = Label4B_5.Text
            Label9B_6.Text = Label4B_6.Text
            Label9B_7.Text = Label4B_7.Text
            Label9B_8.Text = Label4B_8.Text
            Label9B_9.Text = Label4B_9.Text
            Label9B_10.Text = Label4B_10.Text
            Label9B_11.Text = Label4B_11.Text
            Label9B_12.Text = Label4B_12.Text

            ' The present flags are read again with the same mapping, chN to controls numbered
            ' N+1. The result matches the measurement section unless the row changed in between.
            If (ds_infonet_server.Tables(0).Rows(itm)("ch0_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_1.Visible = True
                NumericUpDown_9B_S1.Visible = True
                ComboBox_9B_I1.Visible = True
                ' loadIsteresi receives the row index and the zero-based channel number, after the
                ' row's controls have become visible.
                loadIsteresi(itm, 0)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch1_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_2.Visible = True
                NumericUpDown_9B_S2.Visible = True
                ComboBox_9B_I2.Visible = True
                loadIsteresi(itm, 1)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch2_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_3.Visible = True
                NumericUpDown_9B_S3.Visible = True
                ComboBox_9B_I3.Visible = True
                loadIsteresi(itm, 2)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch3_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_4.Visible = True
                NumericUpDown_9B_S4.Visible = True
                ComboBox_9B_I4.Visible = True
                loadIsteresi(itm, 3)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch4_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_5.Visible = True
                NumericUpDown_9B_S5.Visible = True
                ComboBox_9B_I5.Visible = True
                loadIsteresi(itm, 4)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch5_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_6.Visible = True
                NumericUpDown_9B_S6.Visible = True
                ComboBox_9B_I6.Visible = True
                loadIsteresi(itm, 5)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch6_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_7.Visible = True
                NumericUpDown_9B_S7.Visible = True
                ComboBox_9B_I7.Visible = True
                loadIsteresi(itm, 6)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch7_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_8.Visible = True
                NumericUpDown_9B_S8.Visible = True
                ComboBox_9B_I8.Visible = True
                loadIsteresi(itm, 7)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch8_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_9.Visible = True
                NumericUpDown_9B_S9.Visible = True
                ComboBox_9B_I9.Visible = True
                loadIsteresi(itm, 8)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch9_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_10.Visible = True
                NumericUpDown_9B_S10.Visible = True
                ComboBox_9B_I10.Visible = True
                loadIsteresi(itm, 9)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch10_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_11.Visible = True
                NumericUpDown_9B_S11.Visible = True
                ComboBox_9B_I11.Visible = True
                loadIsteresi(itm, 10)
            End If
            If (ds_infonet_server.Tables(0).Rows(itm)("ch11_fgchpresent").ToString().ToLower() = "true") Then
                Label9B_12.Visible = True
                NumericUpDown_9B_S12.Visible = True
                ComboBox_9B_I12.Visible = True
                loadIsteresi(itm, 11)
            End If
        Catch ex As Exception
            ' The text differs from the measurement message, so the user can tell which section
            ' failed.
            System.Windows.Forms.MessageBox.Show("Error loading channel hysteresis values: " & ex.Message)
        End Try

        ' Runs after all fields are loaded and outside any Try, so an exception from Init_flag or
        ' Init_fg_cmd propagates to the caller.
        Init_flag()

        Init_fg_cmd()

        ' Clears both command texts and hides both status pictures, so the form shows neither the
        ' online nor the offline indicator until other code sets one.
        Command1.Text = ""
        Command2.Text = ""

        PictureBox_OFF_line.Visible = False
        PictureBox_ON_line.Visible = False

    End Sub

End Class
