<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserManagement
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserManagement))
        Me.check_psw_scadenza = New System.Windows.Forms.CheckBox()
        Me.check_psw_corretta_tentativi = New System.Windows.Forms.CheckBox()
        Me.check_psw_lunghezza_minima = New System.Windows.Forms.CheckBox()
        Me.check_cfr_raccomandazioni = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_reload = New System.Windows.Forms.Button()
        Me.Button_apply = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_value_psw_lunghezza_minima = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_value_psw_corretta_tentativi = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_value_psw_scadenza = New System.Windows.Forms.NumericUpDown()
        Me.dataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_privileges = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_modify = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button_privileges = New System.Windows.Forms.Button()
        Me.Button_exit = New System.Windows.Forms.Button()
        Me.Button_user_delete = New System.Windows.Forms.Button()
        Me.Button_modify_user = New System.Windows.Forms.Button()
        Me.Button_add_user = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_value_psw_lunghezza_minima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_value_psw_corretta_tentativi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_value_psw_scadenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'check_psw_scadenza
        '
        Me.check_psw_scadenza.AutoSize = True
        Me.check_psw_scadenza.Location = New System.Drawing.Point(17, 45)
        Me.check_psw_scadenza.Name = "check_psw_scadenza"
        Me.check_psw_scadenza.Size = New System.Drawing.Size(15, 14)
        Me.check_psw_scadenza.TabIndex = 3
        Me.check_psw_scadenza.UseVisualStyleBackColor = True
        '
        'check_psw_corretta_tentativi
        '
        Me.check_psw_corretta_tentativi.AutoSize = True
        Me.check_psw_corretta_tentativi.Location = New System.Drawing.Point(17, 71)
        Me.check_psw_corretta_tentativi.Name = "check_psw_corretta_tentativi"
        Me.check_psw_corretta_tentativi.Size = New System.Drawing.Size(15, 14)
        Me.check_psw_corretta_tentativi.TabIndex = 4
        Me.check_psw_corretta_tentativi.UseVisualStyleBackColor = True
        '
        'check_psw_lunghezza_minima
        '
        Me.check_psw_lunghezza_minima.AutoSize = True
        Me.check_psw_lunghezza_minima.Location = New System.Drawing.Point(17, 97)
        Me.check_psw_lunghezza_minima.Name = "check_psw_lunghezza_minima"
        Me.check_psw_lunghezza_minima.Size = New System.Drawing.Size(15, 14)
        Me.check_psw_lunghezza_minima.TabIndex = 5
        Me.check_psw_lunghezza_minima.UseVisualStyleBackColor = True
        '
        'check_cfr_raccomandazioni
        '
        Me.check_cfr_raccomandazioni.AutoSize = True
        Me.check_cfr_raccomandazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_cfr_raccomandazioni.Location = New System.Drawing.Point(17, 149)
        Me.check_cfr_raccomandazioni.Name = "check_cfr_raccomandazioni"
        Me.check_cfr_raccomandazioni.Size = New System.Drawing.Size(185, 17)
        Me.check_cfr_raccomandazioni.TabIndex = 7
        Me.check_cfr_raccomandazioni.Text = "check_cfr_raccomandazioni"
        Me.check_cfr_raccomandazioni.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(435, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(435, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(435, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Label3"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button_reload)
        Me.Panel1.Controls.Add(Me.Button_apply)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.NumericUpDown_value_psw_lunghezza_minima)
        Me.Panel1.Controls.Add(Me.NumericUpDown_value_psw_corretta_tentativi)
        Me.Panel1.Controls.Add(Me.NumericUpDown_value_psw_scadenza)
        Me.Panel1.Controls.Add(Me.check_psw_scadenza)
        Me.Panel1.Controls.Add(Me.check_psw_corretta_tentativi)
        Me.Panel1.Controls.Add(Me.check_psw_lunghezza_minima)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.check_cfr_raccomandazioni)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(820, 181)
        Me.Panel1.TabIndex = 16
        '
        'Button_reload
        '
        Me.Button_reload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_reload.Image = My.Resources.Resources.icons8_synchronize_32
        Me.Button_reload.Location = New System.Drawing.Point(661, 126)
        Me.Button_reload.Name = "Button_reload"
        Me.Button_reload.Size = New System.Drawing.Size(74, 50)
        Me.Button_reload.TabIndex = 29
        Me.Button_reload.Text = "reload"
        Me.Button_reload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_reload.UseVisualStyleBackColor = True
        '
        'Button_apply
        '
        Me.Button_apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_apply.Image = My.Resources.Resources.icons8_turn_32
        Me.Button_apply.Location = New System.Drawing.Point(741, 126)
        Me.Button_apply.Name = "Button_apply"
        Me.Button_apply.Size = New System.Drawing.Size(74, 50)
        Me.Button_apply.TabIndex = 28
        Me.Button_apply.Text = "apply"
        Me.Button_apply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_apply.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(818, 28)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Label13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Label5"
        '
        'NumericUpDown_value_psw_lunghezza_minima
        '
        Me.NumericUpDown_value_psw_lunghezza_minima.Location = New System.Drawing.Point(360, 94)
        Me.NumericUpDown_value_psw_lunghezza_minima.Name = "NumericUpDown_value_psw_lunghezza_minima"
        Me.NumericUpDown_value_psw_lunghezza_minima.Size = New System.Drawing.Size(69, 20)
        Me.NumericUpDown_value_psw_lunghezza_minima.TabIndex = 18
        '
        'NumericUpDown_value_psw_corretta_tentativi
        '
        Me.NumericUpDown_value_psw_corretta_tentativi.Location = New System.Drawing.Point(360, 68)
        Me.NumericUpDown_value_psw_corretta_tentativi.Name = "NumericUpDown_value_psw_corretta_tentativi"
        Me.NumericUpDown_value_psw_corretta_tentativi.Size = New System.Drawing.Size(69, 20)
        Me.NumericUpDown_value_psw_corretta_tentativi.TabIndex = 17
        '
        'NumericUpDown_value_psw_scadenza
        '
        Me.NumericUpDown_value_psw_scadenza.Location = New System.Drawing.Point(360, 42)
        Me.NumericUpDown_value_psw_scadenza.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.NumericUpDown_value_psw_scadenza.Name = "NumericUpDown_value_psw_scadenza"
        Me.NumericUpDown_value_psw_scadenza.Size = New System.Drawing.Size(69, 20)
        Me.NumericUpDown_value_psw_scadenza.TabIndex = 16
        '
        'dataGridView1
        '
        Me.dataGridView1.AllowUserToAddRows = False
        Me.dataGridView1.AllowUserToDeleteRows = False
        Me.dataGridView1.AllowUserToResizeRows = False
        Me.dataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dataGridView1.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.dataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dataGridView1.Location = New System.Drawing.Point(0, 28)
        Me.dataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.dataGridView1.MultiSelect = False
        Me.dataGridView1.Name = "dataGridView1"
        Me.dataGridView1.RowHeadersVisible = False
        Me.dataGridView1.RowHeadersWidth = 22
        Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView1.Size = New System.Drawing.Size(820, 275)
        Me.dataGridView1.TabIndex = 80
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_privileges, Me.ToolStripMenuItem_add, Me.ToolStripMenuItem_modify, Me.ToolStripMenuItem_delete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 92)
        '
        'ToolStripMenuItem_privileges
        '
        Me.ToolStripMenuItem_privileges.Image = My.Resources.Resources.certificate1
        Me.ToolStripMenuItem_privileges.Name = "ToolStripMenuItem_privileges"
        Me.ToolStripMenuItem_privileges.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem_privileges.Text = "ToolStripMenuItem_privileges"
        Me.ToolStripMenuItem_privileges.Visible = False
        '
        'ToolStripMenuItem_add
        '
        Me.ToolStripMenuItem_add.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem_add.Image = My.Resources.Resources.add21
        Me.ToolStripMenuItem_add.Name = "ToolStripMenuItem_add"
        Me.ToolStripMenuItem_add.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem_add.Text = "ToolStripMenuItem_add"
        '
        'ToolStripMenuItem_modify
        '
        Me.ToolStripMenuItem_modify.Image = My.Resources.Resources.edit1
        Me.ToolStripMenuItem_modify.Name = "ToolStripMenuItem_modify"
        Me.ToolStripMenuItem_modify.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem_modify.Text = "ToolStripMenuItem_modify"
        '
        'ToolStripMenuItem_delete
        '
        Me.ToolStripMenuItem_delete.Image = My.Resources.Resources.delete2
        Me.ToolStripMenuItem_delete.Name = "ToolStripMenuItem_delete"
        Me.ToolStripMenuItem_delete.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem_delete.Text = "ToolStripMenuItem_delete"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.dataGridView1)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Location = New System.Drawing.Point(12, 199)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(820, 303)
        Me.Panel2.TabIndex = 82
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(820, 28)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Label14"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_privileges
        '
        Me.Button_privileges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_privileges.Image = My.Resources.Resources.icons8_certificate_32
        Me.Button_privileges.Location = New System.Drawing.Point(634, 508)
        Me.Button_privileges.Name = "Button_privileges"
        Me.Button_privileges.Size = New System.Drawing.Size(84, 50)
        Me.Button_privileges.TabIndex = 81
        Me.Button_privileges.Text = "privileges"
        Me.Button_privileges.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_privileges.UseVisualStyleBackColor = True
        '
        'Button_exit
        '
        Me.Button_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Button_exit.Location = New System.Drawing.Point(744, 508)
        Me.Button_exit.Name = "Button_exit"
        Me.Button_exit.Size = New System.Drawing.Size(84, 50)
        Me.Button_exit.TabIndex = 30
        Me.Button_exit.Text = "exit"
        Me.Button_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_exit.UseVisualStyleBackColor = True
        '
        'Button_user_delete
        '
        Me.Button_user_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_user_delete.Image = My.Resources.Resources.icons8_trash_32
        Me.Button_user_delete.Location = New System.Drawing.Point(544, 508)
        Me.Button_user_delete.Name = "Button_user_delete"
        Me.Button_user_delete.Size = New System.Drawing.Size(84, 50)
        Me.Button_user_delete.TabIndex = 2
        Me.Button_user_delete.Text = "delete"
        Me.Button_user_delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_user_delete.UseVisualStyleBackColor = True
        Me.Button_user_delete.Visible = False
        '
        'Button_modify_user
        '
        Me.Button_modify_user.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_modify_user.Image = My.Resources.Resources.icons8_edit_property_32
        Me.Button_modify_user.Location = New System.Drawing.Point(454, 508)
        Me.Button_modify_user.Name = "Button_modify_user"
        Me.Button_modify_user.Size = New System.Drawing.Size(84, 50)
        Me.Button_modify_user.TabIndex = 1
        Me.Button_modify_user.Text = "modify"
        Me.Button_modify_user.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_modify_user.UseVisualStyleBackColor = True
        '
        'Button_add_user
        '
        Me.Button_add_user.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_add_user.Image = My.Resources.Resources.icons8_add_32
        Me.Button_add_user.Location = New System.Drawing.Point(364, 508)
        Me.Button_add_user.Name = "Button_add_user"
        Me.Button_add_user.Size = New System.Drawing.Size(84, 50)
        Me.Button_add_user.TabIndex = 0
        Me.Button_add_user.Text = "add"
        Me.Button_add_user.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_add_user.UseVisualStyleBackColor = True
        '
        'FormUserManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(844, 569)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button_privileges)
        Me.Controls.Add(Me.Button_exit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_user_delete)
        Me.Controls.Add(Me.Button_modify_user)
        Me.Controls.Add(Me.Button_add_user)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormUserManagement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormUserManagement"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_value_psw_lunghezza_minima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_value_psw_corretta_tentativi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_value_psw_scadenza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_add_user As System.Windows.Forms.Button
    Friend WithEvents Button_modify_user As System.Windows.Forms.Button
    Friend WithEvents Button_user_delete As System.Windows.Forms.Button
    Friend WithEvents check_psw_scadenza As System.Windows.Forms.CheckBox
    Friend WithEvents check_psw_corretta_tentativi As System.Windows.Forms.CheckBox
    Friend WithEvents check_psw_lunghezza_minima As System.Windows.Forms.CheckBox
    Friend WithEvents check_cfr_raccomandazioni As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button_exit As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_value_psw_lunghezza_minima As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_value_psw_corretta_tentativi As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_value_psw_scadenza As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_apply As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_modify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_privileges As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem_privileges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button_reload As System.Windows.Forms.Button
End Class
