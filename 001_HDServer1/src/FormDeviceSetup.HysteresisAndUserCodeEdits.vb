Partial Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles KeyPress as well as ValueChanged, so a key pressed in the box marks S6 as edited
    ''' even when the value itself does not change. The KeyPressEventArgs argument is accepted
    ''' through the EventArgs parameter.
    ''' </summary>
    Private Sub NumericUpDown_9B_S6_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S6.ValueChanged, NumericUpDown_9B_S6.KeyPress
        ' While fg_load_setupED is True every change is ignored, so values assigned during that
        ' phase are not reported as user edits and do not enable Apply.
        If fg_load_setupED Then Return
        ' Any edit of S6 to S12 sets the shared fg_req_ED_soglia back to 0, while the numbered
        ' flag set next records which item changed. For example, editing S6 and then S9 leaves
        ' fg_req_ED_soglia at 0 with both fg_req_ED_soglia_6 and fg_req_ED_soglia_9 True.
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_6 = True
        ' PictureBox9B_S6 is the visible marker next to the edited control; it is only ever shown
        ' here, never hidden.
        PictureBox9B_S6.Visible = True
        Button_Apply.Enabled = True
        ' fg_modifyvalue_ED records that some field changed, and every handler in this group sets
        ' it, whichever control triggered it.
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' S7 to S12 repeat the S6 pattern with their own numbered flag and PictureBox, and they also
    ''' react to KeyPress.
    ''' </summary>
    Private Sub NumericUpDown_9B_S7_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S7.ValueChanged, NumericUpDown_9B_S7.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_7 = True
        PictureBox9B_S7.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S8_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S8.ValueChanged, NumericUpDown_9B_S8.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_8 = True
        PictureBox9B_S8.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S9_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S9.ValueChanged, NumericUpDown_9B_S9.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_9 = True
        PictureBox9B_S9.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S10_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S10.ValueChanged, NumericUpDown_9B_S10.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_10 = True
        PictureBox9B_S10.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S11_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S11.ValueChanged, NumericUpDown_9B_S11.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_11 = True
        PictureBox9B_S11.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub NumericUpDown_9B_S12_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_9B_S12.ValueChanged, NumericUpDown_9B_S12.KeyPress
        If fg_load_setupED Then Return
        fg_req_ED_soglia = 0
        fg_req_ED_soglia_12 = True
        PictureBox9B_S12.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' The I1 to I12 combo boxes react only to SelectedIndexChanged, not to KeyPress. Choosing a
    ''' different entry, by mouse or keyboard, marks the item; reselecting the entry already chosen
    ''' raises no event and marks nothing.
    ''' </summary>
    Private Sub ComboBox_9B_I1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I1.SelectedIndexChanged
        If fg_load_setupED Then Return
        ' fg_req_ED_isteresi is reset exactly as fg_req_ED_soglia is, with fg_req_ED_isteresi_1 to
        ' _12 telling which entries changed.
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_1 = True
        PictureBox9B_I1.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I2.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_2 = True
        PictureBox9B_I2.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I3.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_3 = True
        PictureBox9B_I3.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I4.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_4 = True
        PictureBox9B_I4.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I5.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_5 = True
        PictureBox9B_I5.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I6.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_6 = True
        PictureBox9B_I6.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I7.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_7 = True
        PictureBox9B_I7.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I8.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_8 = True
        PictureBox9B_I8.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I9.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_9 = True
        PictureBox9B_I9.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I10.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_10 = True
        PictureBox9B_I10.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I11.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_11 = True
        PictureBox9B_I11.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub ComboBox_9B_I12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_9B_I12.SelectedIndexChanged
        If fg_load_setupED Then Return
        fg_req_ED_isteresi = 0
        fg_req_ED_isteresi_12 = True
        PictureBox9B_I12.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' TextChanged fires on every keystroke or paste, so typing three characters runs this handler
    ''' three times, with the same result as running it once.
    ''' </summary>
    Private Sub TextBox8B_01_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_01.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch01_userCode = 0
        PictureBox8B_01.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_02_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_02.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch02_userCode = 0
        PictureBox8B_02.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_03_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_03.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch03_userCode = 0
        PictureBox8B_03.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_04_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_04.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch04_userCode = 0
        PictureBox8B_04.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_05_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_05.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch05_userCode = 0
        PictureBox8B_05.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_06_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_06.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch06_userCode = 0
        PictureBox8B_06.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_07_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_07.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch07_userCode = 0
        PictureBox8B_07.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_08_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_08.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch08_userCode = 0
        PictureBox8B_08.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_09_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_09.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch09_userCode = 0
        PictureBox8B_09.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_10_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_10.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch10_userCode = 0
        PictureBox8B_10.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    Private Sub TextBox8B_11_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_11.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch11_userCode = 0
        PictureBox8B_11.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub

    ''' <summary>
    ''' Channel 12 ends the sequence. A further channel would need the same pieces: a handler with
    ''' its Handles clause, its own fg_req_ED_chNN_userCode value, a PictureBox, and the shared
    ''' Apply and fg_modifyvalue_ED lines.
    ''' </summary>
    Private Sub TextBox8B_12_TextChanged(sender As Object, e As EventArgs) Handles TextBox8B_12.TextChanged
        If fg_load_setupED Then Return
        fg_req_ED_ch12_userCode = 0
        PictureBox8B_12.Visible = True
        Button_Apply.Enabled = True
        fg_modifyvalue_ED = True
    End Sub
End Class
