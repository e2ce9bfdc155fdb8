<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlarmTrail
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAlarmTrail))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dataGridView_AlarmList = New System.Windows.Forms.DataGridView()
        Me.ListView_alarms = New System.Windows.Forms.ListView()
        Me.al_check = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.al_marker = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.al_date_time = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.al_alarm_text = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip_devices = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton_Select_all = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_select_none = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Viewed = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_exit = New System.Windows.Forms.ToolStripButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1.SuspendLayout()
        CType(Me.dataGridView_AlarmList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_devices.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dataGridView_AlarmList)
        Me.Panel1.Controls.Add(Me.ListView_alarms)
        Me.Panel1.Controls.Add(Me.ToolStrip_devices)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(923, 536)
        Me.Panel1.TabIndex = 2
        '
        'dataGridView_AlarmList
        '
        Me.dataGridView_AlarmList.AllowUserToAddRows = False
        Me.dataGridView_AlarmList.AllowUserToDeleteRows = False
        Me.dataGridView_AlarmList.AllowUserToResizeColumns = False
        Me.dataGridView_AlarmList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.dataGridView_AlarmList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView_AlarmList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dataGridView_AlarmList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dataGridView_AlarmList.BackgroundColor = System.Drawing.Color.Red
        Me.dataGridView_AlarmList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dataGridView_AlarmList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dataGridView_AlarmList.GridColor = System.Drawing.SystemColors.Control
        Me.dataGridView_AlarmList.Location = New System.Drawing.Point(212, 223)
        Me.dataGridView_AlarmList.MultiSelect = False
        Me.dataGridView_AlarmList.Name = "dataGridView_AlarmList"
        Me.dataGridView_AlarmList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dataGridView_AlarmList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dataGridView_AlarmList.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.RowTemplate.Height = 25
        Me.dataGridView_AlarmList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_AlarmList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dataGridView_AlarmList.Size = New System.Drawing.Size(206, 75)
        Me.dataGridView_AlarmList.TabIndex = 133
        Me.dataGridView_AlarmList.Visible = False
        '
        'ListView_alarms
        '
        Me.ListView_alarms.BackColor = System.Drawing.SystemColors.Window
        Me.ListView_alarms.CheckBoxes = True
        Me.ListView_alarms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.al_check, Me.al_marker, Me.al_date_time, Me.al_alarm_text})
        Me.ListView_alarms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_alarms.FullRowSelect = True
        Me.ListView_alarms.GridLines = True
        Me.ListView_alarms.Location = New System.Drawing.Point(0, 77)
        Me.ListView_alarms.MultiSelect = False
        Me.ListView_alarms.Name = "ListView_alarms"
        Me.ListView_alarms.Size = New System.Drawing.Size(923, 459)
        Me.ListView_alarms.TabIndex = 135
        Me.ListView_alarms.UseCompatibleStateImageBehavior = False
        Me.ListView_alarms.View = System.Windows.Forms.View.Details
        '
        'al_check
        '
        Me.al_check.Text = "N"
        Me.al_check.Width = 50
        '
        'al_marker
        '
        Me.al_marker.Text = "al_marker"
        Me.al_marker.Width = 63
        '
        'al_date_time
        '
        Me.al_date_time.Text = "al_date_time"
        Me.al_date_time.Width = 120
        '
        'al_alarm_text
        '
        Me.al_alarm_text.Text = "al_alarm_text"
        Me.al_alarm_text.Width = 650
        '
        'ToolStrip_devices
        '
        Me.ToolStrip_devices.AutoSize = False
        Me.ToolStrip_devices.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip_devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_devices.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_devices.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip_devices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_Select_all, Me.ToolStripButton_select_none, Me.ToolStripSeparator1, Me.ToolStripButton_Viewed, Me.ToolStripButton_Delete, Me.ToolStripButton_exit})
        Me.ToolStrip_devices.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip_devices.Name = "ToolStrip_devices"
        Me.ToolStrip_devices.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip_devices.Size = New System.Drawing.Size(923, 49)
        Me.ToolStrip_devices.TabIndex = 134
        Me.ToolStrip_devices.Text = "ToolStrip"
        '
        'ToolStripButton_Select_all
        '
        Me.ToolStripButton_Select_all.Image = CType(resources.GetObject("ToolStripButton_Select_all.Image"), System.Drawing.Image)
        Me.ToolStripButton_Select_all.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Select_all.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Select_all.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton_Select_all.Name = "ToolStripButton_Select_all"
        Me.ToolStripButton_Select_all.Size = New System.Drawing.Size(36, 49)
        Me.ToolStripButton_Select_all.Text = "All"
        Me.ToolStripButton_Select_all.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_select_none
        '
        Me.ToolStripButton_select_none.Image = CType(resources.GetObject("ToolStripButton_select_none.Image"), System.Drawing.Image)
        Me.ToolStripButton_select_none.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_select_none.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_select_none.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton_select_none.Name = "ToolStripButton_select_none"
        Me.ToolStripButton_select_none.Size = New System.Drawing.Size(37, 55)
        Me.ToolStripButton_select_none.Text = "None"
        Me.ToolStripButton_select_none.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton_Viewed
        '
        Me.ToolStripButton_Viewed.Image = My.Resources.Resources.icons8_show_property_32
        Me.ToolStripButton_Viewed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Viewed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Viewed.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton_Viewed.Name = "ToolStripButton_Viewed"
        Me.ToolStripButton_Viewed.Size = New System.Drawing.Size(36, 55)
        Me.ToolStripButton_Viewed.Text = "Ok"
        Me.ToolStripButton_Viewed.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_Delete
        '
        Me.ToolStripButton_Delete.Image = CType(resources.GetObject("ToolStripButton_Delete.Image"), System.Drawing.Image)
        Me.ToolStripButton_Delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Delete.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        Me.ToolStripButton_Delete.Size = New System.Drawing.Size(42, 55)
        Me.ToolStripButton_Delete.Text = "Delete"
        Me.ToolStripButton_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_exit
        '
        Me.ToolStripButton_exit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_exit.Image = CType(resources.GetObject("ToolStripButton_exit.Image"), System.Drawing.Image)
        Me.ToolStripButton_exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_exit.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton_exit.Name = "ToolStripButton_exit"
        Me.ToolStripButton_exit.Size = New System.Drawing.Size(36, 55)
        Me.ToolStripButton_exit.Text = "Exit"
        Me.ToolStripButton_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Red
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(923, 28)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Label15"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'FormAlarmTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 536)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(930, 514)
        Me.Name = "FormAlarmTrail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormAlarmTrail"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dataGridView_AlarmList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_devices.ResumeLayout(False)
        Me.ToolStrip_devices.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label15 As Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Public WithEvents dataGridView_AlarmList As DataGridView
    Friend WithEvents ToolStrip_devices As ToolStrip
    Friend WithEvents ToolStripButton_Select_all As ToolStripButton
    Friend WithEvents ToolStripButton_select_none As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Delete As ToolStripButton
    Friend WithEvents ToolStripButton_exit As ToolStripButton
    Friend WithEvents ToolStripButton_Viewed As ToolStripButton
    Friend WithEvents ListView_alarms As ListView
    Friend WithEvents al_check As ColumnHeader
    Friend WithEvents al_date_time As ColumnHeader
    Friend WithEvents al_alarm_text As ColumnHeader
    Friend WithEvents al_marker As ColumnHeader
End Class
