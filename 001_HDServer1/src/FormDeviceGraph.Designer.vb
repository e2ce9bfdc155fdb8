<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeviceGraph
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeviceGraph))
        Me.Panel_monitor = New System.Windows.Forms.Panel()
        Me.Panel_header = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lb_flag_1 = New System.Windows.Forms.Label()
        Me.Lb_flag_2 = New System.Windows.Forms.Label()
        Me.Label_header_2 = New System.Windows.Forms.Label()
        Me.Label_header_3 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dataGridView_Statistics = New System.Windows.Forms.DataGridView()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgrdView = New System.Windows.Forms.DataGridView()
        Me.Panel_header.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dataGridView_Statistics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_monitor
        '
        Me.Panel_monitor.AutoScroll = True
        Me.Panel_monitor.AutoSize = True
        Me.Panel_monitor.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_monitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_monitor.Location = New System.Drawing.Point(0, 0)
        Me.Panel_monitor.Name = "Panel_monitor"
        Me.Panel_monitor.Size = New System.Drawing.Size(423, 522)
        Me.Panel_monitor.TabIndex = 83
        '
        'Panel_header
        '
        Me.Panel_header.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_header.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel_header.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_header.Location = New System.Drawing.Point(0, 0)
        Me.Panel_header.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_header.Name = "Panel_header"
        Me.Panel_header.Size = New System.Drawing.Size(784, 40)
        Me.Panel_header.TabIndex = 85
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.AliceBlue
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.85366!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lb_flag_1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lb_flag_2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_header_2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_header_3, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 40)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Lb_flag_1
        '
        Me.Lb_flag_1.BackColor = System.Drawing.Color.Transparent
        Me.Lb_flag_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_flag_1.Location = New System.Drawing.Point(647, 3)
        Me.Lb_flag_1.Margin = New System.Windows.Forms.Padding(1)
        Me.Lb_flag_1.Name = "Lb_flag_1"
        Me.Lb_flag_1.Size = New System.Drawing.Size(113, 15)
        Me.Lb_flag_1.TabIndex = 87
        Me.Lb_flag_1.Text = "Lb_flag_1"
        Me.Lb_flag_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lb_flag_2
        '
        Me.Lb_flag_2.BackColor = System.Drawing.Color.Transparent
        Me.Lb_flag_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_flag_2.Location = New System.Drawing.Point(647, 22)
        Me.Lb_flag_2.Margin = New System.Windows.Forms.Padding(1)
        Me.Lb_flag_2.Name = "Lb_flag_2"
        Me.Lb_flag_2.Size = New System.Drawing.Size(113, 15)
        Me.Lb_flag_2.TabIndex = 88
        Me.Lb_flag_2.Text = "Lb_flag_2"
        Me.Lb_flag_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_header_2
        '
        Me.Label_header_2.AutoSize = True
        Me.Label_header_2.BackColor = System.Drawing.Color.Transparent
        Me.Label_header_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_header_2.ForeColor = System.Drawing.Color.Black
        Me.Label_header_2.Location = New System.Drawing.Point(5, 2)
        Me.Label_header_2.Name = "Label_header_2"
        Me.Label_header_2.Size = New System.Drawing.Size(112, 15)
        Me.Label_header_2.TabIndex = 83
        Me.Label_header_2.Text = "Label_header_2"
        Me.Label_header_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_header_3
        '
        Me.Label_header_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_header_3.AutoSize = True
        Me.Label_header_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_header_3.Location = New System.Drawing.Point(5, 23)
        Me.Label_header_3.Name = "Label_header_3"
        Me.Label_header_3.Size = New System.Drawing.Size(84, 13)
        Me.Label_header_3.TabIndex = 85
        Me.Label_header_3.Text = "Label_header_3"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 40)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel_monitor)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(784, 522)
        Me.SplitContainer1.SplitterDistance = 423
        Me.SplitContainer1.TabIndex = 87
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(357, 522)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(349, 496)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgrdView)
        Me.TabPage2.Controls.Add(Me.dataGridView_Statistics)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(349, 496)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dataGridView_Statistics
        '
        Me.dataGridView_Statistics.AllowUserToAddRows = False
        Me.dataGridView_Statistics.AllowUserToDeleteRows = False
        Me.dataGridView_Statistics.AllowUserToOrderColumns = True
        Me.dataGridView_Statistics.AllowUserToResizeRows = False
        Me.dataGridView_Statistics.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGridView_Statistics.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dataGridView_Statistics.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView_Statistics.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.dataGridView_Statistics.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.DefaultCellStyle = DataGridViewCellStyle41
        Me.dataGridView_Statistics.GridColor = System.Drawing.SystemColors.Control
        Me.dataGridView_Statistics.Location = New System.Drawing.Point(3, 3)
        Me.dataGridView_Statistics.MultiSelect = False
        Me.dataGridView_Statistics.Name = "dataGridView_Statistics"
        Me.dataGridView_Statistics.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.NullValue = Nothing
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.RowHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.dataGridView_Statistics.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.RowsDefaultCellStyle = DataGridViewCellStyle43
        Me.dataGridView_Statistics.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.RowTemplate.Height = 25
        Me.dataGridView_Statistics.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_Statistics.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dataGridView_Statistics.Size = New System.Drawing.Size(343, 309)
        Me.dataGridView_Statistics.TabIndex = 31
        '
        'BindingSource1
        '
        '
        'dgrdView
        '
        Me.dgrdView.AllowUserToAddRows = False
        Me.dgrdView.AllowUserToDeleteRows = False
        Me.dgrdView.AllowUserToOrderColumns = True
        Me.dgrdView.AllowUserToResizeRows = False
        Me.dgrdView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrdView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgrdView.BackgroundColor = System.Drawing.Color.White
        Me.dgrdView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.dgrdView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.DefaultCellStyle = DataGridViewCellStyle45
        Me.dgrdView.GridColor = System.Drawing.SystemColors.Control
        Me.dgrdView.Location = New System.Drawing.Point(3, 318)
        Me.dgrdView.MultiSelect = False
        Me.dgrdView.Name = "dgrdView"
        Me.dgrdView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.NullValue = Nothing
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.RowHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.dgrdView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.RowsDefaultCellStyle = DataGridViewCellStyle47
        Me.dgrdView.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.RowTemplate.Height = 25
        Me.dgrdView.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgrdView.Size = New System.Drawing.Size(343, 175)
        Me.dgrdView.TabIndex = 32
        '
        'FormDeviceGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel_header)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 600)
        Me.Name = "FormDeviceGraph"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FormDeviceGraph"
        Me.Panel_header.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dataGridView_Statistics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_header_2 As System.Windows.Forms.Label
    Public WithEvents Panel_monitor As System.Windows.Forms.Panel
    Public WithEvents Panel_header As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label_header_3 As System.Windows.Forms.Label
    Friend WithEvents Lb_flag_1 As System.Windows.Forms.Label
    Friend WithEvents Lb_flag_2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents dataGridView_Statistics As System.Windows.Forms.DataGridView
    Public WithEvents dgrdView As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
