<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_privileges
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_privileges))
		Me.dataGridView1 = New System.Windows.Forms.DataGridView()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.Button8 = New System.Windows.Forms.Button()
		Me.Button7 = New System.Windows.Forms.Button()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'dataGridView1
		'
		Me.dataGridView1.AllowUserToAddRows = False
		Me.dataGridView1.AllowUserToDeleteRows = False
		Me.dataGridView1.AllowUserToResizeRows = False
		Me.dataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.dataGridView1.BackgroundColor = System.Drawing.SystemColors.Control
		Me.dataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.dataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dataGridView1.Cursor = System.Windows.Forms.Cursors.Default
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dataGridView1.DefaultCellStyle = DataGridViewCellStyle2
		Me.dataGridView1.Location = New System.Drawing.Point(0, 101)
		Me.dataGridView1.Margin = New System.Windows.Forms.Padding(0)
		Me.dataGridView1.MultiSelect = False
		Me.dataGridView1.Name = "dataGridView1"
		Me.dataGridView1.RowHeadersVisible = False
		Me.dataGridView1.RowHeadersWidth = 22
		Me.dataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.dataGridView1.Size = New System.Drawing.Size(632, 331)
		Me.dataGridView1.TabIndex = 81
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
		Me.Panel1.Controls.Add(Me.dataGridView1)
		Me.Panel1.Controls.Add(Me.Label15)
		Me.Panel1.Location = New System.Drawing.Point(12, 12)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(634, 434)
		Me.Panel1.TabIndex = 83
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 3
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.07285!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.13245!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.46358!))
		Me.TableLayoutPanel1.Controls.Add(Me.Button8, 2, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Button7, 2, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Button3, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Button6, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Button5, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Button1, 2, 0)
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 31)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 3
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(302, 67)
		Me.TableLayoutPanel1.TabIndex = 89
		'
		'Button8
		'
		Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button8.Location = New System.Drawing.Point(209, 44)
		Me.Button8.Margin = New System.Windows.Forms.Padding(0)
		Me.Button8.Name = "Button8"
		Me.Button8.Size = New System.Drawing.Size(93, 23)
		Me.Button8.TabIndex = 93
		Me.Button8.Text = "Button8"
		Me.Button8.UseVisualStyleBackColor = True
		'
		'Button7
		'
		Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button7.Location = New System.Drawing.Point(209, 22)
		Me.Button7.Margin = New System.Windows.Forms.Padding(0)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(93, 22)
		Me.Button7.TabIndex = 92
		Me.Button7.Text = "Button7"
		Me.Button7.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(0, 49)
		Me.Label3.Margin = New System.Windows.Forms.Padding(0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(39, 13)
		Me.Label3.TabIndex = 91
		Me.Label3.Text = "Label3"
		'
		'Label2
		'
		Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(0, 26)
		Me.Label2.Margin = New System.Windows.Forms.Padding(0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(39, 13)
		Me.Label2.TabIndex = 90
		Me.Label2.Text = "Label2"
		'
		'Button3
		'
		Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button3.Location = New System.Drawing.Point(118, 0)
		Me.Button3.Margin = New System.Windows.Forms.Padding(0)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(91, 22)
		Me.Button3.TabIndex = 86
		Me.Button3.Text = "Button3"
		Me.Button3.UseVisualStyleBackColor = True
		'
		'Button6
		'
		Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button6.Location = New System.Drawing.Point(118, 44)
		Me.Button6.Margin = New System.Windows.Forms.Padding(0)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(91, 23)
		Me.Button6.TabIndex = 88
		Me.Button6.Text = "Button6"
		Me.Button6.UseVisualStyleBackColor = True
		'
		'Button5
		'
		Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button5.Location = New System.Drawing.Point(118, 22)
		Me.Button5.Margin = New System.Windows.Forms.Padding(0)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(91, 22)
		Me.Button5.TabIndex = 87
		Me.Button5.Text = "Button5"
		Me.Button5.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(0, 4)
		Me.Label1.Margin = New System.Windows.Forms.Padding(0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(39, 13)
		Me.Label1.TabIndex = 89
		Me.Label1.Text = "Label1"
		'
		'Button1
		'
		Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Button1.Location = New System.Drawing.Point(209, 0)
		Me.Button1.Margin = New System.Windows.Forms.Padding(0)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(93, 22)
		Me.Button1.TabIndex = 90
		Me.Button1.Text = "Seleziona tutto"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
		Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.White
		Me.Label15.Location = New System.Drawing.Point(0, 0)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(632, 28)
		Me.Label15.TabIndex = 82
		Me.Label15.Text = "Label15"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Button4
		'
		Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button4.Image = Global.HDServer1.My.Resources.Resources.icons8_exit_sign_32
		Me.Button4.Location = New System.Drawing.Point(572, 452)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(74, 50)
		Me.Button4.TabIndex = 85
		Me.Button4.Text = "exit"
		Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Button4.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button2.Image = Global.HDServer1.My.Resources.Resources.icons8_save_as_32
		Me.Button2.Location = New System.Drawing.Point(492, 452)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(74, 50)
		Me.Button2.TabIndex = 84
		Me.Button2.Text = "save"
		Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.Button2.UseVisualStyleBackColor = True
		'
		'Form_privileges
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(658, 508)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Panel1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(674, 540)
		Me.Name = "Form_privileges"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Form_privileges"
		CType(Me.dataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents dataGridView1 As DataGridView
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Button4 As Button
	Friend WithEvents Button2 As Button
	Friend WithEvents Label15 As Label
	Friend WithEvents ToolTip1 As ToolTip
	Friend WithEvents Button6 As Button
	Friend WithEvents Button5 As Button
	Friend WithEvents Button3 As Button
	Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
	Friend WithEvents Label3 As Label
	Friend WithEvents Label2 As Label
	Friend WithEvents Label1 As Label
	Friend WithEvents Button8 As Button
	Friend WithEvents Button7 As Button
	Friend WithEvents Button1 As Button
End Class
