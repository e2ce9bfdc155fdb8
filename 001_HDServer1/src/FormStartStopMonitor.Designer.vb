Partial Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla
    'nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStartStopMonitor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripLabel_txtTitle = New System.Windows.Forms.Label()
        Me.ToolStrip_devices = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_show_collapse = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_SaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_monitor1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_graphs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_visualization = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_New_Confoguration = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_alarms = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_exit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton_help = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_CFR21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItalianToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpanishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JapanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton_expand = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_User = New System.Windows.Forms.ToolStripButton()
        Me.Tb_AuditTrail = New System.Windows.Forms.ToolStripButton()
        Me.UtenteToolStripMenuItem = New System.Windows.Forms.ToolStripButton()
        Me.Panel_main = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel_list_view_2 = New System.Windows.Forms.Panel()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.ListView_dashboards = New System.Windows.Forms.ListView()
        Me.name_dashboardList = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.last_date_dashboard = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Add_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyDashboard_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteDashboard_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.Expand_treeView_dashboard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.treeView_dashboard_saved = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.dataGridView_DashSetup = New System.Windows.Forms.DataGridView()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.Tb_SaveDash = New System.Windows.Forms.ToolStripButton()
        Me.Label_dashboard = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip_dashboard = New System.Windows.Forms.ToolStrip()
        Me.Tb_new = New System.Windows.Forms.ToolStripButton()
        Me.Tb_modify = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_setup = New System.Windows.Forms.ToolStripButton()
        Me.Tb_lockStatus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_delete = New System.Windows.Forms.ToolStripButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label_dashboard_list = New System.Windows.Forms.Label()
        Me.Panel_list_view_1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.ListView_files = New System.Windows.Forms.ListView()
        Me.name_fileList = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.last_date_file_list = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListView_devices = New System.Windows.Forms.ListView()
        Me.Number = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UserCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.InstrSN = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.InstrModel = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ts_DeviceSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Tb_selectAll_device = New System.Windows.Forms.ToolStripButton()
        Me.Tb_select_none_device = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButtonView = New System.Windows.Forms.ToolStripDropDownButton()
        Me.UsercodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupnameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialnumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_device_list = New System.Windows.Forms.Label()
        Me.ListView_parameters = New System.Windows.Forms.ListView()
        Me.check = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.parameters = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.unit_meas = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.color_paramter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.Tb_select_All_parameters = New System.Windows.Forms.ToolStripButton()
        Me.Tb_select_None_parameters = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_min_max = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label_device_parameter = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label_file_list = New System.Windows.Forms.Label()
        Me.Panel_graph_view = New System.Windows.Forms.Panel()
        Me.Panel_graph_view_3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel_graph_view_2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip_fromTo_date = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ComboBox_SelectInterval = New System.Windows.Forms.ComboBox()
        Me.Bt_scroll_left = New System.Windows.Forms.Button()
        Me.Bt_scroll_right = New System.Windows.Forms.Button()
        Me.ComboBox_Scroll = New System.Windows.Forms.ComboBox()
        Me.Bt_set = New System.Windows.Forms.Button()
        Me.Bt_dump = New System.Windows.Forms.Button()
        Me.Bt_last = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label_from = New System.Windows.Forms.Label()
        Me.Bt_from_to = New System.Windows.Forms.Button()
        Me.Label_to = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_viewData = New System.Windows.Forms.CheckBox()
        Me.CheckBox_marker = New System.Windows.Forms.CheckBox()
        Me.CheckBox_show_hide_yaxis = New System.Windows.Forms.CheckBox()
        Me.CheckBox_max = New System.Windows.Forms.CheckBox()
        Me.CheckBox_min = New System.Windows.Forms.CheckBox()
        Me.CheckBox_auto_scale = New System.Windows.Forms.CheckBox()
        Me.CheckBox_alarm_thresholds = New System.Windows.Forms.CheckBox()
        Me.CheckBox_avg = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel_device = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_data_view = New System.Windows.Forms.Label()
        Me.Panel_visualization = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BackgroundWorker_monitor = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MySQL_status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label_ip_listen = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.St_Listening = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem_logo_cfr21 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.UtenteLabelToolStripMenuItem = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_devices.SuspendLayout()
        Me.Panel_main.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel_list_view_2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.dataGridView_DashSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.ToolStrip_dashboard.SuspendLayout()
        Me.Panel_list_view_1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel_graph_view.SuspendLayout()
        Me.Panel_graph_view_3.SuspendLayout()
        Me.Panel_graph_view_2.SuspendLayout()
        Me.ToolStrip_fromTo_date.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_device.SuspendLayout()
        Me.Panel_visualization.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'timer1
        '
        Me.timer1.Interval = 2000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.ToolStripLabel_txtTitle)
        Me.Panel1.Controls.Add(Me.ToolStrip_devices)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(1684, 54)
        Me.Panel1.TabIndex = 38
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.Logo_member_of
        Me.PictureBox1.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 47)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'ToolStripLabel_txtTitle
        '
        Me.ToolStripLabel_txtTitle.AutoSize = True
        Me.ToolStripLabel_txtTitle.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabel_txtTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.ToolStripLabel_txtTitle.Location = New System.Drawing.Point(199, 2)
        Me.ToolStripLabel_txtTitle.Name = "ToolStripLabel_txtTitle"
        Me.ToolStripLabel_txtTitle.Size = New System.Drawing.Size(142, 29)
        Me.ToolStripLabel_txtTitle.TabIndex = 10
        Me.ToolStripLabel_txtTitle.Text = "HDServer"
        '
        'ToolStrip_devices
        '
        Me.ToolStrip_devices.AutoSize = False
        Me.ToolStrip_devices.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip_devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip_devices.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip_devices.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip_devices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton_show_collapse, Me.ToolStripSeparator5, Me.ToolStripButton_refresh, Me.ToolStripButton_resize, Me.ToolStripSeparator1, Me.ToolStripButton_save, Me.ToolStripButton_SaveAs, Me.ToolStripButton_monitor1, Me.ToolStripButton_graphs, Me.ToolStripButton_visualization, Me.ToolStripButton1, Me.ToolStripSeparator9, Me.Tb_New_Confoguration, Me.ToolStripButton_alarms, Me.ToolStripButton_exit, Me.ToolStripSplitButton_help, Me.ToolStripButton_expand, Me.ToolStripSeparator10, Me.Tb_User, Me.Tb_AuditTrail, Me.UtenteToolStripMenuItem, Me.UtenteLabelToolStripMenuItem})
        Me.ToolStrip_devices.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_devices.Name = "ToolStrip_devices"
        Me.ToolStrip_devices.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip_devices.Size = New System.Drawing.Size(1684, 49)
        Me.ToolStrip_devices.TabIndex = 37
        Me.ToolStrip_devices.Text = "ToolStrip"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(34, 46)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripButton_show_collapse
        '
        Me.ToolStripButton_show_collapse.Image = My.Resources.Resources.icons8_open_pane_32
        Me.ToolStripButton_show_collapse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_show_collapse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_show_collapse.Margin = New System.Windows.Forms.Padding(520, 1, 0, 2)
        Me.ToolStripButton_show_collapse.Name = "ToolStripButton_show_collapse"
        Me.ToolStripButton_show_collapse.Size = New System.Drawing.Size(51, 46)
        Me.ToolStripButton_show_collapse.Text = "Collapse"
        Me.ToolStripButton_show_collapse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 49)
        '
        'ToolStripButton_refresh
        '
        Me.ToolStripButton_refresh.Image = My.Resources.Resources.icons8_synchronize_32
        Me.ToolStripButton_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_refresh.Name = "ToolStripButton_refresh"
        Me.ToolStripButton_refresh.Size = New System.Drawing.Size(45, 46)
        Me.ToolStripButton_refresh.Text = "Reload"
        Me.ToolStripButton_refresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_refresh.Visible = False
        '
        'ToolStripButton_resize
        '
        Me.ToolStripButton_resize.Image = My.Resources.Resources.icons8_group_objects_32
        Me.ToolStripButton_resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_resize.Name = "ToolStripButton_resize"
        Me.ToolStripButton_resize.Size = New System.Drawing.Size(43, 46)
        Me.ToolStripButton_resize.Text = "Resize"
        Me.ToolStripButton_resize.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_resize.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 49)
        Me.ToolStripSeparator1.Visible = False
        '
        'ToolStripButton_save
        '
        Me.ToolStripButton_save.Image = My.Resources.Resources.icons8_save_32
        Me.ToolStripButton_save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_save.Name = "ToolStripButton_save"
        Me.ToolStripButton_save.Size = New System.Drawing.Size(36, 46)
        Me.ToolStripButton_save.Text = "Save"
        Me.ToolStripButton_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton_save.Visible = False
        '
        'ToolStripButton_SaveAs
        '
        Me.ToolStripButton_SaveAs.Image = My.Resources.Resources.icons8_save_as_32
        Me.ToolStripButton_SaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_SaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_SaveAs.Name = "ToolStripButton_SaveAs"
        Me.ToolStripButton_SaveAs.Size = New System.Drawing.Size(60, 46)
        Me.ToolStripButton_SaveAs.Text = "Save As..."
        Me.ToolStripButton_SaveAs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_monitor1
        '
        Me.ToolStripButton_monitor1.Image = My.Resources.Resources.icons8_smartphones_321
        Me.ToolStripButton_monitor1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_monitor1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_monitor1.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton_monitor1.Name = "ToolStripButton_monitor1"
        Me.ToolStripButton_monitor1.Size = New System.Drawing.Size(46, 46)
        Me.ToolStripButton_monitor1.Text = "Monitor"
        Me.ToolStripButton_monitor1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_graphs
        '
        Me.ToolStripButton_graphs.Image = My.Resources.Resources.icons8_combo_chart_32
        Me.ToolStripButton_graphs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_graphs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_graphs.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton_graphs.Name = "ToolStripButton_graphs"
        Me.ToolStripButton_graphs.Size = New System.Drawing.Size(45, 46)
        Me.ToolStripButton_graphs.Text = "Graphs"
        Me.ToolStripButton_graphs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_visualization
        '
        Me.ToolStripButton_visualization.Image = My.Resources.Resources.icons8_area_chart_32
        Me.ToolStripButton_visualization.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_visualization.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_visualization.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton_visualization.Name = "ToolStripButton_visualization"
        Me.ToolStripButton_visualization.Size = New System.Drawing.Size(68, 46)
        Me.ToolStripButton_visualization.Text = "Dashboards"
        Me.ToolStripButton_visualization.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = My.Resources.Resources.icons8_map_marker_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(37, 46)
        Me.ToolStripButton1.Text = "Maps"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 49)
        '
        'Tb_New_Confoguration
        '
        Me.Tb_New_Confoguration.Enabled = False
        Me.Tb_New_Confoguration.Image = My.Resources.Resources.icons8_system_information_32
        Me.Tb_New_Confoguration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_New_Confoguration.Name = "Tb_New_Confoguration"
        Me.Tb_New_Confoguration.Size = New System.Drawing.Size(73, 46)
        Me.Tb_New_Confoguration.Text = "Configuration"
        Me.Tb_New_Confoguration.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_alarms
        '
        Me.ToolStripButton_alarms.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton_alarms.Image = My.Resources.Resources.icons8_google_alerts_32
        Me.ToolStripButton_alarms.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_alarms.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_alarms.Name = "ToolStripButton_alarms"
        Me.ToolStripButton_alarms.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.ToolStripButton_alarms.Size = New System.Drawing.Size(82, 46)
        Me.ToolStripButton_alarms.Text = "Alarms"
        Me.ToolStripButton_alarms.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton_exit
        '
        Me.ToolStripButton_exit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.ToolStripButton_exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_exit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_exit.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton_exit.Name = "ToolStripButton_exit"
        Me.ToolStripButton_exit.Size = New System.Drawing.Size(36, 46)
        Me.ToolStripButton_exit.Text = "Exit"
        Me.ToolStripButton_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSplitButton_help
        '
        Me.ToolStripSplitButton_help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.LicenseToolStripMenuItem, Me.SetupToolStripMenuItem, Me.ToolStripMenuItem_CFR21, Me.ToolStripMenuItem2, Me.CheckUpdatesToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolStripSplitButton_help.Image = My.Resources.Resources.icons8_question_mark_32
        Me.ToolStripSplitButton_help.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton_help.Name = "ToolStripSplitButton_help"
        Me.ToolStripSplitButton_help.Size = New System.Drawing.Size(45, 46)
        Me.ToolStripSplitButton_help.Text = "Help"
        Me.ToolStripSplitButton_help.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.icons8_user_manual_32
        Me.ToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(181, 38)
        Me.ToolStripMenuItem1.Text = "Manual"
        '
        'LicenseToolStripMenuItem
        '
        Me.LicenseToolStripMenuItem.Image = My.Resources.Resources.icons8_certificate_32
        Me.LicenseToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LicenseToolStripMenuItem.Name = "LicenseToolStripMenuItem"
        Me.LicenseToolStripMenuItem.Size = New System.Drawing.Size(181, 38)
        Me.LicenseToolStripMenuItem.Text = "License"
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.Image = My.Resources.Resources.icons8_settings_32
        Me.SetupToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(181, 38)
        Me.SetupToolStripMenuItem.Text = "Setup"
        '
        'ToolStripMenuItem_CFR21
        '
        Me.ToolStripMenuItem_CFR21.Image = My.Resources.Resources.icons8_distintivo_della_polizia_32
        Me.ToolStripMenuItem_CFR21.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem_CFR21.Name = "ToolStripMenuItem_CFR21"
        Me.ToolStripMenuItem_CFR21.Size = New System.Drawing.Size(181, 38)
        Me.ToolStripMenuItem_CFR21.Text = "Attivazione_CFR21"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItalianToolStripMenuItem, Me.EnglishToolStripMenuItem, Me.DeutchToolStripMenuItem, Me.FrenchToolStripMenuItem, Me.SpanishToolStripMenuItem, Me.JapanToolStripMenuItem, Me.UserToolStripMenuItem})
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.flag_italy
        Me.ToolStripMenuItem2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(181, 38)
        Me.ToolStripMenuItem2.Text = "Language"
        '
        'ItalianToolStripMenuItem
        '
        Me.ItalianToolStripMenuItem.Image = My.Resources.Resources.flag_italy
        Me.ItalianToolStripMenuItem.Name = "ItalianToolStripMenuItem"
        Me.ItalianToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.ItalianToolStripMenuItem.Text = "Italian"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Image = My.Resources.Resources.flag_great_britain
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'DeutchToolStripMenuItem
        '
        Me.DeutchToolStripMenuItem.Image = My.Resources.Resources.flag_germany2
        Me.DeutchToolStripMenuItem.Name = "DeutchToolStripMenuItem"
        Me.DeutchToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.DeutchToolStripMenuItem.Text = "German"
        '
        'FrenchToolStripMenuItem
        '
        Me.FrenchToolStripMenuItem.Image = My.Resources.Resources.flag_france
        Me.FrenchToolStripMenuItem.Name = "FrenchToolStripMenuItem"
        Me.FrenchToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.FrenchToolStripMenuItem.Text = "French"
        '
        'SpanishToolStripMenuItem
        '
        Me.SpanishToolStripMenuItem.Image = My.Resources.Resources.flag_spain
        Me.SpanishToolStripMenuItem.Name = "SpanishToolStripMenuItem"
        Me.SpanishToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.SpanishToolStripMenuItem.Text = "Spanish"
        '
        'JapanToolStripMenuItem
        '
        Me.JapanToolStripMenuItem.Image = My.Resources.Resources.flag_japan2
        Me.JapanToolStripMenuItem.Name = "JapanToolStripMenuItem"
        Me.JapanToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.JapanToolStripMenuItem.Text = "Japanese"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Image = My.Resources.Resources.text_underlined3
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(134, 36)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'CheckUpdatesToolStripMenuItem
        '
        Me.CheckUpdatesToolStripMenuItem.Image = My.Resources.Resources.icons8_radio_tower_32
        Me.CheckUpdatesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CheckUpdatesToolStripMenuItem.Name = "CheckUpdatesToolStripMenuItem"
        Me.CheckUpdatesToolStripMenuItem.Size = New System.Drawing.Size(181, 38)
        Me.CheckUpdatesToolStripMenuItem.Text = "CheckUpdates"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.icons8_about_32
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(181, 38)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripButton_expand
        '
        Me.ToolStripButton_expand.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_expand.Image = My.Resources.Resources.icons8_expand_32
        Me.ToolStripButton_expand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_expand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_expand.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.ToolStripButton_expand.Name = "ToolStripButton_expand"
        Me.ToolStripButton_expand.Size = New System.Drawing.Size(47, 46)
        Me.ToolStripButton_expand.Text = "Expand"
        Me.ToolStripButton_expand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 49)
        '
        'Tb_User
        '
        Me.Tb_User.Image = My.Resources.Resources.icons8_utente_32
        Me.Tb_User.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_User.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_User.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.Tb_User.Name = "Tb_User"
        Me.Tb_User.Size = New System.Drawing.Size(38, 46)
        Me.Tb_User.Text = "Users"
        Me.Tb_User.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tb_AuditTrail
        '
        Me.Tb_AuditTrail.Image = My.Resources.Resources.icons8_clausole_contrattuali_32
        Me.Tb_AuditTrail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_AuditTrail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_AuditTrail.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.Tb_AuditTrail.Name = "Tb_AuditTrail"
        Me.Tb_AuditTrail.Size = New System.Drawing.Size(58, 46)
        Me.Tb_AuditTrail.Text = "Audit Trail"
        Me.Tb_AuditTrail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'UtenteToolStripMenuItem
        '
        Me.UtenteToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UtenteToolStripMenuItem.Image = My.Resources.Resources.icons8_id_non_verificato_32
        Me.UtenteToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UtenteToolStripMenuItem.Name = "UtenteToolStripMenuItem"
        Me.UtenteToolStripMenuItem.Size = New System.Drawing.Size(43, 46)
        Me.UtenteToolStripMenuItem.Text = "Utente"
        Me.UtenteToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UtenteToolStripMenuItem.Visible = False
        '
        'Panel_main
        '
        Me.Panel_main.BackColor = System.Drawing.Color.Transparent
        Me.Panel_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_main.Controls.Add(Me.SplitContainer2)
        Me.Panel_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_main.Location = New System.Drawing.Point(0, 54)
        Me.Panel_main.Name = "Panel_main"
        Me.Panel_main.Size = New System.Drawing.Size(1684, 719)
        Me.Panel_main.TabIndex = 47
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel_list_view_2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel_list_view_1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.MidnightBlue
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel_graph_view)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel_device)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label_data_view)
        Me.SplitContainer2.Size = New System.Drawing.Size(1682, 717)
        Me.SplitContainer2.SplitterDistance = 450
        Me.SplitContainer2.SplitterWidth = 3
        Me.SplitContainer2.TabIndex = 27
        '
        'Panel_list_view_2
        '
        Me.Panel_list_view_2.Controls.Add(Me.SplitContainer4)
        Me.Panel_list_view_2.Controls.Add(Me.Label6)
        Me.Panel_list_view_2.Controls.Add(Me.ToolStrip_dashboard)
        Me.Panel_list_view_2.Controls.Add(Me.Button2)
        Me.Panel_list_view_2.Controls.Add(Me.Label_dashboard_list)
        Me.Panel_list_view_2.Location = New System.Drawing.Point(8, 359)
        Me.Panel_list_view_2.Name = "Panel_list_view_2"
        Me.Panel_list_view_2.Size = New System.Drawing.Size(423, 342)
        Me.Panel_list_view_2.TabIndex = 30
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 77)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ListView_dashboards)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer4.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer4.Size = New System.Drawing.Size(423, 265)
        Me.SplitContainer4.SplitterDistance = 66
        Me.SplitContainer4.TabIndex = 35
        '
        'ListView_dashboards
        '
        Me.ListView_dashboards.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.name_dashboardList, Me.last_date_dashboard})
        Me.ListView_dashboards.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListView_dashboards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_dashboards.FullRowSelect = True
        Me.ListView_dashboards.GridLines = True
        Me.ListView_dashboards.Location = New System.Drawing.Point(0, 0)
        Me.ListView_dashboards.MultiSelect = False
        Me.ListView_dashboards.Name = "ListView_dashboards"
        Me.ListView_dashboards.Size = New System.Drawing.Size(423, 66)
        Me.ListView_dashboards.SmallImageList = Me.lvImages
        Me.ListView_dashboards.TabIndex = 34
        Me.ListView_dashboards.UseCompatibleStateImageBehavior = False
        Me.ListView_dashboards.View = System.Windows.Forms.View.Details
        '
        'name_dashboardList
        '
        Me.name_dashboardList.Text = "name_dashboardList"
        Me.name_dashboardList.Width = 172
        '
        'last_date_dashboard
        '
        Me.last_date_dashboard.Text = "last_date_dashboard"
        Me.last_date_dashboard.Width = 200
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add_ToolStripMenuItem, Me.ModifyDashboard_ToolStripMenuItem, Me.ToolStripSeparator6, Me.SetupToolStripMenuItem1, Me.ToolStripSeparator3, Me.DeleteDashboard_ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(113, 104)
        '
        'Add_ToolStripMenuItem
        '
        Me.Add_ToolStripMenuItem.Image = My.Resources.Resources.icons8_add_32
        Me.Add_ToolStripMenuItem.Name = "Add_ToolStripMenuItem"
        Me.Add_ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.Add_ToolStripMenuItem.Text = "Add"
        '
        'ModifyDashboard_ToolStripMenuItem
        '
        Me.ModifyDashboard_ToolStripMenuItem.Image = My.Resources.Resources.icons8_save_as_32
        Me.ModifyDashboard_ToolStripMenuItem.Name = "ModifyDashboard_ToolStripMenuItem"
        Me.ModifyDashboard_ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ModifyDashboard_ToolStripMenuItem.Text = "Modify"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(109, 6)
        '
        'SetupToolStripMenuItem1
        '
        Me.SetupToolStripMenuItem1.Image = My.Resources.Resources.icons8_settings_32
        Me.SetupToolStripMenuItem1.Name = "SetupToolStripMenuItem1"
        Me.SetupToolStripMenuItem1.Size = New System.Drawing.Size(112, 22)
        Me.SetupToolStripMenuItem1.Text = "Setup"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(109, 6)
        '
        'DeleteDashboard_ToolStripMenuItem
        '
        Me.DeleteDashboard_ToolStripMenuItem.Image = My.Resources.Resources.icons8_trash_32
        Me.DeleteDashboard_ToolStripMenuItem.Name = "DeleteDashboard_ToolStripMenuItem"
        Me.DeleteDashboard_ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.DeleteDashboard_ToolStripMenuItem.Text = "Delete"
        '
        'lvImages
        '
        Me.lvImages.ImageStream = CType(resources.GetObject("lvImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lvImages.TransparentColor = System.Drawing.Color.Transparent
        Me.lvImages.Images.SetKeyName(0, "user-available.ico")
        Me.lvImages.Images.SetKeyName(1, "user-invisible.ico")
        Me.lvImages.Images.SetKeyName(2, "icons8-document-32.png")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.SplitContainer5)
        Me.Panel2.Controls.Add(Me.Label_dashboard)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(423, 195)
        Me.Panel2.TabIndex = 159
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = My.Resources.Resources.icons8_supporto_16
        Me.Button3.Location = New System.Drawing.Point(398, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 21)
        Me.Button3.TabIndex = 158
        Me.Button3.UseVisualStyleBackColor = False
        '
        'SplitContainer5
        '
        Me.SplitContainer5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 22)
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer5.Panel1.Controls.Add(Me.ToolStrip4)
        Me.SplitContainer5.Panel1.Controls.Add(Me.treeView_dashboard_saved)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer5.Panel2.Controls.Add(Me.dataGridView_DashSetup)
        Me.SplitContainer5.Panel2.Controls.Add(Me.ToolStrip5)
        Me.SplitContainer5.Size = New System.Drawing.Size(421, 171)
        Me.SplitContainer5.SplitterDistance = 223
        Me.SplitContainer5.SplitterWidth = 3
        Me.SplitContainer5.TabIndex = 157
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Expand_treeView_dashboard, Me.ToolStripSeparator12})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(221, 32)
        Me.ToolStrip4.TabIndex = 170
        Me.ToolStrip4.Text = "ToolStrip"
        '
        'Expand_treeView_dashboard
        '
        Me.Expand_treeView_dashboard.Image = My.Resources.Resources.icons8_checked_checkbox_24
        Me.Expand_treeView_dashboard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Expand_treeView_dashboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Expand_treeView_dashboard.Name = "Expand_treeView_dashboard"
        Me.Expand_treeView_dashboard.Size = New System.Drawing.Size(71, 29)
        Me.Expand_treeView_dashboard.Text = "Expand"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 32)
        '
        'treeView_dashboard_saved
        '
        Me.treeView_dashboard_saved.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.treeView_dashboard_saved.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treeView_dashboard_saved.ImageIndex = 0
        Me.treeView_dashboard_saved.ImageList = Me.ImageList1
        Me.treeView_dashboard_saved.Location = New System.Drawing.Point(6, 39)
        Me.treeView_dashboard_saved.Name = "treeView_dashboard_saved"
        Me.treeView_dashboard_saved.SelectedImageIndex = 0
        Me.treeView_dashboard_saved.ShowRootLines = False
        Me.treeView_dashboard_saved.Size = New System.Drawing.Size(209, 124)
        Me.treeView_dashboard_saved.TabIndex = 169
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "data.png")
        Me.ImageList1.Images.SetKeyName(1, "data_selected.png")
        Me.ImageList1.Images.SetKeyName(2, "table.png")
        Me.ImageList1.Images.SetKeyName(3, "table_selecteds.png")
        Me.ImageList1.Images.SetKeyName(4, "table_view.png")
        Me.ImageList1.Images.SetKeyName(5, "table_selection_row.png")
        Me.ImageList1.Images.SetKeyName(6, "column.png")
        Me.ImageList1.Images.SetKeyName(7, "column_preferences.png")
        Me.ImageList1.Images.SetKeyName(8, "data_gear.png")
        Me.ImageList1.Images.SetKeyName(9, "media_play_green.png")
        Me.ImageList1.Images.SetKeyName(10, "key1.png")
        Me.ImageList1.Images.SetKeyName(11, "flash.png")
        Me.ImageList1.Images.SetKeyName(12, "pda2.png")
        Me.ImageList1.Images.SetKeyName(13, "chart.png")
        Me.ImageList1.Images.SetKeyName(14, "icons8-smartphones-32.png")
        Me.ImageList1.Images.SetKeyName(15, "icons8-combo-chart-32.png")
        '
        'dataGridView_DashSetup
        '
        Me.dataGridView_DashSetup.AllowUserToAddRows = False
        Me.dataGridView_DashSetup.AllowUserToDeleteRows = False
        Me.dataGridView_DashSetup.AllowUserToResizeColumns = False
        Me.dataGridView_DashSetup.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dataGridView_DashSetup.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView_DashSetup.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dataGridView_DashSetup.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dataGridView_DashSetup.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView_DashSetup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataGridView_DashSetup.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dataGridView_DashSetup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.DefaultCellStyle = DataGridViewCellStyle3
        Me.dataGridView_DashSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dataGridView_DashSetup.GridColor = System.Drawing.SystemColors.Control
        Me.dataGridView_DashSetup.Location = New System.Drawing.Point(0, 32)
        Me.dataGridView_DashSetup.MultiSelect = False
        Me.dataGridView_DashSetup.Name = "dataGridView_DashSetup"
        Me.dataGridView_DashSetup.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dataGridView_DashSetup.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dataGridView_DashSetup.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.RowTemplate.Height = 25
        Me.dataGridView_DashSetup.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView_DashSetup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dataGridView_DashSetup.Size = New System.Drawing.Size(193, 137)
        Me.dataGridView_DashSetup.TabIndex = 133
        '
        'ToolStrip5
        '
        Me.ToolStrip5.AutoSize = False
        Me.ToolStrip5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_SaveDash})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip5.Size = New System.Drawing.Size(193, 32)
        Me.ToolStrip5.TabIndex = 39
        Me.ToolStrip5.Text = "ToolStrip"
        '
        'Tb_SaveDash
        '
        Me.Tb_SaveDash.Image = My.Resources.Resources.icons8_salva_con_nome_24
        Me.Tb_SaveDash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_SaveDash.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_SaveDash.Name = "Tb_SaveDash"
        Me.Tb_SaveDash.Size = New System.Drawing.Size(60, 29)
        Me.Tb_SaveDash.Text = "Save"
        '
        'Label_dashboard
        '
        Me.Label_dashboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_dashboard.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_dashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_dashboard.ForeColor = System.Drawing.Color.White
        Me.Label_dashboard.Location = New System.Drawing.Point(0, 0)
        Me.Label_dashboard.Name = "Label_dashboard"
        Me.Label_dashboard.Size = New System.Drawing.Size(421, 22)
        Me.Label_dashboard.TabIndex = 156
        Me.Label_dashboard.Text = "Label_dashboard"
        Me.Label_dashboard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Red
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(251, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Panel_list_view_2"
        Me.Label6.Visible = False
        '
        'ToolStrip_dashboard
        '
        Me.ToolStrip_dashboard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_new, Me.Tb_modify, Me.ToolStripSeparator2, Me.Tb_setup, Me.Tb_lockStatus, Me.ToolStripSeparator4, Me.Tb_delete})
        Me.ToolStrip_dashboard.Location = New System.Drawing.Point(0, 23)
        Me.ToolStrip_dashboard.Name = "ToolStrip_dashboard"
        Me.ToolStrip_dashboard.Size = New System.Drawing.Size(423, 54)
        Me.ToolStrip_dashboard.TabIndex = 33
        Me.ToolStrip_dashboard.Text = "ToolStrip1"
        '
        'Tb_new
        '
        Me.Tb_new.Image = My.Resources.Resources.icons8_add_32
        Me.Tb_new.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_new.Name = "Tb_new"
        Me.Tb_new.Size = New System.Drawing.Size(52, 51)
        Me.Tb_new.Text = "Tb_new"
        Me.Tb_new.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tb_modify
        '
        Me.Tb_modify.Image = My.Resources.Resources.icons8_edit_property_32
        Me.Tb_modify.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_modify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_modify.Name = "Tb_modify"
        Me.Tb_modify.Size = New System.Drawing.Size(68, 51)
        Me.Tb_modify.Text = "Tb_modify"
        Me.Tb_modify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tb_modify.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'Tb_setup
        '
        Me.Tb_setup.Image = My.Resources.Resources.icons8_settings_32
        Me.Tb_setup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_setup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_setup.Name = "Tb_setup"
        Me.Tb_setup.Size = New System.Drawing.Size(59, 51)
        Me.Tb_setup.Text = "Tb_setup"
        Me.Tb_setup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tb_lockStatus
        '
        Me.Tb_lockStatus.Image = My.Resources.Resources.icons8_lucchetto_321
        Me.Tb_lockStatus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_lockStatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_lockStatus.Name = "Tb_lockStatus"
        Me.Tb_lockStatus.Size = New System.Drawing.Size(84, 51)
        Me.Tb_lockStatus.Text = "Tb_lockStatus"
        Me.Tb_lockStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'Tb_delete
        '
        Me.Tb_delete.Image = My.Resources.Resources.icons8_trash_32
        Me.Tb_delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_delete.Name = "Tb_delete"
        Me.Tb_delete.Size = New System.Drawing.Size(62, 51)
        Me.Tb_delete.Text = "Tb_delete"
        Me.Tb_delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.icons8_minimize_window_16
        Me.Button2.Location = New System.Drawing.Point(399, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(23, 21)
        Me.Button2.TabIndex = 31
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label_dashboard_list
        '
        Me.Label_dashboard_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_dashboard_list.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_dashboard_list.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_dashboard_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_dashboard_list.ForeColor = System.Drawing.Color.White
        Me.Label_dashboard_list.Location = New System.Drawing.Point(0, 0)
        Me.Label_dashboard_list.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_dashboard_list.Name = "Label_dashboard_list"
        Me.Label_dashboard_list.Size = New System.Drawing.Size(423, 23)
        Me.Label_dashboard_list.TabIndex = 32
        Me.Label_dashboard_list.Text = "Label_dashboard_list"
        Me.Label_dashboard_list.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_list_view_1
        '
        Me.Panel_list_view_1.Controls.Add(Me.Label2)
        Me.Panel_list_view_1.Controls.Add(Me.SplitContainer3)
        Me.Panel_list_view_1.Controls.Add(Me.Button1)
        Me.Panel_list_view_1.Controls.Add(Me.Label_file_list)
        Me.Panel_list_view_1.Location = New System.Drawing.Point(8, 7)
        Me.Panel_list_view_1.Name = "Panel_list_view_1"
        Me.Panel_list_view_1.Size = New System.Drawing.Size(423, 332)
        Me.Panel_list_view_1.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(23, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Panel_list_view_1"
        Me.Label2.Visible = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 23)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListView_files)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer3.Size = New System.Drawing.Size(423, 309)
        Me.SplitContainer3.SplitterDistance = 119
        Me.SplitContainer3.TabIndex = 27
        '
        'ListView_files
        '
        Me.ListView_files.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.name_fileList, Me.last_date_file_list})
        Me.ListView_files.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView_files.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_files.FullRowSelect = True
        Me.ListView_files.GridLines = True
        Me.ListView_files.Location = New System.Drawing.Point(0, 0)
        Me.ListView_files.MultiSelect = False
        Me.ListView_files.Name = "ListView_files"
        Me.ListView_files.Size = New System.Drawing.Size(423, 119)
        Me.ListView_files.SmallImageList = Me.lvImages
        Me.ListView_files.TabIndex = 4
        Me.ListView_files.UseCompatibleStateImageBehavior = False
        Me.ListView_files.View = System.Windows.Forms.View.Details
        '
        'name_fileList
        '
        Me.name_fileList.Text = "name_fileList"
        Me.name_fileList.Width = 219
        '
        'last_date_file_list
        '
        Me.last_date_file_list.Text = "last_date_file_list"
        Me.last_date_file_list.Width = 200
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator11, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 76)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.icons8_open_32
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Image = My.Resources.Resources.icons8_save_as_32
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.SaveAsToolStripMenuItem.Text = "SaveAs"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(108, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.icons8_close_window_32
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_devices)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_device_list)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView_parameters)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_device_parameter)
        Me.SplitContainer1.Size = New System.Drawing.Size(423, 186)
        Me.SplitContainer1.SplitterDistance = 173
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 26
        '
        'ListView_devices
        '
        Me.ListView_devices.CheckBoxes = True
        Me.ListView_devices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Number, Me.UserCode, Me.GroupName, Me.InstrSN, Me.InstrModel})
        Me.ListView_devices.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListView_devices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_devices.FullRowSelect = True
        Me.ListView_devices.GridLines = True
        Me.ListView_devices.Location = New System.Drawing.Point(0, 55)
        Me.ListView_devices.MultiSelect = False
        Me.ListView_devices.Name = "ListView_devices"
        Me.ListView_devices.Size = New System.Drawing.Size(173, 131)
        Me.ListView_devices.TabIndex = 1
        Me.ListView_devices.UseCompatibleStateImageBehavior = False
        Me.ListView_devices.View = System.Windows.Forms.View.Details
        '
        'Number
        '
        Me.Number.Text = "N"
        Me.Number.Width = 45
        '
        'UserCode
        '
        Me.UserCode.Text = "User Code"
        Me.UserCode.Width = 160
        '
        'GroupName
        '
        Me.GroupName.Text = "Group Name"
        Me.GroupName.Width = 80
        '
        'InstrSN
        '
        Me.InstrSN.Text = "Serial Number"
        Me.InstrSN.Width = 80
        '
        'InstrModel
        '
        Me.InstrModel.Text = "Model"
        Me.InstrModel.Width = 160
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ts_DeviceSetup})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(166, 26)
        '
        'Ts_DeviceSetup
        '
        Me.Ts_DeviceSetup.Image = My.Resources.Resources.icons8_settings_32
        Me.Ts_DeviceSetup.Name = "Ts_DeviceSetup"
        Me.Ts_DeviceSetup.Size = New System.Drawing.Size(165, 22)
        Me.Ts_DeviceSetup.Text = "Instrument Setup"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_selectAll_device, Me.Tb_select_none_device, Me.ToolStripDropDownButtonView})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 23)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(173, 32)
        Me.ToolStrip2.TabIndex = 38
        Me.ToolStrip2.Text = "ToolStrip"
        '
        'Tb_selectAll_device
        '
        Me.Tb_selectAll_device.AutoSize = False
        Me.Tb_selectAll_device.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tb_selectAll_device.Image = My.Resources.Resources.icons8_checked_checkbox_24
        Me.Tb_selectAll_device.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_selectAll_device.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_selectAll_device.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.Tb_selectAll_device.Name = "Tb_selectAll_device"
        Me.Tb_selectAll_device.Size = New System.Drawing.Size(28, 28)
        Me.Tb_selectAll_device.Text = "Tb_selectAll_device"
        Me.Tb_selectAll_device.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Tb_select_none_device
        '
        Me.Tb_select_none_device.AutoSize = False
        Me.Tb_select_none_device.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tb_select_none_device.Image = My.Resources.Resources.icons8_select_none_24
        Me.Tb_select_none_device.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_select_none_device.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_select_none_device.Name = "Tb_select_none_device"
        Me.Tb_select_none_device.Size = New System.Drawing.Size(28, 28)
        Me.Tb_select_none_device.Text = "Tb_select_none_device"
        Me.Tb_select_none_device.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripDropDownButtonView
        '
        Me.ToolStripDropDownButtonView.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButtonView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButtonView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsercodeToolStripMenuItem, Me.GroupnameToolStripMenuItem, Me.SerialnumberToolStripMenuItem, Me.ModelToolStripMenuItem})
        Me.ToolStripDropDownButtonView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripDropDownButtonView.Image = My.Resources.Resources.icons8_eye_24
        Me.ToolStripDropDownButtonView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonView.Name = "ToolStripDropDownButtonView"
        Me.ToolStripDropDownButtonView.Size = New System.Drawing.Size(43, 29)
        Me.ToolStripDropDownButtonView.Text = "ToolStripDropDownButton1"
        '
        'UsercodeToolStripMenuItem
        '
        Me.UsercodeToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsercodeToolStripMenuItem.Image = My.Resources.Resources.icons8_checked_checkbox_24
        Me.UsercodeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UsercodeToolStripMenuItem.Name = "UsercodeToolStripMenuItem"
        Me.UsercodeToolStripMenuItem.ShowShortcutKeys = False
        Me.UsercodeToolStripMenuItem.Size = New System.Drawing.Size(166, 30)
        Me.UsercodeToolStripMenuItem.Text = "usercode"
        '
        'GroupnameToolStripMenuItem
        '
        Me.GroupnameToolStripMenuItem.Image = My.Resources.Resources.icons8_unchecked_checkbox_24
        Me.GroupnameToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GroupnameToolStripMenuItem.Name = "GroupnameToolStripMenuItem"
        Me.GroupnameToolStripMenuItem.Size = New System.Drawing.Size(166, 30)
        Me.GroupnameToolStripMenuItem.Text = "groupname"
        '
        'SerialnumberToolStripMenuItem
        '
        Me.SerialnumberToolStripMenuItem.Image = My.Resources.Resources.icons8_checked_checkbox_24
        Me.SerialnumberToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SerialnumberToolStripMenuItem.Name = "SerialnumberToolStripMenuItem"
        Me.SerialnumberToolStripMenuItem.Size = New System.Drawing.Size(166, 30)
        Me.SerialnumberToolStripMenuItem.Text = "serialnumber"
        '
        'ModelToolStripMenuItem
        '
        Me.ModelToolStripMenuItem.Image = My.Resources.Resources.icons8_unchecked_checkbox_24
        Me.ModelToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelToolStripMenuItem.Name = "ModelToolStripMenuItem"
        Me.ModelToolStripMenuItem.Size = New System.Drawing.Size(166, 30)
        Me.ModelToolStripMenuItem.Text = "model"
        '
        'Label_device_list
        '
        Me.Label_device_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_device_list.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_device_list.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_device_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_device_list.ForeColor = System.Drawing.Color.White
        Me.Label_device_list.Location = New System.Drawing.Point(0, 0)
        Me.Label_device_list.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_device_list.Name = "Label_device_list"
        Me.Label_device_list.Size = New System.Drawing.Size(173, 23)
        Me.Label_device_list.TabIndex = 2
        Me.Label_device_list.Text = "Label_device_list"
        Me.Label_device_list.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView_parameters
        '
        Me.ListView_parameters.BackColor = System.Drawing.SystemColors.Window
        Me.ListView_parameters.CheckBoxes = True
        Me.ListView_parameters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.check, Me.parameters, Me.unit_meas, Me.color_paramter, Me.ColumnHeader6})
        Me.ListView_parameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_parameters.FullRowSelect = True
        Me.ListView_parameters.GridLines = True
        Me.ListView_parameters.Location = New System.Drawing.Point(0, 55)
        Me.ListView_parameters.MultiSelect = False
        Me.ListView_parameters.Name = "ListView_parameters"
        Me.ListView_parameters.Size = New System.Drawing.Size(247, 131)
        Me.ListView_parameters.TabIndex = 2
        Me.ListView_parameters.UseCompatibleStateImageBehavior = False
        Me.ListView_parameters.View = System.Windows.Forms.View.Details
        '
        'check
        '
        Me.check.Text = "N"
        Me.check.Width = 40
        '
        'parameters
        '
        Me.parameters.Text = "Parameters"
        Me.parameters.Width = 77
        '
        'unit_meas
        '
        Me.unit_meas.Text = "Unit Measure"
        Me.unit_meas.Width = 76
        '
        'color_paramter
        '
        Me.color_paramter.Text = ""
        Me.color_paramter.Width = 37
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.Width = 1
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_select_All_parameters, Me.Tb_select_None_parameters, Me.ToolStripSeparator7, Me.ToolStripButton_min_max, Me.ToolStripSeparator8})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 23)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(247, 32)
        Me.ToolStrip3.TabIndex = 39
        Me.ToolStrip3.Text = "ToolStrip"
        '
        'Tb_select_All_parameters
        '
        Me.Tb_select_All_parameters.AutoSize = False
        Me.Tb_select_All_parameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tb_select_All_parameters.Image = My.Resources.Resources.icons8_checked_checkbox_24
        Me.Tb_select_All_parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_select_All_parameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_select_All_parameters.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.Tb_select_All_parameters.Name = "Tb_select_All_parameters"
        Me.Tb_select_All_parameters.Size = New System.Drawing.Size(28, 28)
        Me.Tb_select_All_parameters.Text = "Tb_select_All_parameters"
        Me.Tb_select_All_parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Tb_select_None_parameters
        '
        Me.Tb_select_None_parameters.AutoSize = False
        Me.Tb_select_None_parameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tb_select_None_parameters.Image = My.Resources.Resources.icons8_select_none_24
        Me.Tb_select_None_parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_select_None_parameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_select_None_parameters.Name = "Tb_select_None_parameters"
        Me.Tb_select_None_parameters.Size = New System.Drawing.Size(28, 28)
        Me.Tb_select_None_parameters.Text = "Tb_select_None_parameters"
        Me.Tb_select_None_parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripButton_min_max
        '
        Me.ToolStripButton_min_max.Image = My.Resources.Resources.icons8_impostazioni_24
        Me.ToolStripButton_min_max.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_min_max.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_min_max.Name = "ToolStripButton_min_max"
        Me.ToolStripButton_min_max.Size = New System.Drawing.Size(63, 29)
        Me.ToolStripButton_min_max.Text = "Setup"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 32)
        '
        'Label_device_parameter
        '
        Me.Label_device_parameter.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_device_parameter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_device_parameter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_device_parameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_device_parameter.ForeColor = System.Drawing.Color.White
        Me.Label_device_parameter.Location = New System.Drawing.Point(0, 0)
        Me.Label_device_parameter.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_device_parameter.Name = "Label_device_parameter"
        Me.Label_device_parameter.Size = New System.Drawing.Size(247, 23)
        Me.Label_device_parameter.TabIndex = 3
        Me.Label_device_parameter.Text = "Label_device_parameter"
        Me.Label_device_parameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.icons8_minimize_window_16
        Me.Button1.Location = New System.Drawing.Point(399, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 21)
        Me.Button1.TabIndex = 5
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label_file_list
        '
        Me.Label_file_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_file_list.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_file_list.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_file_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_file_list.ForeColor = System.Drawing.Color.White
        Me.Label_file_list.Location = New System.Drawing.Point(0, 0)
        Me.Label_file_list.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_file_list.Name = "Label_file_list"
        Me.Label_file_list.Size = New System.Drawing.Size(423, 23)
        Me.Label_file_list.TabIndex = 28
        Me.Label_file_list.Text = "Label_file_list"
        Me.Label_file_list.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_graph_view
        '
        Me.Panel_graph_view.AutoScroll = True
        Me.Panel_graph_view.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel_graph_view.Controls.Add(Me.Panel_graph_view_3)
        Me.Panel_graph_view.Controls.Add(Me.Panel_graph_view_2)
        Me.Panel_graph_view.Controls.Add(Me.ToolStrip_fromTo_date)
        Me.Panel_graph_view.Controls.Add(Me.Label7)
        Me.Panel_graph_view.Location = New System.Drawing.Point(28, 238)
        Me.Panel_graph_view.Name = "Panel_graph_view"
        Me.Panel_graph_view.Size = New System.Drawing.Size(1177, 412)
        Me.Panel_graph_view.TabIndex = 38
        '
        'Panel_graph_view_3
        '
        Me.Panel_graph_view_3.AutoScroll = True
        Me.Panel_graph_view_3.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel_graph_view_3.Controls.Add(Me.Label5)
        Me.Panel_graph_view_3.Location = New System.Drawing.Point(227, 77)
        Me.Panel_graph_view_3.Name = "Panel_graph_view_3"
        Me.Panel_graph_view_3.Size = New System.Drawing.Size(937, 326)
        Me.Panel_graph_view_3.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Red
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(14, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Panel_graph_view_3"
        Me.Label5.Visible = False
        '
        'Panel_graph_view_2
        '
        Me.Panel_graph_view_2.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel_graph_view_2.Controls.Add(Me.Label4)
        Me.Panel_graph_view_2.Location = New System.Drawing.Point(14, 98)
        Me.Panel_graph_view_2.Name = "Panel_graph_view_2"
        Me.Panel_graph_view_2.Size = New System.Drawing.Size(205, 305)
        Me.Panel_graph_view_2.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Red
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(14, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Panel_graph_view_2"
        Me.Label4.Visible = False
        '
        'ToolStrip_fromTo_date
        '
        Me.ToolStrip_fromTo_date.BackColor = System.Drawing.Color.White
        Me.ToolStrip_fromTo_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStrip_fromTo_date.Controls.Add(Me.Panel4)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.Panel3)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_viewData)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_marker)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_show_hide_yaxis)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_max)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_min)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_auto_scale)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_alarm_thresholds)
        Me.ToolStrip_fromTo_date.Controls.Add(Me.CheckBox_avg)
        Me.ToolStrip_fromTo_date.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip_fromTo_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ToolStrip_fromTo_date.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip_fromTo_date.Name = "ToolStrip_fromTo_date"
        Me.ToolStrip_fromTo_date.Size = New System.Drawing.Size(1177, 71)
        Me.ToolStrip_fromTo_date.TabIndex = 3
        Me.ToolStrip_fromTo_date.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.ComboBox_SelectInterval)
        Me.Panel4.Controls.Add(Me.Bt_scroll_left)
        Me.Panel4.Controls.Add(Me.Bt_scroll_right)
        Me.Panel4.Controls.Add(Me.ComboBox_Scroll)
        Me.Panel4.Controls.Add(Me.Bt_set)
        Me.Panel4.Controls.Add(Me.Bt_dump)
        Me.Panel4.Controls.Add(Me.Bt_last)
        Me.Panel4.Location = New System.Drawing.Point(370, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(303, 71)
        Me.Panel4.TabIndex = 4
        '
        'ComboBox_SelectInterval
        '
        Me.ComboBox_SelectInterval.BackColor = System.Drawing.Color.White
        Me.ComboBox_SelectInterval.DropDownHeight = 100
        Me.ComboBox_SelectInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SelectInterval.DropDownWidth = 200
        Me.ComboBox_SelectInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ComboBox_SelectInterval.FormattingEnabled = True
        Me.ComboBox_SelectInterval.IntegralHeight = False
        Me.ComboBox_SelectInterval.ItemHeight = 16
        Me.ComboBox_SelectInterval.Location = New System.Drawing.Point(10, 6)
        Me.ComboBox_SelectInterval.Name = "ComboBox_SelectInterval"
        Me.ComboBox_SelectInterval.Size = New System.Drawing.Size(156, 24)
        Me.ComboBox_SelectInterval.TabIndex = 136
        '
        'Bt_scroll_left
        '
        Me.Bt_scroll_left.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_scroll_left.Location = New System.Drawing.Point(172, 37)
        Me.Bt_scroll_left.Name = "Bt_scroll_left"
        Me.Bt_scroll_left.Size = New System.Drawing.Size(57, 26)
        Me.Bt_scroll_left.TabIndex = 118
        Me.Bt_scroll_left.Text = "PREV"
        Me.Bt_scroll_left.UseVisualStyleBackColor = False
        '
        'Bt_scroll_right
        '
        Me.Bt_scroll_right.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_scroll_right.Location = New System.Drawing.Point(235, 37)
        Me.Bt_scroll_right.Name = "Bt_scroll_right"
        Me.Bt_scroll_right.Size = New System.Drawing.Size(57, 26)
        Me.Bt_scroll_right.TabIndex = 117
        Me.Bt_scroll_right.Text = "NEXT"
        Me.Bt_scroll_right.UseVisualStyleBackColor = False
        '
        'ComboBox_Scroll
        '
        Me.ComboBox_Scroll.BackColor = System.Drawing.Color.White
        Me.ComboBox_Scroll.DropDownHeight = 100
        Me.ComboBox_Scroll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Scroll.DropDownWidth = 200
        Me.ComboBox_Scroll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ComboBox_Scroll.FormattingEnabled = True
        Me.ComboBox_Scroll.IntegralHeight = False
        Me.ComboBox_Scroll.ItemHeight = 16
        Me.ComboBox_Scroll.Location = New System.Drawing.Point(32, 38)
        Me.ComboBox_Scroll.Name = "ComboBox_Scroll"
        Me.ComboBox_Scroll.Size = New System.Drawing.Size(57, 24)
        Me.ComboBox_Scroll.TabIndex = 132
        Me.ComboBox_Scroll.Visible = False
        '
        'Bt_set
        '
        Me.Bt_set.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_set.Location = New System.Drawing.Point(172, 5)
        Me.Bt_set.Name = "Bt_set"
        Me.Bt_set.Size = New System.Drawing.Size(57, 26)
        Me.Bt_set.TabIndex = 137
        Me.Bt_set.Text = "SET"
        Me.Bt_set.UseVisualStyleBackColor = False
        '
        'Bt_dump
        '
        Me.Bt_dump.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_dump.Enabled = False
        Me.Bt_dump.Location = New System.Drawing.Point(109, 37)
        Me.Bt_dump.Name = "Bt_dump"
        Me.Bt_dump.Size = New System.Drawing.Size(57, 26)
        Me.Bt_dump.TabIndex = 142
        Me.Bt_dump.Text = "DUMP"
        Me.Bt_dump.UseVisualStyleBackColor = False
        '
        'Bt_last
        '
        Me.Bt_last.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_last.Location = New System.Drawing.Point(235, 5)
        Me.Bt_last.Name = "Bt_last"
        Me.Bt_last.Size = New System.Drawing.Size(57, 26)
        Me.Bt_last.TabIndex = 138
        Me.Bt_last.Text = "LAST"
        Me.Bt_last.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label_from)
        Me.Panel3.Controls.Add(Me.Bt_from_to)
        Me.Panel3.Controls.Add(Me.Label_to)
        Me.Panel3.Controls.Add(Me.DateTimePicker2)
        Me.Panel3.Controls.Add(Me.DateTimePicker3)
        Me.Panel3.Controls.Add(Me.DateTimePicker4)
        Me.Panel3.Controls.Add(Me.DateTimePicker1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(370, 71)
        Me.Panel3.TabIndex = 4
        '
        'Label_from
        '
        Me.Label_from.AutoSize = True
        Me.Label_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_from.Location = New System.Drawing.Point(3, 10)
        Me.Label_from.Name = "Label_from"
        Me.Label_from.Size = New System.Drawing.Size(39, 16)
        Me.Label_from.TabIndex = 119
        Me.Label_from.Text = "From"
        '
        'Bt_from_to
        '
        Me.Bt_from_to.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_from_to.Location = New System.Drawing.Point(308, 5)
        Me.Bt_from_to.Name = "Bt_from_to"
        Me.Bt_from_to.Size = New System.Drawing.Size(57, 26)
        Me.Bt_from_to.TabIndex = 125
        Me.Bt_from_to.Text = "SET"
        Me.Bt_from_to.UseVisualStyleBackColor = False
        '
        'Label_to
        '
        Me.Label_to.AutoSize = True
        Me.Label_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_to.Location = New System.Drawing.Point(19, 42)
        Me.Label_to.Name = "Label_to"
        Me.Label_to.Size = New System.Drawing.Size(25, 16)
        Me.Label_to.TabIndex = 120
        Me.Label_to.Text = "To"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Location = New System.Drawing.Point(194, 7)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 22)
        Me.DateTimePicker2.TabIndex = 127
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(46, 39)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(145, 22)
        Me.DateTimePicker3.TabIndex = 93
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker4.Location = New System.Drawing.Point(194, 39)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.ShowUpDown = True
        Me.DateTimePicker4.Size = New System.Drawing.Size(110, 22)
        Me.DateTimePicker4.TabIndex = 94
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(46, 7)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(145, 22)
        Me.DateTimePicker1.TabIndex = 91
        '
        'CheckBox_viewData
        '
        Me.CheckBox_viewData.AutoSize = True
        Me.CheckBox_viewData.Location = New System.Drawing.Point(992, 23)
        Me.CheckBox_viewData.Name = "CheckBox_viewData"
        Me.CheckBox_viewData.Size = New System.Drawing.Size(90, 21)
        Me.CheckBox_viewData.TabIndex = 145
        Me.CheckBox_viewData.Text = "View Data"
        Me.CheckBox_viewData.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CheckBox_viewData.UseVisualStyleBackColor = True
        '
        'CheckBox_marker
        '
        Me.CheckBox_marker.AutoSize = True
        Me.CheckBox_marker.Location = New System.Drawing.Point(992, 2)
        Me.CheckBox_marker.Name = "CheckBox_marker"
        Me.CheckBox_marker.Size = New System.Drawing.Size(109, 21)
        Me.CheckBox_marker.TabIndex = 144
        Me.CheckBox_marker.Text = "Show Marker"
        Me.CheckBox_marker.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CheckBox_marker.UseVisualStyleBackColor = True
        '
        'CheckBox_show_hide_yaxis
        '
        Me.CheckBox_show_hide_yaxis.AutoSize = True
        Me.CheckBox_show_hide_yaxis.Location = New System.Drawing.Point(678, 45)
        Me.CheckBox_show_hide_yaxis.Name = "CheckBox_show_hide_yaxis"
        Me.CheckBox_show_hide_yaxis.Size = New System.Drawing.Size(203, 21)
        Me.CheckBox_show_hide_yaxis.TabIndex = 143
        Me.CheckBox_show_hide_yaxis.Text = "CheckBox_show_hide_yaxis"
        Me.CheckBox_show_hide_yaxis.UseVisualStyleBackColor = True
        '
        'CheckBox_max
        '
        Me.CheckBox_max.AutoSize = True
        Me.CheckBox_max.Location = New System.Drawing.Point(887, 23)
        Me.CheckBox_max.Name = "CheckBox_max"
        Me.CheckBox_max.Size = New System.Drawing.Size(94, 21)
        Me.CheckBox_max.TabIndex = 141
        Me.CheckBox_max.Text = "Show MAX"
        Me.CheckBox_max.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CheckBox_max.UseVisualStyleBackColor = True
        '
        'CheckBox_min
        '
        Me.CheckBox_min.AutoSize = True
        Me.CheckBox_min.Location = New System.Drawing.Point(887, 2)
        Me.CheckBox_min.Name = "CheckBox_min"
        Me.CheckBox_min.Size = New System.Drawing.Size(89, 21)
        Me.CheckBox_min.TabIndex = 140
        Me.CheckBox_min.Text = "Show MIN"
        Me.CheckBox_min.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CheckBox_min.UseVisualStyleBackColor = True
        '
        'CheckBox_auto_scale
        '
        Me.CheckBox_auto_scale.AutoSize = True
        Me.CheckBox_auto_scale.Location = New System.Drawing.Point(678, 23)
        Me.CheckBox_auto_scale.Name = "CheckBox_auto_scale"
        Me.CheckBox_auto_scale.Size = New System.Drawing.Size(166, 21)
        Me.CheckBox_auto_scale.TabIndex = 139
        Me.CheckBox_auto_scale.Text = "CheckBox_auto_scale"
        Me.CheckBox_auto_scale.UseVisualStyleBackColor = True
        '
        'CheckBox_alarm_thresholds
        '
        Me.CheckBox_alarm_thresholds.AutoSize = True
        Me.CheckBox_alarm_thresholds.Location = New System.Drawing.Point(678, 2)
        Me.CheckBox_alarm_thresholds.Name = "CheckBox_alarm_thresholds"
        Me.CheckBox_alarm_thresholds.Size = New System.Drawing.Size(176, 21)
        Me.CheckBox_alarm_thresholds.TabIndex = 135
        Me.CheckBox_alarm_thresholds.Text = "Show Alarm Thresholds"
        Me.CheckBox_alarm_thresholds.UseVisualStyleBackColor = True
        '
        'CheckBox_avg
        '
        Me.CheckBox_avg.AutoSize = True
        Me.CheckBox_avg.Location = New System.Drawing.Point(887, 45)
        Me.CheckBox_avg.Name = "CheckBox_avg"
        Me.CheckBox_avg.Size = New System.Drawing.Size(94, 21)
        Me.CheckBox_avg.TabIndex = 133
        Me.CheckBox_avg.Text = "Show AVG"
        Me.CheckBox_avg.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Red
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(28, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Panel_graph_view"
        Me.Label7.Visible = False
        '
        'Panel_device
        '
        Me.Panel_device.AutoScroll = True
        Me.Panel_device.BackColor = System.Drawing.Color.MidnightBlue
        Me.Panel_device.Controls.Add(Me.Label1)
        Me.Panel_device.Location = New System.Drawing.Point(28, 60)
        Me.Panel_device.Name = "Panel_device"
        Me.Panel_device.Size = New System.Drawing.Size(1177, 172)
        Me.Panel_device.TabIndex = 2
        Me.Panel_device.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Panel_device"
        Me.Label1.Visible = False
        '
        'Label_data_view
        '
        Me.Label_data_view.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_data_view.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_data_view.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_data_view.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_data_view.ForeColor = System.Drawing.Color.White
        Me.Label_data_view.Location = New System.Drawing.Point(0, 0)
        Me.Label_data_view.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_data_view.Name = "Label_data_view"
        Me.Label_data_view.Size = New System.Drawing.Size(1229, 23)
        Me.Label_data_view.TabIndex = 41
        Me.Label_data_view.Text = "Label_data_view"
        Me.Label_data_view.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_visualization
        '
        Me.Panel_visualization.BackColor = System.Drawing.Color.Transparent
        Me.Panel_visualization.Controls.Add(Me.Label3)
        Me.Panel_visualization.Location = New System.Drawing.Point(1451, 83)
        Me.Panel_visualization.Name = "Panel_visualization"
        Me.Panel_visualization.Size = New System.Drawing.Size(303, 622)
        Me.Panel_visualization.TabIndex = 48
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Panel visualization"
        '
        'BackgroundWorker_monitor
        '
        Me.BackgroundWorker_monitor.WorkerSupportsCancellation = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MySQL_status, Me.Label_ip_listen, Me.ToolStripStatusLabel1, Me.St_Listening, Me.ToolStripMenuItem_logo_cfr21})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 773)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1684, 22)
        Me.StatusStrip1.TabIndex = 52
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'MySQL_status
        '
        Me.MySQL_status.BackColor = System.Drawing.Color.Transparent
        Me.MySQL_status.Name = "MySQL_status"
        Me.MySQL_status.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.MySQL_status.Size = New System.Drawing.Size(101, 17)
        Me.MySQL_status.Text = "MySQL_status"
        '
        'Label_ip_listen
        '
        Me.Label_ip_listen.BackColor = System.Drawing.Color.Transparent
        Me.Label_ip_listen.Name = "Label_ip_listen"
        Me.Label_ip_listen.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Label_ip_listen.Size = New System.Drawing.Size(103, 17)
        Me.Label_ip_listen.Text = "Label_ip_listen"
        Me.Label_ip_listen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ip_listen.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(3, 17)
        '
        'St_Listening
        '
        Me.St_Listening.BackColor = System.Drawing.Color.Transparent
        Me.St_Listening.Name = "St_Listening"
        Me.St_Listening.Size = New System.Drawing.Size(70, 17)
        Me.St_Listening.Text = "St_Listening"
        Me.St_Listening.Visible = False
        '
        'ToolStripMenuItem_logo_cfr21
        '
        Me.ToolStripMenuItem_logo_cfr21.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem_logo_cfr21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem_logo_cfr21.Name = "ToolStripMenuItem_logo_cfr21"
        Me.ToolStripMenuItem_logo_cfr21.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.ToolStripMenuItem_logo_cfr21.Size = New System.Drawing.Size(221, 17)
        Me.ToolStripMenuItem_logo_cfr21.Text = "ToolStripMenuItem_logo_cfr21"
        '
        'UtenteLabelToolStripMenuItem
        '
        Me.UtenteLabelToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UtenteLabelToolStripMenuItem.Name = "UtenteLabelToolStripMenuItem"
        Me.UtenteLabelToolStripMenuItem.Size = New System.Drawing.Size(29, 46)
        Me.UtenteLabelToolStripMenuItem.Text = "User"
        Me.UtenteLabelToolStripMenuItem.Visible = False
        '
        'FormStartStopMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1684, 795)
        Me.Controls.Add(Me.Panel_main)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_visualization)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(700, 400)
        Me.Name = "FormStartStopMonitor"
        Me.Text = "FormStartStopMonitor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_devices.ResumeLayout(False)
        Me.ToolStrip_devices.PerformLayout()
        Me.Panel_main.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel_list_view_2.ResumeLayout(False)
        Me.Panel_list_view_2.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.dataGridView_DashSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ToolStrip_dashboard.ResumeLayout(False)
        Me.ToolStrip_dashboard.PerformLayout()
        Me.Panel_list_view_1.ResumeLayout(False)
        Me.Panel_list_view_1.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel_graph_view.ResumeLayout(False)
        Me.Panel_graph_view.PerformLayout()
        Me.Panel_graph_view_3.ResumeLayout(False)
        Me.Panel_graph_view_3.PerformLayout()
        Me.Panel_graph_view_2.ResumeLayout(False)
        Me.Panel_graph_view_2.PerformLayout()
        Me.ToolStrip_fromTo_date.ResumeLayout(False)
        Me.ToolStrip_fromTo_date.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_device.ResumeLayout(False)
        Me.Panel_device.PerformLayout()
        Me.Panel_visualization.ResumeLayout(False)
        Me.Panel_visualization.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
