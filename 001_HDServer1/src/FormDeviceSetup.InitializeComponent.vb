Partial Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components owns TimerImpostaED, so this releases that timer; it is skipped when
            ' disposing is False, as during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel_body = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel2A = New System.Windows.Forms.Panel()
        Me.PictureBox2A = New System.Windows.Forms.PictureBox()
        Me.Label2A = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Panel4A = New System.Windows.Forms.Panel()
        Me.PictureBox4A = New System.Windows.Forms.PictureBox()
        Me.Label4A = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Panel8A = New System.Windows.Forms.Panel()
        Me.PictureBox8A = New System.Windows.Forms.PictureBox()
        Me.Label8A = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel9A = New System.Windows.Forms.Panel()
        Me.PictureBox9A = New System.Windows.Forms.PictureBox()
        Me.Label9A = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel2B = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Label2B = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label2B_2 = New System.Windows.Forms.Label()
        Me.TextBox2B_1 = New System.Windows.Forms.TextBox()
        Me.PictureBox2B_2 = New System.Windows.Forms.PictureBox()
        Me.Label2B_3 = New System.Windows.Forms.Label()
        Me.TextBox2B_2 = New System.Windows.Forms.TextBox()
        Me.PictureBox2B_3 = New System.Windows.Forms.PictureBox()
        Me.Label3B_1 = New System.Windows.Forms.Label()
        Me.ComboBox3B_1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox3B_1 = New System.Windows.Forms.PictureBox()
        Me.Label3B_2 = New System.Windows.Forms.Label()
        Me.ComboBox3B_2 = New System.Windows.Forms.ComboBox()
        Me.PictureBox3B_2 = New System.Windows.Forms.PictureBox()
        Me.Label3B_3 = New System.Windows.Forms.Label()
        Me.Panel4B = New System.Windows.Forms.Panel()
        Me.Panel61 = New System.Windows.Forms.Panel()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.Label4B = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label4B_1T = New System.Windows.Forms.Label()
        Me.Label4B_2T = New System.Windows.Forms.Label()
        Me.Label4B_3T = New System.Windows.Forms.Label()
        Me.Label4B_1 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_1A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_1D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_1B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_1U = New System.Windows.Forms.PictureBox()
        Me.Label4B_2 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_2A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_2D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_2B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_2U = New System.Windows.Forms.PictureBox()
        Me.Label4B_3 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_3A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_3D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_3B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_3U = New System.Windows.Forms.PictureBox()
        Me.Label4B_4 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_4A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_4D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_4B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_4U = New System.Windows.Forms.PictureBox()
        Me.Label4B_5 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_5A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_5D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_5B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_5U = New System.Windows.Forms.PictureBox()
        Me.Label4B_6 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_6A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_6D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_6B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_6U = New System.Windows.Forms.PictureBox()
        Me.Label4B_7 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_7A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_7D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_7B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_7U = New System.Windows.Forms.PictureBox()
        Me.Label4B_8 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_8A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_8D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_8B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_8U = New System.Windows.Forms.PictureBox()
        Me.Label4B_9 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_9A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_9D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_9B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_9U = New System.Windows.Forms.PictureBox()
        Me.Label4B_10 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_10A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_10D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_10B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_10U = New System.Windows.Forms.PictureBox()
        Me.Label4B_11 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_11A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_11D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_11B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_11U = New System.Windows.Forms.PictureBox()
        Me.Label4B_12 = New System.Windows.Forms.Label()
        Me.NumericUpDown4B_12A = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_12D = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown4B_12B = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox4B_12U = New System.Windows.Forms.PictureBox()
        Me.Panel9B = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox43 = New System.Windows.Forms.PictureBox()
        Me.Label9B = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label9B_1T = New System.Windows.Forms.Label()
        Me.Label9B_2T = New System.Windows.Forms.Label()
        Me.Label9B_3T = New System.Windows.Forms.Label()
        Me.Label9B_1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S1 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S1 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I1 = New System.Windows.Forms.PictureBox()
        Me.Label9B_2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S2 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S2 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I2 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I2 = New System.Windows.Forms.PictureBox()
        Me.Label9B_3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S3 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S3 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I3 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I3 = New System.Windows.Forms.PictureBox()
        Me.Label9B_4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S4 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S4 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I4 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I4 = New System.Windows.Forms.PictureBox()
        Me.Label9B_5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S5 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S5 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I5 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I5 = New System.Windows.Forms.PictureBox()
        Me.Label9B_6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S6 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S6 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I6 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I6 = New System.Windows.Forms.PictureBox()
        Me.Label9B_7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S7 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S7 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I7 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I7 = New System.Windows.Forms.PictureBox()
        Me.Label9B_8 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S8 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S8 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I8 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I8 = New System.Windows.Forms.PictureBox()
        Me.Label9B_9 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S9 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S9 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I9 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I9 = New System.Windows.Forms.PictureBox()
        Me.Label9B_10 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S10 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S10 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I10 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I10 = New System.Windows.Forms.PictureBox()
        Me.Label9B_11 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S11 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S11 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I11 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I11 = New System.Windows.Forms.PictureBox()
        Me.Label9B_12 = New System.Windows.Forms.Label()
        Me.NumericUpDown_9B_S12 = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox9B_S12 = New System.Windows.Forms.PictureBox()
        Me.ComboBox_9B_I12 = New System.Windows.Forms.ComboBox()
        Me.PictureBox9B_I12 = New System.Windows.Forms.PictureBox()
        Me.Panel8B = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.Label8B = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Panel8B_1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelCh = New System.Windows.Forms.Label()
        Me.LabelM = New System.Windows.Forms.Label()
        Me.Label8B_1 = New System.Windows.Forms.Label()
        Me.LabelR = New System.Windows.Forms.Label()
        Me.LabelUM = New System.Windows.Forms.Label()
        Me.Label8B_01 = New System.Windows.Forms.Label()
        Me.LabelM_01 = New System.Windows.Forms.Label()
        Me.TextBox8B_01 = New System.Windows.Forms.TextBox()
        Me.LabelR_01 = New System.Windows.Forms.Label()
        Me.LabelUM_01 = New System.Windows.Forms.Label()
        Me.PictureBox8B_01 = New System.Windows.Forms.PictureBox()
        Me.Label8B_02 = New System.Windows.Forms.Label()
        Me.LabelM_02 = New System.Windows.Forms.Label()
        Me.TextBox8B_02 = New System.Windows.Forms.TextBox()
        Me.LabelR_02 = New System.Windows.Forms.Label()
        Me.LabelUM_02 = New System.Windows.Forms.Label()
        Me.PictureBox8B_02 = New System.Windows.Forms.PictureBox()
        Me.Label8B_03 = New System.Windows.Forms.Label()
        Me.LabelM_03 = New System.Windows.Forms.Label()
        Me.TextBox8B_03 = New System.Windows.Forms.TextBox()
        Me.LabelR_03 = New System.Windows.Forms.Label()
        Me.LabelUM_03 = New System.Windows.Forms.Label()
        Me.PictureBox8B_03 = New System.Windows.Forms.PictureBox()
        Me.Label8B_04 = New System.Windows.Forms.Label()
        Me.LabelM_04 = New System.Windows.Forms.Label()
        Me.TextBox8B_04 = New System.Windows.Forms.TextBox()
        Me.LabelR_04 = New System.Windows.Forms.Label()
        Me.LabelUM_04 = New System.Windows.Forms.Label()
        Me.PictureBox8B_04 = New System.Windows.Forms.PictureBox()
        Me.Label8B_05 = New System.Windows.Forms.Label()
        Me.LabelM_05 = New System.Windows.Forms.Label()
        Me.TextBox8B_05 = New System.Windows.Forms.TextBox()
        Me.LabelR_05 = New System.Windows.Forms.Label()
        Me.LabelUM_05 = New System.Windows.Forms.Label()
        Me.PictureBox8B_05 = New System.Windows.Forms.PictureBox()
        Me.Label8B_06 = New System.Windows.Forms.Label()
        Me.LabelM_06 = New System.Windows.Forms.Label()
        Me.TextBox8B_06 = New System.Windows.Forms.TextBox()
        Me.LabelR_06 = New System.Windows.Forms.Label()
        Me.LabelUM_06 = New System.Windows.Forms.Label()
        Me.PictureBox8B_06 = New System.Windows.Forms.PictureBox()
        Me.Label8B_07 = New System.Windows.Forms.Label()
        Me.LabelM_07 = New System.Windows.Forms.Label()
        Me.TextBox8B_07 = New System.Windows.Forms.TextBox()
        Me.LabelR_07 = New System.Windows.Forms.Label()
        Me.LabelUM_07 = New System.Windows.Forms.Label()
        Me.PictureBox8B_07 = New System.Windows.Forms.PictureBox()
        Me.Label8B_08 = New System.Windows.Forms.Label()
        Me.LabelM_08 = New System.Windows.Forms.Label()
        Me.TextBox8B_08 = New System.Windows.Forms.TextBox()
        Me.LabelR_08 = New System.Windows.Forms.Label()
        Me.LabelUM_08 = New System.Windows.Forms.Label()
        Me.PictureBox8B_08 = New System.Windows.Forms.PictureBox()
        Me.Label8B_09 = New System.Windows.Forms.Label()
        Me.LabelM_09 = New System.Windows.Forms.Label()
        Me.TextBox8B_09 = New System.Windows.Forms.TextBox()
        Me.LabelR_09 = New System.Windows.Forms.Label()
        Me.LabelUM_09 = New System.Windows.Forms.Label()
        Me.PictureBox8B_09 = New System.Windows.Forms.PictureBox()
        Me.Label8B_10 = New System.Windows.Forms.Label()
        Me.LabelM_10 = New System.Windows.Forms.Label()
        Me.TextBox8B_10 = New System.Windows.Forms.TextBox()
        Me.LabelR_10 = New System.Windows.Forms.Label()
        Me.LabelUM_10 = New System.Windows.Forms.Label()
        Me.PictureBox8B_10 = New System.Windows.Forms.PictureBox()
        Me.Label8B_11 = New System.Windows.Forms.Label()
        Me.LabelM_11 = New System.Windows.Forms.Label()
        Me.TextBox8B_11 = New System.Windows.Forms.TextBox()
        Me.LabelR_11 = New System.Windows.Forms.Label()
        Me.LabelUM_11 = New System.Windows.Forms.Label()
        Me.PictureBox8B_11 = New System.Windows.Forms.PictureBox()
        Me.Label8B_12 = New System.Windows.Forms.Label()
        Me.LabelM_12 = New System.Windows.Forms.Label()
        Me.TextBox8B_12 = New System.Windows.Forms.TextBox()
        Me.LabelR_12 = New System.Windows.Forms.Label()
        Me.LabelUM_12 = New System.Windows.Forms.Label()
        Me.PictureBox8B_12 = New System.Windows.Forms.PictureBox()
        Me.Label8B_13 = New System.Windows.Forms.Label()
        Me.LabelM_13 = New System.Windows.Forms.Label()
        Me.LabelR_13 = New System.Windows.Forms.Label()
        Me.LabelUM_13 = New System.Windows.Forms.Label()
        Me.Label8B_14 = New System.Windows.Forms.Label()
        Me.LabelM_14 = New System.Windows.Forms.Label()
        Me.LabelR_14 = New System.Windows.Forms.Label()
        Me.LabelUM_14 = New System.Windows.Forms.Label()
        Me.Panel_bottom2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox_ON_line = New System.Windows.Forms.PictureBox()
        Me.PictureBox_OFF_line = New System.Windows.Forms.PictureBox()
        Me.Command1 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Label()
        Me.ListBox_SerCmd = New System.Windows.Forms.ListBox()
        Me.m_hexEditReceive = New System.Windows.Forms.TextBox()
        Me.Button_Reload = New System.Windows.Forms.Button()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Bt_exit = New System.Windows.Forms.Button()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.Label4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerImpostaED = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_body.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2A.SuspendLayout()
        Me.Panel4A.SuspendLayout()
        Me.Panel8A.SuspendLayout()
        Me.Panel9A.SuspendLayout()
        Me.Panel2B.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel4B.SuspendLayout()
        Me.Panel61.SuspendLayout()
        Me.Panel9B.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel8B.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8B_1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel_bottom2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_body
        '
        Me.Panel_body.Controls.Add(Me.Panel8B)
        Me.Panel_body.Controls.Add(Me.Panel9B)
        Me.Panel_body.Controls.Add(Me.Panel4B)
        Me.Panel_body.Controls.Add(Me.Panel2B)
        Me.Panel_body.Controls.Add(Me.Panel9)
        Me.Panel_body.Location = New System.Drawing.Point(0, 0)
        Me.Panel_body.Name = "Panel_body"
        Me.Panel_body.Size = New System.Drawing.Size(697, 452)
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Panel9A)
        Me.Panel9.Controls.Add(Me.Panel8A)
        Me.Panel9.Controls.Add(Me.Panel4A)
        Me.Panel9.Controls.Add(Me.Panel2A)
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Location = New System.Drawing.Point(9, 9)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(162, 164)
        '
        'Panel2A
        '
        Me.Panel2A.Controls.Add(Me.Label74)
        Me.Panel2A.Controls.Add(Me.Label2A)
        Me.Panel2A.Controls.Add(Me.PictureBox2A)
        Me.Panel2A.Location = New System.Drawing.Point(0, 0)
        Me.Panel2A.Name = "Panel2A"
        Me.Panel2A.Size = New System.Drawing.Size(160, 40)
        Me.PictureBox2A.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox2A.Name = "PictureBox2A"
        Me.PictureBox2A.Size = New System.Drawing.Size(32, 32)
        Me.Label2A.Location = New System.Drawing.Point(40, 0)
        Me.Label2A.Name = "Label2A"
        Me.Label2A.Size = New System.Drawing.Size(120, 39)
        Me.Label2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label74.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(0, 39)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(160, 1)
        '
        'Panel4A
        '
        Me.Panel4A.Controls.Add(Me.Label70)
        Me.Panel4A.Controls.Add(Me.Label4A)
        Me.Panel4A.Controls.Add(Me.PictureBox4A)
        Me.Panel4A.Location = New System.Drawing.Point(0, 41)
        Me.Panel4A.Name = "Panel4A"
        Me.Panel4A.Size = New System.Drawing.Size(160, 40)
        Me.PictureBox4A.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox4A.Name = "PictureBox4A"
        Me.PictureBox4A.Size = New System.Drawing.Size(32, 32)
        Me.Label4A.Location = New System.Drawing.Point(40, 0)
        Me.Label4A.Name = "Label4A"
        Me.Label4A.Size = New System.Drawing.Size(120, 39)
        Me.Label4A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label70.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(0, 39)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(160, 1)
        '
        'Panel8A
        '
        Me.Panel8A.Controls.Add(Me.Label3)
        Me.Panel8A.Controls.Add(Me.Label8A)
        Me.Panel8A.Controls.Add(Me.PictureBox8A)
        Me.Panel8A.Location = New System.Drawing.Point(0, 82)
        Me.Panel8A.Name = "Panel8A"
        Me.Panel8A.Size = New System.Drawing.Size(160, 40)
        Me.PictureBox8A.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox8A.Name = "PictureBox8A"
        Me.PictureBox8A.Size = New System.Drawing.Size(32, 32)
        Me.Label8A.Location = New System.Drawing.Point(40, 0)
        Me.Label8A.Name = "Label8A"
        Me.Label8A.Size = New System.Drawing.Size(120, 39)
        Me.Label8A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(0, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 1)
        '
        'Panel9A
        '
        Me.Panel9A.Controls.Add(Me.Label37)
        Me.Panel9A.Controls.Add(Me.Label9A)
        Me.Panel9A.Controls.Add(Me.PictureBox9A)
        Me.Panel9A.Location = New System.Drawing.Point(0, 123)
        Me.Panel9A.Name = "Panel9A"
        Me.Panel9A.Size = New System.Drawing.Size(160, 40)
        Me.PictureBox9A.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox9A.Name = "PictureBox9A"
        Me.PictureBox9A.Size = New System.Drawing.Size(32, 32)
        Me.Label9A.Location = New System.Drawing.Point(40, 0)
        Me.Label9A.Name = "Label9A"
        Me.Label9A.Size = New System.Drawing.Size(120, 39)
        Me.Label9A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(0, 39)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(160, 1)
        '
        'Panel2B
        '
        Me.Panel2B.Controls.Add(Me.Label3B_3)
        Me.Panel2B.Controls.Add(Me.PictureBox3B_2)
        Me.Panel2B.Controls.Add(Me.ComboBox3B_2)
        Me.Panel2B.Controls.Add(Me.Label3B_2)
        Me.Panel2B.Controls.Add(Me.PictureBox3B_1)
        Me.Panel2B.Controls.Add(Me.ComboBox3B_1)
        Me.Panel2B.Controls.Add(Me.Label3B_1)
        Me.Panel2B.Controls.Add(Me.PictureBox2B_3)
        Me.Panel2B.Controls.Add(Me.TextBox2B_2)
        Me.Panel2B.Controls.Add(Me.Label2B_3)
        Me.Panel2B.Controls.Add(Me.PictureBox2B_2)
        Me.Panel2B.Controls.Add(Me.TextBox2B_1)
        Me.Panel2B.Controls.Add(Me.Label2B_2)
        Me.Panel2B.Controls.Add(Me.Panel30)
        Me.Panel2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2B.Location = New System.Drawing.Point(182, 9)
        Me.Panel2B.Name = "Panel2B"
        Me.Panel2B.Size = New System.Drawing.Size(508, 440)
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.Label58)
        Me.Panel30.Controls.Add(Me.Label2B)
        Me.Panel30.Controls.Add(Me.PictureBox23)
        Me.Panel30.Location = New System.Drawing.Point(0, 0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(506, 30)
        Me.PictureBox23.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(24, 24)
        Me.Label2B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2B.Location = New System.Drawing.Point(32, 0)
        Me.Label2B.Name = "Label2B"
        Me.Label2B.Size = New System.Drawing.Size(468, 29)
        Me.Label2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(0, 29)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(506, 1)
        Me.Label2B_2.AutoSize = True
        Me.Label2B_2.Location = New System.Drawing.Point(10, 48)
        Me.Label2B_2.Name = "Label2B_2"
        Me.TextBox2B_1.Location = New System.Drawing.Point(220, 45)
        Me.TextBox2B_1.Name = "TextBox2B_1"
        Me.TextBox2B_1.Size = New System.Drawing.Size(200, 20)
        Me.TextBox2B_1.TabIndex = 0
        Me.PictureBox2B_2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox2B_2.Location = New System.Drawing.Point(426, 47)
        Me.PictureBox2B_2.Name = "PictureBox2B_2"
        Me.PictureBox2B_2.Size = New System.Drawing.Size(16, 16)
        Me.Label2B_3.AutoSize = True
        Me.Label2B_3.Location = New System.Drawing.Point(10, 78)
        Me.Label2B_3.Name = "Label2B_3"
        Me.TextBox2B_2.Location = New System.Drawing.Point(220, 75)
        Me.TextBox2B_2.Name = "TextBox2B_2"
        Me.TextBox2B_2.Size = New System.Drawing.Size(200, 20)
        Me.TextBox2B_2.TabIndex = 1
        Me.PictureBox2B_3.BackColor = System.Drawing.Color.Orange
        Me.PictureBox2B_3.Location = New System.Drawing.Point(426, 77)
        Me.PictureBox2B_3.Name = "PictureBox2B_3"
        Me.PictureBox2B_3.Size = New System.Drawing.Size(16, 16)
        Me.Label3B_1.AutoSize = True
        Me.Label3B_1.Location = New System.Drawing.Point(10, 108)
        Me.Label3B_1.Name = "Label3B_1"
        Me.ComboBox3B_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3B_1.Location = New System.Drawing.Point(220, 105)
        Me.ComboBox3B_1.Name = "ComboBox3B_1"
        Me.ComboBox3B_1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox3B_1.TabIndex = 2
        Me.PictureBox3B_1.BackColor = System.Drawing.Color.Orange
        Me.PictureBox3B_1.Location = New System.Drawing.Point(426, 107)
        Me.PictureBox3B_1.Name = "PictureBox3B_1"
        Me.PictureBox3B_1.Size = New System.Drawing.Size(16, 16)
        Me.Label3B_2.AutoSize = True
        Me.Label3B_2.Location = New System.Drawing.Point(10, 138)
        Me.Label3B_2.Name = "Label3B_2"
        Me.ComboBox3B_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3B_2.Location = New System.Drawing.Point(220, 135)
        Me.ComboBox3B_2.Name = "ComboBox3B_2"
        Me.ComboBox3B_2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox3B_2.TabIndex = 3
        Me.PictureBox3B_2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox3B_2.Location = New System.Drawing.Point(426, 137)
        Me.PictureBox3B_2.Name = "PictureBox3B_2"
        Me.PictureBox3B_2.Size = New System.Drawing.Size(16, 16)
        Me.Label3B_3.AutoSize = True
        Me.Label3B_3.Location = New System.Drawing.Point(10, 170)
        Me.Label3B_3.Name = "Label3B_3"
        '
        'Panel4B
        '
        Me.Panel4B.Controls.Add(Me.PictureBox4B_12U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_12B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_12D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_12A)
        Me.Panel4B.Controls.Add(Me.Label4B_12)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_11U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_11B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_11D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_11A)
        Me.Panel4B.Controls.Add(Me.Label4B_11)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_10U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_10B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_10D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_10A)
        Me.Panel4B.Controls.Add(Me.Label4B_10)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_9U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_9B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_9D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_9A)
        Me.Panel4B.Controls.Add(Me.Label4B_9)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_8U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_8B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_8D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_8A)
        Me.Panel4B.Controls.Add(Me.Label4B_8)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_7U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_7B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_7D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_7A)
        Me.Panel4B.Controls.Add(Me.Label4B_7)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_6U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_6B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_6D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_6A)
        Me.Panel4B.Controls.Add(Me.Label4B_6)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_5U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_5B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_5D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_5A)
        Me.Panel4B.Controls.Add(Me.Label4B_5)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_4U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_4B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_4D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_4A)
        Me.Panel4B.Controls.Add(Me.Label4B_4)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_3U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_3B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_3D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_3A)
        Me.Panel4B.Controls.Add(Me.Label4B_3)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_2U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_2B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_2D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_2A)
        Me.Panel4B.Controls.Add(Me.Label4B_2)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_1U)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_1B)
        Me.Panel4B.Controls.Add(Me.PictureBox4B_1D)
        Me.Panel4B.Controls.Add(Me.NumericUpDown4B_1A)
        Me.Panel4B.Controls.Add(Me.Label4B_1)
        Me.Panel4B.Controls.Add(Me.Label4B_3T)
        Me.Panel4B.Controls.Add(Me.Label4B_2T)
        Me.Panel4B.Controls.Add(Me.Label4B_1T)
        Me.Panel4B.Controls.Add(Me.Panel61)
        Me.Panel4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4B.Location = New System.Drawing.Point(182, 9)
        Me.Panel4B.Name = "Panel4B"
        Me.Panel4B.Size = New System.Drawing.Size(508, 440)
        '
        'Panel61
        '
        Me.Panel61.Controls.Add(Me.Label60)
        Me.Panel61.Controls.Add(Me.Label4B)
        Me.Panel61.Controls.Add(Me.PictureBox26)
        Me.Panel61.Location = New System.Drawing.Point(0, 0)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(506, 30)
        Me.PictureBox26.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(24, 24)
        Me.Label4B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4B.Location = New System.Drawing.Point(32, 0)
        Me.Label4B.Name = "Label4B"
        Me.Label4B.Size = New System.Drawing.Size(468, 29)
        Me.Label4B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(0, 29)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(506, 1)
        Me.Label4B_1T.AutoSize = True
        Me.Label4B_1T.Location = New System.Drawing.Point(10, 38)
        Me.Label4B_1T.Name = "Label4B_1T"
        Me.Label4B_2T.AutoSize = True
        Me.Label4B_2T.Location = New System.Drawing.Point(220, 38)
        Me.Label4B_2T.Name = "Label4B_2T"
        Me.Label4B_3T.AutoSize = True
        Me.Label4B_3T.Location = New System.Drawing.Point(350, 38)
        Me.Label4B_3T.Name = "Label4B_3T"
        Me.Label4B_1.AutoSize = True
        Me.Label4B_1.Location = New System.Drawing.Point(10, 63)
        Me.Label4B_1.Name = "Label4B_1"
        Me.NumericUpDown4B_1A.Location = New System.Drawing.Point(220, 60)
        Me.NumericUpDown4B_1A.Name = "NumericUpDown4B_1A"
        Me.NumericUpDown4B_1A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_1A.TabIndex = 0
        Me.PictureBox4B_1D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_1D.Location = New System.Drawing.Point(324, 62)
        Me.PictureBox4B_1D.Name = "PictureBox4B_1D"
        Me.PictureBox4B_1D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_1B.Location = New System.Drawing.Point(350, 60)
        Me.NumericUpDown4B_1B.Name = "NumericUpDown4B_1B"
        Me.NumericUpDown4B_1B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_1B.TabIndex = 1
        Me.PictureBox4B_1U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_1U.Location = New System.Drawing.Point(454, 62)
        Me.PictureBox4B_1U.Name = "PictureBox4B_1U"
        Me.PictureBox4B_1U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_2.AutoSize = True
        Me.Label4B_2.Location = New System.Drawing.Point(10, 93)
        Me.Label4B_2.Name = "Label4B_2"
        Me.NumericUpDown4B_2A.Location = New System.Drawing.Point(220, 90)
        Me.NumericUpDown4B_2A.Name = "NumericUpDown4B_2A"
        Me.NumericUpDown4B_2A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_2A.TabIndex = 2
        Me.PictureBox4B_2D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_2D.Location = New System.Drawing.Point(324, 92)
        Me.PictureBox4B_2D.Name = "PictureBox4B_2D"
        Me.PictureBox4B_2D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_2B.Location = New System.Drawing.Point(350, 90)
        Me.NumericUpDown4B_2B.Name = "NumericUpDown4B_2B"
        Me.NumericUpDown4B_2B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_2B.TabIndex = 3
        Me.PictureBox4B_2U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_2U.Location = New System.Drawing.Point(454, 92)
        Me.PictureBox4B_2U.Name = "PictureBox4B_2U"
        Me.PictureBox4B_2U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_3.AutoSize = True
        Me.Label4B_3.Location = New System.Drawing.Point(10, 123)
        Me.Label4B_3.Name = "Label4B_3"
        Me.NumericUpDown4B_3A.Location = New System.Drawing.Point(220, 120)
        Me.NumericUpDown4B_3A.Name = "NumericUpDown4B_3A"
        Me.NumericUpDown4B_3A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_3A.TabIndex = 4
        Me.PictureBox4B_3D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_3D.Location = New System.Drawing.Point(324, 122)
        Me.PictureBox4B_3D.Name = "PictureBox4B_3D"
        Me.PictureBox4B_3D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_3B.Location = New System.Drawing.Point(350, 120)
        Me.NumericUpDown4B_3B.Name = "NumericUpDown4B_3B"
        Me.NumericUpDown4B_3B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_3B.TabIndex = 5
        Me.PictureBox4B_3U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_3U.Location = New System.Drawing.Point(454, 122)
        Me.PictureBox4B_3U.Name = "PictureBox4B_3U"
        Me.PictureBox4B_3U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_4.AutoSize = True
        Me.Label4B_4.Location = New System.Drawing.Point(10, 153)
        Me.Label4B_4.Name = "Label4B_4"
        Me.NumericUpDown4B_4A.Location = New System.Drawing.Point(220, 150)
        Me.NumericUpDown4B_4A.Name = "NumericUpDown4B_4A"
        Me.NumericUpDown4B_4A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_4A.TabIndex = 6
        Me.PictureBox4B_4D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_4D.Location = New System.Drawing.Point(324, 152)
        Me.PictureBox4B_4D.Name = "PictureBox4B_4D"
        Me.PictureBox4B_4D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_4B.Location = New System.Drawing.Point(350, 150)
        Me.NumericUpDown4B_4B.Name = "NumericUpDown4B_4B"
        Me.NumericUpDown4B_4B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_4B.TabIndex = 7
        Me.PictureBox4B_4U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_4U.Location = New System.Drawing.Point(454, 152)
        Me.PictureBox4B_4U.Name = "PictureBox4B_4U"
        Me.PictureBox4B_4U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_5.AutoSize = True
        Me.Label4B_5.Location = New System.Drawing.Point(10, 183)
        Me.Label4B_5.Name = "Label4B_5"
        Me.NumericUpDown4B_5A.Location = New System.Drawing.Point(220, 180)
        Me.NumericUpDown4B_5A.Name = "NumericUpDown4B_5A"
        Me.NumericUpDown4B_5A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_5A.TabIndex = 8
        Me.PictureBox4B_5D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_5D.Location = New System.Drawing.Point(324, 182)
        Me.PictureBox4B_5D.Name = "PictureBox4B_5D"
        Me.PictureBox4B_5D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_5B.Location = New System.Drawing.Point(350, 180)
        Me.NumericUpDown4B_5B.Name = "NumericUpDown4B_5B"
        Me.NumericUpDown4B_5B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_5B.TabIndex = 9
        Me.PictureBox4B_5U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_5U.Location = New System.Drawing.Point(454, 182)
        Me.PictureBox4B_5U.Name = "PictureBox4B_5U"
        Me.PictureBox4B_5U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_6.AutoSize = True
        Me.Label4B_6.Location = New System.Drawing.Point(10, 213)
        Me.Label4B_6.Name = "Label4B_6"
        Me.NumericUpDown4B_6A.Location = New System.Drawing.Point(220, 210)
        Me.NumericUpDown4B_6A.Name = "NumericUpDown4B_6A"
        Me.NumericUpDown4B_6A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_6A.TabIndex = 10
        Me.PictureBox4B_6D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_6D.Location = New System.Drawing.Point(324, 212)
        Me.PictureBox4B_6D.Name = "PictureBox4B_6D"
        Me.PictureBox4B_6D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_6B.Location = New System.Drawing.Point(350, 210)
        Me.NumericUpDown4B_6B.Name = "NumericUpDown4B_6B"
        Me.NumericUpDown4B_6B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_6B.TabIndex = 11
        Me.PictureBox4B_6U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_6U.Location = New System.Drawing.Point(454, 212)
        Me.PictureBox4B_6U.Name = "PictureBox4B_6U"
        Me.PictureBox4B_6U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_7.AutoSize = True
        Me.Label4B_7.Location = New System.Drawing.Point(10, 243)
        Me.Label4B_7.Name = "Label4B_7"
        Me.NumericUpDown4B_7A.Location = New System.Drawing.Point(220, 240)
        Me.NumericUpDown4B_7A.Name = "NumericUpDown4B_7A"
        Me.NumericUpDown4B_7A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_7A.TabIndex = 12
        Me.PictureBox4B_7D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_7D.Location = New System.Drawing.Point(324, 242)
        Me.PictureBox4B_7D.Name = "PictureBox4B_7D"
        Me.PictureBox4B_7D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_7B.Location = New System.Drawing.Point(350, 240)
        Me.NumericUpDown4B_7B.Name = "NumericUpDown4B_7B"
        Me.NumericUpDown4B_7B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_7B.TabIndex = 13
        Me.PictureBox4B_7U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_7U.Location = New System.Drawing.Point(454, 242)
        Me.PictureBox4B_7U.Name = "PictureBox4B_7U"
        Me.PictureBox4B_7U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_8.AutoSize = True
        Me.Label4B_8.Location = New System.Drawing.Point(10, 273)
        Me.Label4B_8.Name = "Label4B_8"
        Me.NumericUpDown4B_8A.Location = New System.Drawing.Point(220, 270)
        Me.NumericUpDown4B_8A.Name = "NumericUpDown4B_8A"
        Me.NumericUpDown4B_8A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_8A.TabIndex = 14
        Me.PictureBox4B_8D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_8D.Location = New System.Drawing.Point(324, 272)
        Me.PictureBox4B_8D.Name = "PictureBox4B_8D"
        Me.PictureBox4B_8D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_8B.Location = New System.Drawing.Point(350, 270)
        Me.NumericUpDown4B_8B.Name = "NumericUpDown4B_8B"
        Me.NumericUpDown4B_8B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_8B.TabIndex = 15
        Me.PictureBox4B_8U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_8U.Location = New System.Drawing.Point(454, 272)
        Me.PictureBox4B_8U.Name = "PictureBox4B_8U"
        Me.PictureBox4B_8U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_9.AutoSize = True
        Me.Label4B_9.Location = New System.Drawing.Point(10, 303)
        Me.Label4B_9.Name = "Label4B_9"
        Me.NumericUpDown4B_9A.Location = New System.Drawing.Point(220, 300)
        Me.NumericUpDown4B_9A.Name = "NumericUpDown4B_9A"
        Me.NumericUpDown4B_9A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_9A.TabIndex = 16
        Me.PictureBox4B_9D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_9D.Location = New System.Drawing.Point(324, 302)
        Me.PictureBox4B_9D.Name = "PictureBox4B_9D"
        Me.PictureBox4B_9D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_9B.Location = New System.Drawing.Point(350, 300)
        Me.NumericUpDown4B_9B.Name = "NumericUpDown4B_9B"
        Me.NumericUpDown4B_9B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_9B.TabIndex = 17
        Me.PictureBox4B_9U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_9U.Location = New System.Drawing.Point(454, 302)
        Me.PictureBox4B_9U.Name = "PictureBox4B_9U"
        Me.PictureBox4B_9U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_10.AutoSize = True
        Me.Label4B_10.Location = New System.Drawing.Point(10, 333)
        Me.Label4B_10.Name = "Label4B_10"
        Me.NumericUpDown4B_10A.Location = New System.Drawing.Point(220, 330)
        Me.NumericUpDown4B_10A.Name = "NumericUpDown4B_10A"
        Me.NumericUpDown4B_10A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_10A.TabIndex = 18
        Me.PictureBox4B_10D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_10D.Location = New System.Drawing.Point(324, 332)
        Me.PictureBox4B_10D.Name = "PictureBox4B_10D"
        Me.PictureBox4B_10D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_10B.Location = New System.Drawing.Point(350, 330)
        Me.NumericUpDown4B_10B.Name = "NumericUpDown4B_10B"
        Me.NumericUpDown4B_10B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_10B.TabIndex = 19
        Me.PictureBox4B_10U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_10U.Location = New System.Drawing.Point(454, 332)
        Me.PictureBox4B_10U.Name = "PictureBox4B_10U"
        Me.PictureBox4B_10U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_11.AutoSize = True
        Me.Label4B_11.Location = New System.Drawing.Point(10, 363)
        Me.Label4B_11.Name = "Label4B_11"
        Me.NumericUpDown4B_11A.Location = New System.Drawing.Point(220, 360)
        Me.NumericUpDown4B_11A.Name = "NumericUpDown4B_11A"
        Me.NumericUpDown4B_11A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_11A.TabIndex = 20
        Me.PictureBox4B_11D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_11D.Location = New System.Drawing.Point(324, 362)
        Me.PictureBox4B_11D.Name = "PictureBox4B_11D"
        Me.PictureBox4B_11D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_11B.Location = New System.Drawing.Point(350, 360)
        Me.NumericUpDown4B_11B.Name = "NumericUpDown4B_11B"
        Me.NumericUpDown4B_11B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_11B.TabIndex = 21
        Me.PictureBox4B_11U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_11U.Location = New System.Drawing.Point(454, 362)
        Me.PictureBox4B_11U.Name = "PictureBox4B_11U"
        Me.PictureBox4B_11U.Size = New System.Drawing.Size(16, 16)
        Me.Label4B_12.AutoSize = True
        Me.Label4B_12.Location = New System.Drawing.Point(10, 393)
        Me.Label4B_12.Name = "Label4B_12"
        Me.NumericUpDown4B_12A.Location = New System.Drawing.Point(220, 390)
        Me.NumericUpDown4B_12A.Name = "NumericUpDown4B_12A"
        Me.NumericUpDown4B_12A.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_12A.TabIndex = 22
        Me.PictureBox4B_12D.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_12D.Location = New System.Drawing.Point(324, 392)
        Me.PictureBox4B_12D.Name = "PictureBox4B_12D"
        Me.PictureBox4B_12D.Size = New System.Drawing.Size(16, 16)
        Me.NumericUpDown4B_12B.Location = New System.Drawing.Point(350, 390)
        Me.NumericUpDown4B_12B.Name = "NumericUpDown4B_12B"
        Me.NumericUpDown4B_12B.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown4B_12B.TabIndex = 23
        Me.PictureBox4B_12U.BackColor = System.Drawing.Color.Orange
        Me.PictureBox4B_12U.Location = New System.Drawing.Point(454, 392)
        Me.PictureBox4B_12U.Name = "PictureBox4B_12U"
        Me.PictureBox4B_12U.Size = New System.Drawing.Size(16, 16)
        '
        'Panel9B
        '
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I12)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I12)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S12)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S12)
        Me.Panel9B.Controls.Add(Me.Label9B_12)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I11)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I11)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S11)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S11)
        Me.Panel9B.Controls.Add(Me.Label9B_11)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I10)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I10)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S10)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S10)
        Me.Panel9B.Controls.Add(Me.Label9B_10)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I9)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I9)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S9)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S9)
        Me.Panel9B.Controls.Add(Me.Label9B_9)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I8)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I8)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S8)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S8)
        Me.Panel9B.Controls.Add(Me.Label9B_8)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I7)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I7)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S7)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S7)
        Me.Panel9B.Controls.Add(Me.Label9B_7)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I6)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I6)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S6)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S6)
        Me.Panel9B.Controls.Add(Me.Label9B_6)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I5)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I5)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S5)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S5)
        Me.Panel9B.Controls.Add(Me.Label9B_5)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I4)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I4)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S4)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S4)
        Me.Panel9B.Controls.Add(Me.Label9B_4)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I3)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I3)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S3)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S3)
        Me.Panel9B.Controls.Add(Me.Label9B_3)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I2)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I2)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S2)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S2)
        Me.Panel9B.Controls.Add(Me.Label9B_2)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_I1)
        Me.Panel9B.Controls.Add(Me.ComboBox_9B_I1)
        Me.Panel9B.Controls.Add(Me.PictureBox9B_S1)
        Me.Panel9B.Controls.Add(Me.NumericUpDown_9B_S1)
        Me.Panel9B.Controls.Add(Me.Label9B_1)
        Me.Panel9B.Controls.Add(Me.Label9B_3T)
        Me.Panel9B.Controls.Add(Me.Label9B_2T)
        Me.Panel9B.Controls.Add(Me.Label9B_1T)
        Me.Panel9B.Controls.Add(Me.Panel4)
        Me.Panel9B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9B.Location = New System.Drawing.Point(182, 9)
        Me.Panel9B.Name = "Panel9B"
        Me.Panel9B.Size = New System.Drawing.Size(508, 440)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label55)
        Me.Panel4.Controls.Add(Me.Label9B)
        Me.Panel4.Controls.Add(Me.PictureBox43)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(506, 30)
        Me.PictureBox43.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(24, 24)
        Me.Label9B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9B.Location = New System.Drawing.Point(32, 0)
        Me.Label9B.Name = "Label9B"
        Me.Label9B.Size = New System.Drawing.Size(468, 29)
        Me.Label9B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label55.Location = New System.Drawing.Point(0, 29)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(506, 1)
        Me.Label9B_1T.AutoSize = True
        Me.Label9B_1T.Location = New System.Drawing.Point(10, 38)
        Me.Label9B_1T.Name = "Label9B_1T"
        Me.Label9B_2T.AutoSize = True
        Me.Label9B_2T.Location = New System.Drawing.Point(220, 38)
        Me.Label9B_2T.Name = "Label9B_2T"
        Me.Label9B_3T.AutoSize = True
        Me.Label9B_3T.Location = New System.Drawing.Point(350, 38)
        Me.Label9B_3T.Name = "Label9B_3T"
        Me.Label9B_1.AutoSize = True
        Me.Label9B_1.Location = New System.Drawing.Point(10, 63)
        Me.Label9B_1.Name = "Label9B_1"
        Me.NumericUpDown_9B_S1.Location = New System.Drawing.Point(220, 60)
        Me.NumericUpDown_9B_S1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S1.Name = "NumericUpDown_9B_S1"
        Me.NumericUpDown_9B_S1.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S1.TabIndex = 0
        Me.PictureBox9B_S1.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S1.Location = New System.Drawing.Point(324, 62)
        Me.PictureBox9B_S1.Name = "PictureBox9B_S1"
        Me.PictureBox9B_S1.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I1.Location = New System.Drawing.Point(350, 60)
        Me.ComboBox_9B_I1.Name = "ComboBox_9B_I1"
        Me.ComboBox_9B_I1.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I1.TabIndex = 1
        Me.PictureBox9B_I1.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I1.Location = New System.Drawing.Point(454, 62)
        Me.PictureBox9B_I1.Name = "PictureBox9B_I1"
        Me.PictureBox9B_I1.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_2.AutoSize = True
        Me.Label9B_2.Location = New System.Drawing.Point(10, 93)
        Me.Label9B_2.Name = "Label9B_2"
        Me.NumericUpDown_9B_S2.Location = New System.Drawing.Point(220, 90)
        Me.NumericUpDown_9B_S2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S2.Name = "NumericUpDown_9B_S2"
        Me.NumericUpDown_9B_S2.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S2.TabIndex = 2
        Me.PictureBox9B_S2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S2.Location = New System.Drawing.Point(324, 92)
        Me.PictureBox9B_S2.Name = "PictureBox9B_S2"
        Me.PictureBox9B_S2.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I2.Location = New System.Drawing.Point(350, 90)
        Me.ComboBox_9B_I2.Name = "ComboBox_9B_I2"
        Me.ComboBox_9B_I2.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I2.TabIndex = 3
        Me.PictureBox9B_I2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I2.Location = New System.Drawing.Point(454, 92)
        Me.PictureBox9B_I2.Name = "PictureBox9B_I2"
        Me.PictureBox9B_I2.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_3.AutoSize = True
        Me.Label9B_3.Location = New System.Drawing.Point(10, 123)
        Me.Label9B_3.Name = "Label9B_3"
        Me.NumericUpDown_9B_S3.Location = New System.Drawing.Point(220, 120)
        Me.NumericUpDown_9B_S3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S3.Name = "NumericUpDown_9B_S3"
        Me.NumericUpDown_9B_S3.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S3.TabIndex = 4
        Me.PictureBox9B_S3.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S3.Location = New System.Drawing.Point(324, 122)
        Me.PictureBox9B_S3.Name = "PictureBox9B_S3"
        Me.PictureBox9B_S3.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I3.Location = New System.Drawing.Point(350, 120)
        Me.ComboBox_9B_I3.Name = "ComboBox_9B_I3"
        Me.ComboBox_9B_I3.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I3.TabIndex = 5
        Me.PictureBox9B_I3.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I3.Location = New System.Drawing.Point(454, 122)
        Me.PictureBox9B_I3.Name = "PictureBox9B_I3"
        Me.PictureBox9B_I3.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_4.AutoSize = True
        Me.Label9B_4.Location = New System.Drawing.Point(10, 153)
        Me.Label9B_4.Name = "Label9B_4"
        Me.NumericUpDown_9B_S4.Location = New System.Drawing.Point(220, 150)
        Me.NumericUpDown_9B_S4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S4.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S4.Name = "NumericUpDown_9B_S4"
        Me.NumericUpDown_9B_S4.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S4.TabIndex = 6
        Me.PictureBox9B_S4.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S4.Location = New System.Drawing.Point(324, 152)
        Me.PictureBox9B_S4.Name = "PictureBox9B_S4"
        Me.PictureBox9B_S4.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I4.Location = New System.Drawing.Point(350, 150)
        Me.ComboBox_9B_I4.Name = "ComboBox_9B_I4"
        Me.ComboBox_9B_I4.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I4.TabIndex = 7
        Me.PictureBox9B_I4.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I4.Location = New System.Drawing.Point(454, 152)
        Me.PictureBox9B_I4.Name = "PictureBox9B_I4"
        Me.PictureBox9B_I4.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_5.AutoSize = True
        Me.Label9B_5.Location = New System.Drawing.Point(10, 183)
        Me.Label9B_5.Name = "Label9B_5"
        Me.NumericUpDown_9B_S5.Location = New System.Drawing.Point(220, 180)
        Me.NumericUpDown_9B_S5.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S5.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S5.Name = "NumericUpDown_9B_S5"
        Me.NumericUpDown_9B_S5.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S5.TabIndex = 8
        Me.PictureBox9B_S5.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S5.Location = New System.Drawing.Point(324, 182)
        Me.PictureBox9B_S5.Name = "PictureBox9B_S5"
        Me.PictureBox9B_S5.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I5.Location = New System.Drawing.Point(350, 180)
        Me.ComboBox_9B_I5.Name = "ComboBox_9B_I5"
        Me.ComboBox_9B_I5.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I5.TabIndex = 9
        Me.PictureBox9B_I5.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I5.Location = New System.Drawing.Point(454, 182)
        Me.PictureBox9B_I5.Name = "PictureBox9B_I5"
        Me.PictureBox9B_I5.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_6.AutoSize = True
        Me.Label9B_6.Location = New System.Drawing.Point(10, 213)
        Me.Label9B_6.Name = "Label9B_6"
        Me.NumericUpDown_9B_S6.Location = New System.Drawing.Point(220, 210)
        Me.NumericUpDown_9B_S6.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S6.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S6.Name = "NumericUpDown_9B_S6"
        Me.NumericUpDown_9B_S6.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S6.TabIndex = 10
        Me.PictureBox9B_S6.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S6.Location = New System.Drawing.Point(324, 212)
        Me.PictureBox9B_S6.Name = "PictureBox9B_S6"
        Me.PictureBox9B_S6.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I6.Location = New System.Drawing.Point(350, 210)
        Me.ComboBox_9B_I6.Name = "ComboBox_9B_I6"
        Me.ComboBox_9B_I6.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I6.TabIndex = 11
        Me.PictureBox9B_I6.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I6.Location = New System.Drawing.Point(454, 212)
        Me.PictureBox9B_I6.Name = "PictureBox9B_I6"
        Me.PictureBox9B_I6.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_7.AutoSize = True
        Me.Label9B_7.Location = New System.Drawing.Point(10, 243)
        Me.Label9B_7.Name = "Label9B_7"
        Me.NumericUpDown_9B_S7.Location = New System.Drawing.Point(220, 240)
        Me.NumericUpDown_9B_S7.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S7.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S7.Name = "NumericUpDown_9B_S7"
        Me.NumericUpDown_9B_S7.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S7.TabIndex = 12
        Me.PictureBox9B_S7.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S7.Location = New System.Drawing.Point(324, 242)
        Me.PictureBox9B_S7.Name = "PictureBox9B_S7"
        Me.PictureBox9B_S7.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I7.Location = New System.Drawing.Point(350, 240)
        Me.ComboBox_9B_I7.Name = "ComboBox_9B_I7"
        Me.ComboBox_9B_I7.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I7.TabIndex = 13
        Me.PictureBox9B_I7.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I7.Location = New System.Drawing.Point(454, 242)
        Me.PictureBox9B_I7.Name = "PictureBox9B_I7"
        Me.PictureBox9B_I7.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_8.AutoSize = True
        Me.Label9B_8.Location = New System.Drawing.Point(10, 273)
        Me.Label9B_8.Name = "Label9B_8"
        Me.NumericUpDown_9B_S8.Location = New System.Drawing.Point(220, 270)
        Me.NumericUpDown_9B_S8.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S8.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S8.Name = "NumericUpDown_9B_S8"
        Me.NumericUpDown_9B_S8.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S8.TabIndex = 14
        Me.PictureBox9B_S8.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S8.Location = New System.Drawing.Point(324, 272)
        Me.PictureBox9B_S8.Name = "PictureBox9B_S8"
        Me.PictureBox9B_S8.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I8.Location = New System.Drawing.Point(350, 270)
        Me.ComboBox_9B_I8.Name = "ComboBox_9B_I8"
        Me.ComboBox_9B_I8.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I8.TabIndex = 15
        Me.PictureBox9B_I8.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I8.Location = New System.Drawing.Point(454, 272)
        Me.PictureBox9B_I8.Name = "PictureBox9B_I8"
        Me.PictureBox9B_I8.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_9.AutoSize = True
        Me.Label9B_9.Location = New System.Drawing.Point(10, 303)
        Me.Label9B_9.Name = "Label9B_9"
        Me.NumericUpDown_9B_S9.Location = New System.Drawing.Point(220, 300)
        Me.NumericUpDown_9B_S9.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S9.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S9.Name = "NumericUpDown_9B_S9"
        Me.NumericUpDown_9B_S9.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S9.TabIndex = 16
        Me.PictureBox9B_S9.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S9.Location = New System.Drawing.Point(324, 302)
        Me.PictureBox9B_S9.Name = "PictureBox9B_S9"
        Me.PictureBox9B_S9.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I9.Location = New System.Drawing.Point(350, 300)
        Me.ComboBox_9B_I9.Name = "ComboBox_9B_I9"
        Me.ComboBox_9B_I9.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I9.TabIndex = 17
        Me.PictureBox9B_I9.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I9.Location = New System.Drawing.Point(454, 302)
        Me.PictureBox9B_I9.Name = "PictureBox9B_I9"
        Me.PictureBox9B_I9.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_10.AutoSize = True
        Me.Label9B_10.Location = New System.Drawing.Point(10, 333)
        Me.Label9B_10.Name = "Label9B_10"
        Me.NumericUpDown_9B_S10.Location = New System.Drawing.Point(220, 330)
        Me.NumericUpDown_9B_S10.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S10.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S10.Name = "NumericUpDown_9B_S10"
        Me.NumericUpDown_9B_S10.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S10.TabIndex = 18
        Me.PictureBox9B_S10.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S10.Location = New System.Drawing.Point(324, 332)
        Me.PictureBox9B_S10.Name = "PictureBox9B_S10"
        Me.PictureBox9B_S10.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I10.Location = New System.Drawing.Point(350, 330)
        Me.ComboBox_9B_I10.Name = "ComboBox_9B_I10"
        Me.ComboBox_9B_I10.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I10.TabIndex = 19
        Me.PictureBox9B_I10.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I10.Location = New System.Drawing.Point(454, 332)
        Me.PictureBox9B_I10.Name = "PictureBox9B_I10"
        Me.PictureBox9B_I10.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_11.AutoSize = True
        Me.Label9B_11.Location = New System.Drawing.Point(10, 363)
        Me.Label9B_11.Name = "Label9B_11"
        Me.NumericUpDown_9B_S11.Location = New System.Drawing.Point(220, 360)
        Me.NumericUpDown_9B_S11.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S11.Name = "NumericUpDown_9B_S11"
        Me.NumericUpDown_9B_S11.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S11.TabIndex = 20
        Me.PictureBox9B_S11.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S11.Location = New System.Drawing.Point(324, 362)
        Me.PictureBox9B_S11.Name = "PictureBox9B_S11"
        Me.PictureBox9B_S11.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I11.Location = New System.Drawing.Point(350, 360)
        Me.ComboBox_9B_I11.Name = "ComboBox_9B_I11"
        Me.ComboBox_9B_I11.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I11.TabIndex = 21
        Me.PictureBox9B_I11.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I11.Location = New System.Drawing.Point(454, 362)
        Me.PictureBox9B_I11.Name = "PictureBox9B_I11"
        Me.PictureBox9B_I11.Size = New System.Drawing.Size(16, 16)
        Me.Label9B_12.AutoSize = True
        Me.Label9B_12.Location = New System.Drawing.Point(10, 393)
        Me.Label9B_12.Name = "Label9B_12"
        Me.NumericUpDown_9B_S12.Location = New System.Drawing.Point(220, 390)
        Me.NumericUpDown_9B_S12.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_9B_S12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_9B_S12.Name = "NumericUpDown_9B_S12"
        Me.NumericUpDown_9B_S12.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDown_9B_S12.TabIndex = 22
        Me.PictureBox9B_S12.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_S12.Location = New System.Drawing.Point(324, 392)
        Me.PictureBox9B_S12.Name = "PictureBox9B_S12"
        Me.PictureBox9B_S12.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox_9B_I12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_9B_I12.Location = New System.Drawing.Point(350, 390)
        Me.ComboBox_9B_I12.Name = "ComboBox_9B_I12"
        Me.ComboBox_9B_I12.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox_9B_I12.TabIndex = 23
        Me.PictureBox9B_I12.BackColor = System.Drawing.Color.Orange
        Me.PictureBox9B_I12.Location = New System.Drawing.Point(454, 392)
        Me.PictureBox9B_I12.Name = "PictureBox9B_I12"
        Me.PictureBox9B_I12.Size = New System.Drawing.Size(16, 16)
        '
        'Panel8B
        '
        Me.Panel8B.Controls.Add(Me.Panel8B_1)
        Me.Panel8B.Controls.Add(Me.Panel2)
        Me.Panel8B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8B.Location = New System.Drawing.Point(182, 9)
        Me.Panel8B.Name = "Panel8B"
        Me.Panel8B.Size = New System.Drawing.Size(508, 440)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label8B)
        Me.Panel2.Controls.Add(Me.PictureBox28)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(506, 30)
        Me.PictureBox28.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(24, 24)
        Me.Label8B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8B.Location = New System.Drawing.Point(32, 0)
        Me.Label8B.Name = "Label8B"
        Me.Label8B.Size = New System.Drawing.Size(468, 29)
        Me.Label8B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(0, 29)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(506, 1)
        '
        'Panel8B_1
        '
        Me.Panel8B_1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel8B_1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel8B_1.Location = New System.Drawing.Point(0, 33)
        Me.Panel8B_1.Name = "Panel8B_1"
        Me.Panel8B_1.Size = New System.Drawing.Size(506, 405)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelCh, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_01, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_01, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_01, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_01, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_01, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_01, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_02, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_02, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_02, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_02, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_02, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_02, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_03, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_03, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_03, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_03, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_03, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_03, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_04, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_04, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_04, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_04, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_04, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_04, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_05, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_05, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_05, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_05, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_05, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_05, 5, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_06, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_06, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_06, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_06, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_06, 4, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_06, 5, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_07, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_07, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_07, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_07, 3, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_07, 4, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_07, 5, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_08, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_08, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_08, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_08, 3, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_08, 4, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_08, 5, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_09, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_09, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_09, 2, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_09, 3, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_09, 4, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_09, 5, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_10, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_10, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_10, 2, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_10, 3, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_10, 4, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_10, 5, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_11, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_11, 1, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_11, 2, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_11, 3, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_11, 4, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_11, 5, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8B_12, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelM_12, 1, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox8B_12, 2, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelR_12, 3, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelUM_12, 4, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8B_12, 5, 12)
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 13
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(499, 326)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label8B_13, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelM_13, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelR_13, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelUM_13, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8B_14, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelM_14, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelR_14, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelUM_14, 4, 1)
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 332)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(499, 51)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.LabelCh.AutoSize = True
        Me.LabelCh.Name = "LabelCh"
        Me.LabelM.AutoSize = True
        Me.LabelM.Name = "LabelM"
        Me.Label8B_1.AutoSize = True
        Me.Label8B_1.Name = "Label8B_1"
        Me.LabelR.AutoSize = True
        Me.LabelR.Name = "LabelR"
        Me.LabelUM.AutoSize = True
        Me.LabelUM.Name = "LabelUM"
        Me.Label8B_01.AutoSize = True
        Me.Label8B_01.Name = "Label8B_01"
        Me.Label8B_01.Text = "1"
        Me.LabelM_01.AutoSize = True
        Me.LabelM_01.Name = "LabelM_01"
        Me.TextBox8B_01.Name = "TextBox8B_01"
        Me.TextBox8B_01.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_01.TabIndex = 0
        Me.LabelR_01.AutoSize = True
        Me.LabelR_01.Name = "LabelR_01"
        Me.LabelUM_01.AutoSize = True
        Me.LabelUM_01.Name = "LabelUM_01"
        Me.PictureBox8B_01.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_01.Name = "PictureBox8B_01"
        Me.PictureBox8B_01.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_02.AutoSize = True
        Me.Label8B_02.Name = "Label8B_02"
        Me.Label8B_02.Text = "2"
        Me.LabelM_02.AutoSize = True
        Me.LabelM_02.Name = "LabelM_02"
        Me.TextBox8B_02.Name = "TextBox8B_02"
        Me.TextBox8B_02.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_02.TabIndex = 1
        Me.LabelR_02.AutoSize = True
        Me.LabelR_02.Name = "LabelR_02"
        Me.LabelUM_02.AutoSize = True
        Me.LabelUM_02.Name = "LabelUM_02"
        Me.PictureBox8B_02.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_02.Name = "PictureBox8B_02"
        Me.PictureBox8B_02.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_03.AutoSize = True
        Me.Label8B_03.Name = "Label8B_03"
        Me.Label8B_03.Text = "3"
        Me.LabelM_03.AutoSize = True
        Me.LabelM_03.Name = "LabelM_03"
        Me.TextBox8B_03.Name = "TextBox8B_03"
        Me.TextBox8B_03.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_03.TabIndex = 2
        Me.LabelR_03.AutoSize = True
        Me.LabelR_03.Name = "LabelR_03"
        Me.LabelUM_03.AutoSize = True
        Me.LabelUM_03.Name = "LabelUM_03"
        Me.PictureBox8B_03.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_03.Name = "PictureBox8B_03"
        Me.PictureBox8B_03.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_04.AutoSize = True
        Me.Label8B_04.Name = "Label8B_04"
        Me.Label8B_04.Text = "4"
        Me.LabelM_04.AutoSize = True
        Me.LabelM_04.Name = "LabelM_04"
        Me.TextBox8B_04.Name = "TextBox8B_04"
        Me.TextBox8B_04.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_04.TabIndex = 3
        Me.LabelR_04.AutoSize = True
        Me.LabelR_04.Name = "LabelR_04"
        Me.LabelUM_04.AutoSize = True
        Me.LabelUM_04.Name = "LabelUM_04"
        Me.PictureBox8B_04.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_04.Name = "PictureBox8B_04"
        Me.PictureBox8B_04.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_05.AutoSize = True
        Me.Label8B_05.Name = "Label8B_05"
        Me.Label8B_05.Text = "5"
        Me.LabelM_05.AutoSize = True
        Me.LabelM_05.Name = "LabelM_05"
        Me.TextBox8B_05.Name = "TextBox8B_05"
        Me.TextBox8B_05.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_05.TabIndex = 4
        Me.LabelR_05.AutoSize = True
        Me.LabelR_05.Name = "LabelR_05"
        Me.LabelUM_05.AutoSize = True
        Me.LabelUM_05.Name = "LabelUM_05"
        Me.PictureBox8B_05.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_05.Name = "PictureBox8B_05"
        Me.PictureBox8B_05.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_06.AutoSize = True
        Me.Label8B_06.Name = "Label8B_06"
        Me.Label8B_06.Text = "6"
        Me.LabelM_06.AutoSize = True
        Me.LabelM_06.Name = "LabelM_06"
        Me.TextBox8B_06.Name = "TextBox8B_06"
        Me.TextBox8B_06.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_06.TabIndex = 5
        Me.LabelR_06.AutoSize = True
        Me.LabelR_06.Name = "LabelR_06"
        Me.LabelUM_06.AutoSize = True
        Me.LabelUM_06.Name = "LabelUM_06"
        Me.PictureBox8B_06.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_06.Name = "PictureBox8B_06"
        Me.PictureBox8B_06.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_07.AutoSize = True
        Me.Label8B_07.Name = "Label8B_07"
        Me.Label8B_07.Text = "7"
        Me.LabelM_07.AutoSize = True
        Me.LabelM_07.Name = "LabelM_07"
        Me.TextBox8B_07.Name = "TextBox8B_07"
        Me.TextBox8B_07.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_07.TabIndex = 6
        Me.LabelR_07.AutoSize = True
        Me.LabelR_07.Name = "LabelR_07"
        Me.LabelUM_07.AutoSize = True
        Me.LabelUM_07.Name = "LabelUM_07"
        Me.PictureBox8B_07.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_07.Name = "PictureBox8B_07"
        Me.PictureBox8B_07.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_08.AutoSize = True
        Me.Label8B_08.Name = "Label8B_08"
        Me.Label8B_08.Text = "8"
        Me.LabelM_08.AutoSize = True
        Me.LabelM_08.Name = "LabelM_08"
        Me.TextBox8B_08.Name = "TextBox8B_08"
        Me.TextBox8B_08.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_08.TabIndex = 7
        Me.LabelR_08.AutoSize = True
        Me.LabelR_08.Name = "LabelR_08"
        Me.LabelUM_08.AutoSize = True
        Me.LabelUM_08.Name = "LabelUM_08"
        Me.PictureBox8B_08.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_08.Name = "PictureBox8B_08"
        Me.PictureBox8B_08.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_09.AutoSize = True
        Me.Label8B_09.Name = "Label8B_09"
        Me.Label8B_09.Text = "9"
        Me.LabelM_09.AutoSize = True
        Me.LabelM_09.Name = "LabelM_09"
        Me.TextBox8B_09.Name = "TextBox8B_09"
        Me.TextBox8B_09.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_09.TabIndex = 8
        Me.LabelR_09.AutoSize = True
        Me.LabelR_09.Name = "LabelR_09"
        Me.LabelUM_09.AutoSize = True
        Me.LabelUM_09.Name = "LabelUM_09"
        Me.PictureBox8B_09.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_09.Name = "PictureBox8B_09"
        Me.PictureBox8B_09.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_10.AutoSize = True
        Me.Label8B_10.Name = "Label8B_10"
        Me.Label8B_10.Text = "10"
        Me.LabelM_10.AutoSize = True
        Me.LabelM_10.Name = "LabelM_10"
        Me.TextBox8B_10.Name = "TextBox8B_10"
        Me.TextBox8B_10.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_10.TabIndex = 9
        Me.LabelR_10.AutoSize = True
        Me.LabelR_10.Name = "LabelR_10"
        Me.LabelUM_10.AutoSize = True
        Me.LabelUM_10.Name = "LabelUM_10"
        Me.PictureBox8B_10.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_10.Name = "PictureBox8B_10"
        Me.PictureBox8B_10.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_11.AutoSize = True
        Me.Label8B_11.Name = "Label8B_11"
        Me.Label8B_11.Text = "11"
        Me.LabelM_11.AutoSize = True
        Me.LabelM_11.Name = "LabelM_11"
        Me.TextBox8B_11.Name = "TextBox8B_11"
        Me.TextBox8B_11.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_11.TabIndex = 10
        Me.LabelR_11.AutoSize = True
        Me.LabelR_11.Name = "LabelR_11"
        Me.LabelUM_11.AutoSize = True
        Me.LabelUM_11.Name = "LabelUM_11"
        Me.PictureBox8B_11.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_11.Name = "PictureBox8B_11"
        Me.PictureBox8B_11.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_12.AutoSize = True
        Me.Label8B_12.Name = "Label8B_12"
        Me.Label8B_12.Text = "12"
        Me.LabelM_12.AutoSize = True
        Me.LabelM_12.Name = "LabelM_12"
        Me.TextBox8B_12.Name = "TextBox8B_12"
        Me.TextBox8B_12.Size = New System.Drawing.Size(164, 20)
        Me.TextBox8B_12.TabIndex = 11
        Me.LabelR_12.AutoSize = True
        Me.LabelR_12.Name = "LabelR_12"
        Me.LabelUM_12.AutoSize = True
        Me.LabelUM_12.Name = "LabelUM_12"
        Me.PictureBox8B_12.BackColor = System.Drawing.Color.Orange
        Me.PictureBox8B_12.Name = "PictureBox8B_12"
        Me.PictureBox8B_12.Size = New System.Drawing.Size(16, 16)
        Me.Label8B_13.AutoSize = True
        Me.Label8B_13.Name = "Label8B_13"
        Me.LabelM_13.AutoSize = True
        Me.LabelM_13.Name = "LabelM_13"
        Me.LabelR_13.AutoSize = True
        Me.LabelR_13.Name = "LabelR_13"
        Me.LabelUM_13.AutoSize = True
        Me.LabelUM_13.Name = "LabelUM_13"
        Me.Label8B_14.AutoSize = True
        Me.Label8B_14.Name = "Label8B_14"
        Me.LabelM_14.AutoSize = True
        Me.LabelM_14.Name = "LabelM_14"
        Me.LabelR_14.AutoSize = True
        Me.LabelR_14.Name = "LabelR_14"
        Me.LabelUM_14.AutoSize = True
        Me.LabelUM_14.Name = "LabelUM_14"
        '
        'Panel_bottom2
        '
        Me.Panel_bottom2.Controls.Add(Me.Bt_exit)
        Me.Panel_bottom2.Controls.Add(Me.Button_Apply)
        Me.Panel_bottom2.Controls.Add(Me.Button_Reload)
        Me.Panel_bottom2.Controls.Add(Me.m_hexEditReceive)
        Me.Panel_bottom2.Controls.Add(Me.ListBox_SerCmd)
        Me.Panel_bottom2.Controls.Add(Me.Command2)
        Me.Panel_bottom2.Controls.Add(Me.Command1)
        Me.Panel_bottom2.Controls.Add(Me.PictureBox_OFF_line)
        Me.Panel_bottom2.Controls.Add(Me.PictureBox_ON_line)
        Me.Panel_bottom2.Controls.Add(Me.Label8)
        Me.Panel_bottom2.Location = New System.Drawing.Point(0, 452)
        Me.Panel_bottom2.Name = "Panel_bottom2"
        Me.Panel_bottom2.Size = New System.Drawing.Size(697, 50)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(697, 1)
        Me.PictureBox_ON_line.BackColor = System.Drawing.Color.LimeGreen
        Me.PictureBox_ON_line.Location = New System.Drawing.Point(9, 17)
        Me.PictureBox_ON_line.Name = "PictureBox_ON_line"
        Me.PictureBox_ON_line.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_OFF_line.BackColor = System.Drawing.Color.Red
        Me.PictureBox_OFF_line.Location = New System.Drawing.Point(9, 17)
        Me.PictureBox_OFF_line.Name = "PictureBox_OFF_line"
        Me.PictureBox_OFF_line.Size = New System.Drawing.Size(16, 16)
        Me.Command1.AutoSize = True
        Me.Command1.Location = New System.Drawing.Point(31, 9)
        Me.Command1.Name = "Command1"
        Me.Command2.AutoSize = True
        Me.Command2.Location = New System.Drawing.Point(31, 27)
        Me.Command2.Name = "Command2"
        Me.ListBox_SerCmd.Location = New System.Drawing.Point(200, 5)
        Me.ListBox_SerCmd.Name = "ListBox_SerCmd"
        Me.ListBox_SerCmd.Size = New System.Drawing.Size(80, 40)
        Me.ListBox_SerCmd.TabIndex = 0
        Me.ListBox_SerCmd.Visible = False
        Me.m_hexEditReceive.Location = New System.Drawing.Point(285, 5)
        Me.m_hexEditReceive.Multiline = True
        Me.m_hexEditReceive.Name = "m_hexEditReceive"
        Me.m_hexEditReceive.Size = New System.Drawing.Size(80, 40)
        Me.m_hexEditReceive.TabIndex = 1
        Me.m_hexEditReceive.Visible = False
        Me.Button_Reload.Location = New System.Drawing.Point(379, 9)
        Me.Button_Reload.Name = "Button_Reload"
        Me.Button_Reload.Size = New System.Drawing.Size(100, 32)
        Me.Button_Reload.TabIndex = 2
        Me.Button_Reload.UseVisualStyleBackColor = True
        Me.Button_Apply.Location = New System.Drawing.Point(485, 9)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(100, 32)
        Me.Button_Apply.TabIndex = 3
        Me.Button_Apply.UseVisualStyleBackColor = True
        Me.Bt_exit.Location = New System.Drawing.Point(591, 9)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(100, 32)
        Me.Bt_exit.TabIndex = 4
        Me.Bt_exit.UseVisualStyleBackColor = True
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label4, Me.Label5})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 504)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(697, 22)
        Me.Label4.Name = "Label4"
        Me.Label5.Name = "Label5"
        '
        'FormDeviceSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(697, 526)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.Panel_bottom2)
        Me.Controls.Add(Me.Panel_body)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormDeviceSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormDeviceSetup"
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.Panel_bottom2.ResumeLayout(False)
        Me.Panel_bottom2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel8B_1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel8B.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel9B.ResumeLayout(False)
        Me.Panel9B.PerformLayout()
        Me.Panel61.ResumeLayout(False)
        Me.Panel4B.ResumeLayout(False)
        Me.Panel4B.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel2B.ResumeLayout(False)
        Me.Panel2B.PerformLayout()
        Me.Panel9A.ResumeLayout(False)
        Me.Panel8A.ResumeLayout(False)
        Me.Panel4A.ResumeLayout(False)
        Me.Panel2A.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel_body.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
