<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSet_MIN_MAX_Color
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSet_MIN_MAX_Color))
        Me.Panel_bottom2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Bt_exit = New System.Windows.Forms.Button()
        Me.Bt_save = New System.Windows.Forms.Button()
        Me.Label_setMinMax = New System.Windows.Forms.Label()
        Me.dataGridView_SelectColor = New System.Windows.Forms.DataGridView()
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_bottom2.SuspendLayout()
        CType(Me.dataGridView_SelectColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_bottom2
        '
        Me.Panel_bottom2.Controls.Add(Me.Label8)
        Me.Panel_bottom2.Controls.Add(Me.Bt_exit)
        Me.Panel_bottom2.Controls.Add(Me.Bt_save)
        Me.Panel_bottom2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom2.Location = New System.Drawing.Point(0, 380)
        Me.Panel_bottom2.Name = "Panel_bottom2"
        Me.Panel_bottom2.Size = New System.Drawing.Size(314, 62)
        Me.Panel_bottom2.TabIndex = 131
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Red
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(19, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Panel2"
        Me.Label8.Visible = False
        '
        'Bt_exit
        '
        Me.Bt_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit.Location = New System.Drawing.Point(234, 5)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit.TabIndex = 24
        Me.Bt_exit.Text = "Exit"
        Me.Bt_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit.UseVisualStyleBackColor = False
        '
        'Bt_save
        '
        Me.Bt_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_save.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_save.Enabled = False
        Me.Bt_save.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_save.ForeColor = System.Drawing.Color.Black
        Me.Bt_save.Image = My.Resources.Resources.icons8_save_as_32
        Me.Bt_save.Location = New System.Drawing.Point(154, 5)
        Me.Bt_save.Name = "Bt_save"
        Me.Bt_save.Size = New System.Drawing.Size(74, 50)
        Me.Bt_save.TabIndex = 25
        Me.Bt_save.Text = "Save"
        Me.Bt_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_save.UseVisualStyleBackColor = False
        '
        'Label_setMinMax
        '
        Me.Label_setMinMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_setMinMax.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_setMinMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_setMinMax.ForeColor = System.Drawing.Color.White
        Me.Label_setMinMax.Location = New System.Drawing.Point(0, 52)
        Me.Label_setMinMax.Name = "Label_setMinMax"
        Me.Label_setMinMax.Size = New System.Drawing.Size(314, 29)
        Me.Label_setMinMax.TabIndex = 130
        Me.Label_setMinMax.Text = "Label_setMinMax"
        Me.Label_setMinMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dataGridView_SelectColor
        '
        Me.dataGridView_SelectColor.AllowUserToAddRows = False
        Me.dataGridView_SelectColor.AllowUserToDeleteRows = False
        Me.dataGridView_SelectColor.AllowUserToResizeColumns = False
        Me.dataGridView_SelectColor.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dataGridView_SelectColor.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView_SelectColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView_SelectColor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dataGridView_SelectColor.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dataGridView_SelectColor.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView_SelectColor.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dataGridView_SelectColor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.DefaultCellStyle = DataGridViewCellStyle3
        Me.dataGridView_SelectColor.GridColor = System.Drawing.SystemColors.Control
        Me.dataGridView_SelectColor.Location = New System.Drawing.Point(4, 84)
        Me.dataGridView_SelectColor.MultiSelect = False
        Me.dataGridView_SelectColor.Name = "dataGridView_SelectColor"
        Me.dataGridView_SelectColor.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dataGridView_SelectColor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dataGridView_SelectColor.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.RowTemplate.Height = 25
        Me.dataGridView_SelectColor.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_SelectColor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dataGridView_SelectColor.Size = New System.Drawing.Size(304, 290)
        Me.dataGridView_SelectColor.TabIndex = 132
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(314, 52)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormSet_MIN_MAX_Color
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 442)
        Me.Controls.Add(Me.dataGridView_SelectColor)
        Me.Controls.Add(Me.Label_setMinMax)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_bottom2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(330, 480)
        Me.Name = "FormSet_MIN_MAX_Color"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSet_MIN_MAX"
        Me.Panel_bottom2.ResumeLayout(False)
        Me.Panel_bottom2.PerformLayout()
        CType(Me.dataGridView_SelectColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_bottom2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Bt_exit As System.Windows.Forms.Button
    Friend WithEvents Bt_save As System.Windows.Forms.Button
    Friend WithEvents Label_setMinMax As System.Windows.Forms.Label
    Public WithEvents dataGridView_SelectColor As System.Windows.Forms.DataGridView
    Private WithEvents colorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
