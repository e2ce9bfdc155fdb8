<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAuditTrail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAuditTrail))
        Me.ListViewAuditTrail = New System.Windows.Forms.ListView()
        Me.data_ora = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.computer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.utente = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.access_point = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.categoria = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.commento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.old_data = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.new_data = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dt_picker_DA_0 = New System.Windows.Forms.DateTimePicker()
        Me.dt_picker_DA_1 = New System.Windows.Forms.DateTimePicker()
        Me.dt_picker_A_1 = New System.Windows.Forms.DateTimePicker()
        Me.dt_picker_A_0 = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewAuditTrail
        '
        Me.ListViewAuditTrail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewAuditTrail.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.data_ora, Me.computer, Me.utente, Me.access_point, Me.categoria, Me.commento, Me.old_data, Me.new_data})
        Me.ListViewAuditTrail.FullRowSelect = True
        Me.ListViewAuditTrail.GridLines = True
        Me.ListViewAuditTrail.Location = New System.Drawing.Point(0, 61)
        Me.ListViewAuditTrail.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewAuditTrail.Name = "ListViewAuditTrail"
        Me.ListViewAuditTrail.Size = New System.Drawing.Size(915, 343)
        Me.ListViewAuditTrail.TabIndex = 0
        Me.ListViewAuditTrail.UseCompatibleStateImageBehavior = False
        Me.ListViewAuditTrail.View = System.Windows.Forms.View.Details
        '
        'data_ora
        '
        Me.data_ora.Text = "data_ora"
        Me.data_ora.Width = 120
        '
        'computer
        '
        Me.computer.Text = "computer"
        Me.computer.Width = 100
        '
        'utente
        '
        Me.utente.Text = "utente"
        Me.utente.Width = 110
        '
        'access_point
        '
        Me.access_point.Text = "access_point"
        Me.access_point.Width = 120
        '
        'categoria
        '
        Me.categoria.Text = "categoria"
        Me.categoria.Width = 130
        '
        'commento
        '
        Me.commento.Text = "commento"
        Me.commento.Width = 150
        '
        'old_data
        '
        Me.old_data.Text = "old_data"
        Me.old_data.Width = 90
        '
        'new_data
        '
        Me.new_data.Text = "new_data"
        Me.new_data.Width = 90
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.ComboBox3)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.ListViewAuditTrail)
        Me.Panel1.Location = New System.Drawing.Point(4, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(915, 404)
        Me.Panel1.TabIndex = 2
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(17, 37)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"item 1", "item 2", "item 3"})
        Me.ComboBox3.Location = New System.Drawing.Point(242, 35)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox3.TabIndex = 32
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"item 1", "item 2", "item 3"})
        Me.ComboBox2.Location = New System.Drawing.Point(119, 35)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox2.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(915, 28)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Label15"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"item 1", "item 2", "item 3"})
        Me.ComboBox1.Location = New System.Drawing.Point(3, 15)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(155, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(239, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dt_picker_DA_0
        '
        Me.dt_picker_DA_0.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt_picker_DA_0.Location = New System.Drawing.Point(51, 15)
        Me.dt_picker_DA_0.Name = "dt_picker_DA_0"
        Me.dt_picker_DA_0.Size = New System.Drawing.Size(88, 20)
        Me.dt_picker_DA_0.TabIndex = 6
        '
        'dt_picker_DA_1
        '
        Me.dt_picker_DA_1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dt_picker_DA_1.Location = New System.Drawing.Point(145, 15)
        Me.dt_picker_DA_1.Name = "dt_picker_DA_1"
        Me.dt_picker_DA_1.ShowUpDown = True
        Me.dt_picker_DA_1.Size = New System.Drawing.Size(88, 20)
        Me.dt_picker_DA_1.TabIndex = 7
        '
        'dt_picker_A_1
        '
        Me.dt_picker_A_1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dt_picker_A_1.Location = New System.Drawing.Point(378, 15)
        Me.dt_picker_A_1.Name = "dt_picker_A_1"
        Me.dt_picker_A_1.ShowUpDown = True
        Me.dt_picker_A_1.Size = New System.Drawing.Size(88, 20)
        Me.dt_picker_A_1.TabIndex = 9
        '
        'dt_picker_A_0
        '
        Me.dt_picker_A_0.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt_picker_A_0.Location = New System.Drawing.Point(284, 15)
        Me.dt_picker_A_0.Name = "dt_picker_A_0"
        Me.dt_picker_A_0.Size = New System.Drawing.Size(88, 20)
        Me.dt_picker_A_0.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Location = New System.Drawing.Point(4, 427)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(915, 50)
        Me.Panel2.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.dt_picker_DA_0)
        Me.Panel3.Controls.Add(Me.dt_picker_DA_1)
        Me.Panel3.Controls.Add(Me.dt_picker_A_1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.dt_picker_A_0)
        Me.Panel3.Location = New System.Drawing.Point(261, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(471, 50)
        Me.Panel3.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'SaveFileDialog1
        '
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Button2.Location = New System.Drawing.Point(837, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 50)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Button2"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.icons8_turn_32
        Me.Button1.Location = New System.Drawing.Point(164, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 50)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Button1"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Image = My.Resources.Resources.printer2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(783, 200)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 32)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Button3"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'FormAuditTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 484)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(930, 514)
        Me.Name = "FormAuditTrail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormAuditTrail"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents data_ora As System.Windows.Forms.ColumnHeader
    Friend WithEvents computer As System.Windows.Forms.ColumnHeader
    Friend WithEvents utente As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents categoria As System.Windows.Forms.ColumnHeader
    Friend WithEvents commento As System.Windows.Forms.ColumnHeader
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dt_picker_DA_0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_picker_DA_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_picker_A_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_picker_A_0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents access_point As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents ListViewAuditTrail As System.Windows.Forms.ListView
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents old_data As System.Windows.Forms.ColumnHeader
    Friend WithEvents new_data As System.Windows.Forms.ColumnHeader
End Class
