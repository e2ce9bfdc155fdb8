Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the measurement interval selection changes. Unlike the numeric handlers below, it
    ''' sets no per-item flag. It only resets fg_req_ED_meas_interval and marks the form as
    ''' modified.
    ''' </summary>
    Private Sub ComboBox3B_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3B_2.SelectedIndexChanged
        ' Selection changes made while fg_load_setupED is set return before any flag is touched,
        ' so filling the form is not taken as a user edit.
        If fg_load_setupED Then Exit Sub
        ' These handlers only write 0 or True into the fg_req_ fields and never read them, so
        ' their meaning is decided wherever they are consumed.
        fg_req_ED_meas_interval = 0
        ' Nothing in these handlers hides the marker again, even if the user restores the earlier
        ' selection.
        PictureBox3B_2.Visible = True
        ' Any single edit enables Apply, and no handler in this group ever disables it.
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' Also handles KeyPress, so typing a key flags the channel at once, even before the typed text
    ''' becomes the new Value or if it never changes the Value. The EventArgs parameter accepts
    ''' KeyPressEventArgs through relaxed delegate binding.
    ''' </summary>
    Private Sub NumericUpDown4B_1A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_1A.ValueChanged, NumericUpDown4B_1A.KeyPress
        ' LoadValueMeas assigns Maximum, Minimum and Value on this control, and those assignments
        ' can raise ValueChanged. This guard stops a load from marking every channel as edited and
        ' enabling Apply, provided fg_load_setupED is set around the load.
        If fg_load_setupED Then Return
        ' fg_req_ED_thd is reset to 0 on every low-limit edit, whichever channel it comes from.
        ' The numbered flag below records which channel changed.
        fg_req_ED_thd = 0
        ' The numbered flags are only ever set to True here, so edits to several channels add up
        ' until other code clears them. Channel 1 is the pair LoadValueMeas fills for ch = 0.
        fg_req_ED_thd_1 = True
        ' This marker, placed next to the low-limit input, shows that the channel has a pending
        ' change.
        PictureBox4B_1D.Visible = True
        Button_Apply.Enabled = True
        ' fg_modifyvalue_ED is shared by every handler in this group and is set by any interval,
        ' alarm or hysteresis edit.
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' Follows the same steps as channel 1. The twelve low-limit handlers differ only in the
    ''' numbered flag and the marker they touch.
    ''' </summary>
    Private Sub NumericUpDown4B_2A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_2A.ValueChanged, NumericUpDown4B_2A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_2 = True
        PictureBox4B_2D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_3A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_3A.ValueChanged, NumericUpDown4B_3A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_3 = True
        PictureBox4B_3D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_4A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_4A.ValueChanged, NumericUpDown4B_4A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_4 = True
        PictureBox4B_4D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' When LoadValueMeas reads tipo 252 for a channel, it disables both inputs. The user then
    ''' cannot edit them, so these flags stay unset for that channel.
    ''' </summary>
    Private Sub NumericUpDown4B_5A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_5A.ValueChanged, NumericUpDown4B_5A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_5 = True
        PictureBox4B_5D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_6A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_6A.ValueChanged, NumericUpDown4B_6A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_6 = True
        PictureBox4B_6D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_7A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_7A.ValueChanged, NumericUpDown4B_7A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_7 = True
        PictureBox4B_7D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_8A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_8A.ValueChanged, NumericUpDown4B_8A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_8 = True
        PictureBox4B_8D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_9A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_9A.ValueChanged, NumericUpDown4B_9A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_9 = True
        PictureBox4B_9D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_10A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_10A.ValueChanged, NumericUpDown4B_10A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_10 = True
        PictureBox4B_10D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_11A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_11A.ValueChanged, NumericUpDown4B_11A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_11 = True
        PictureBox4B_11D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' 4B_12A is the low-limit input that LoadValueMeas fills for ch = 11 from al_low_12.
    ''' </summary>
    Private Sub NumericUpDown4B_12A_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_12A.ValueChanged, NumericUpDown4B_12A.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thd = 0
        fg_req_ED_thd_12 = True
        PictureBox4B_12D.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' The B inputs hold the high alarm limit set by LoadValueMeas. Their handlers mirror the A
    ''' ones but reset fg_req_ED_thu, set a thu_N flag and show the U marker.
    ''' </summary>
    Private Sub NumericUpDown4B_1B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_1B.ValueChanged, NumericUpDown4B_1B.KeyPress
        If fg_load_setupED Then Return
        ' fg_req_ED_thu is kept apart from fg_req_ED_thd, so a high-limit edit leaves the
        ' low-limit state as it was.
        fg_req_ED_thu = 0
        ' The flag number matches the control suffix, which is one above the zero-based ch passed
        ' to LoadValueMeas.
        fg_req_ED_thu_1 = True
        PictureBox4B_1U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_2B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_2B.ValueChanged, NumericUpDown4B_2B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_2 = True
        PictureBox4B_2U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_3B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_3B.ValueChanged, NumericUpDown4B_3B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_3 = True
        PictureBox4B_3U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_4B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_4B.ValueChanged, NumericUpDown4B_4B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_4 = True
        PictureBox4B_4U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_5B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_5B.ValueChanged, NumericUpDown4B_5B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_5 = True
        PictureBox4B_5U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_6B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_6B.ValueChanged, NumericUpDown4B_6B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_6 = True
        PictureBox4B_6U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_7B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_7B.ValueChanged, NumericUpDown4B_7B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_7 = True
        PictureBox4B_7U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_8B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_8B.ValueChanged, NumericUpDown4B_8B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_8 = True
        PictureBox4B_8U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_9B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_9B.ValueChanged, NumericUpDown4B_9B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_9 = True
        PictureBox4B_9U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_10B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_10B.ValueChanged, NumericUpDown4B_10B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_10 = True
        PictureBox4B_10U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown4B_11B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_11B.ValueChanged, NumericUpDown4B_11B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_11 = True
        PictureBox4B_11U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' 4B_12B receives al_high_12 divided by 10 ^ res_12 during the load.
    ''' </summary>
    Private Sub NumericUpDown4B_12B_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4B_12B.ValueChanged, NumericUpDown4B_12B.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_thu = 0
        fg_req_ED_thu_12 = True
        PictureBox4B_12U.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' Hysteresis threshold handlers for the inputs that loadIsteresi fills from the
    ''' chN_isteresi_soglia columns, with N one below the S suffix. Like the alarm handlers, they
    ''' also fire on KeyPress.
    ''' </summary>
    Private Sub NumericUpDown_9B_S1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S1.ValueChanged, NumericUpDown_9B_S1.KeyPress
        ' loadIsteresi sets Value on this control, which raises ValueChanged, and this guard keeps
        ' that from counting as an edit.
        If fg_load_setupED Then Return
        ' fg_req_ED_soglia is reset to 0 on every threshold edit, and the numbered soglia flag
        ' marks which threshold changed.
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_1 = True
        PictureBox9B_S1.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' loadIsteresi disables S2 when type_2 is 252, so the user cannot raise this handler for such
    ''' a channel.
    ''' </summary>
    Private Sub NumericUpDown_9B_S2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S2.ValueChanged, NumericUpDown_9B_S2.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_2 = True
        PictureBox9B_S2.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S3.ValueChanged, NumericUpDown_9B_S3.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_3 = True
        PictureBox9B_S3.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S4.ValueChanged, NumericUpDown_9B_S4.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_4 = True
        PictureBox9B_S4.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' S5 is filled by loadIsteresi for ch = 4, from ch4_isteresi_soglia.
    ''' </summary>
    Private Sub NumericUpDown_9B_S5_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S5.ValueChanged, NumericUpDown_9B_S5.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_5 = True
        PictureBox9B_S5.Visible = True
        Button_Apply.Enabled = True
        ' As in every handler here, the form-wide flag is set last. All earlier steps have already
        ' run by the time it is set.
        fg_modifyvalue_ED = True
    End Sub
End Class
