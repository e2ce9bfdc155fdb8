<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNewDashboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNewDashboard))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_bottom1 = New System.Windows.Forms.Panel
        Me.Bt_save = New System.Windows.Forms.Button
        Me.Bt_exit1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_new_dashboard = New System.Windows.Forms.Label
        Me.TextBox_dashboard_fileName = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ListView_devices = New System.Windows.Forms.ListView
        Me.Number = New System.Windows.Forms.ColumnHeader
        Me.InstrSN = New System.Windows.Forms.ColumnHeader
        Me.InstrModel = New System.Windows.Forms.ColumnHeader
        Me.UserCode = New System.Windows.Forms.ColumnHeader
        Me.GroupName = New System.Windows.Forms.ColumnHeader
        Me.Label_device_list = New System.Windows.Forms.Label
        Me.ListView_parameters = New System.Windows.Forms.ListView
        Me.check = New System.Windows.Forms.ColumnHeader
        Me.parameters = New System.Windows.Forms.ColumnHeader
        Me.unit_meas = New System.Windows.Forms.ColumnHeader
        Me.Label_device_parameter = New System.Windows.Forms.Label
        Me.Panel_bottom3 = New System.Windows.Forms.Panel
        Me.Bt_next3 = New System.Windows.Forms.Button
        Me.Bt_exit3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.RB_new_table = New System.Windows.Forms.RadioButton
        Me.RB_new_graph = New System.Windows.Forms.RadioButton
        Me.Label_dashboard_item_name = New System.Windows.Forms.Label
        Me.TextBox_dashboard_item_name = New System.Windows.Forms.TextBox
        Me.Label_dashboard_setup = New System.Windows.Forms.Label
        Me.Panel_bottom2 = New System.Windows.Forms.Panel
        Me.Bt_save_graph = New System.Windows.Forms.Button
        Me.Bt_exit2 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel_bottom1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel_bottom3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_bottom2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel_bottom1)
        Me.Panel1.Controls.Add(Me.Label_new_dashboard)
        Me.Panel1.Controls.Add(Me.TextBox_dashboard_fileName)
        Me.Panel1.Location = New System.Drawing.Point(17, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 180)
        Me.Panel1.TabIndex = 35
        '
        'Panel_bottom1
        '
        Me.Panel_bottom1.Controls.Add(Me.Bt_save)
        Me.Panel_bottom1.Controls.Add(Me.Bt_exit1)
        Me.Panel_bottom1.Controls.Add(Me.Label1)
        Me.Panel_bottom1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom1.Location = New System.Drawing.Point(0, 118)
        Me.Panel_bottom1.Name = "Panel_bottom1"
        Me.Panel_bottom1.Size = New System.Drawing.Size(400, 62)
        Me.Panel_bottom1.TabIndex = 45
        '
        'Bt_save
        '
        Me.Bt_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_save.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_save.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_save.ForeColor = System.Drawing.Color.Black
        Me.Bt_save.Image = Global.HDServer1.My.Resources.Resources.icons8_save_as_32
        Me.Bt_save.Location = New System.Drawing.Point(238, 5)
        Me.Bt_save.Name = "Bt_save"
        Me.Bt_save.Size = New System.Drawing.Size(74, 50)
        Me.Bt_save.TabIndex = 26
        Me.Bt_save.Text = "save"
        Me.Bt_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_save.UseVisualStyleBackColor = False
        '
        'Bt_exit1
        '
        Me.Bt_exit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit1.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit1.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit1.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit1.Image = Global.HDServer1.My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit1.Location = New System.Drawing.Point(318, 5)
        Me.Bt_exit1.Name = "Bt_exit1"
        Me.Bt_exit1.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit1.TabIndex = 25
        Me.Bt_exit1.Text = "Exit"
        Me.Bt_exit1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Panel1"
        Me.Label1.Visible = False
        '
        'Label_new_dashboard
        '
        Me.Label_new_dashboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_new_dashboard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_new_dashboard.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_new_dashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_new_dashboard.ForeColor = System.Drawing.Color.White
        Me.Label_new_dashboard.Location = New System.Drawing.Point(0, 0)
        Me.Label_new_dashboard.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_new_dashboard.Name = "Label_new_dashboard"
        Me.Label_new_dashboard.Size = New System.Drawing.Size(400, 23)
        Me.Label_new_dashboard.TabIndex = 42
        Me.Label_new_dashboard.Text = "Label_new_dashboard"
        Me.Label_new_dashboard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_dashboard_fileName
        '
        Me.TextBox_dashboard_fileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_dashboard_fileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_dashboard_fileName.Location = New System.Drawing.Point(20, 55)
        Me.TextBox_dashboard_fileName.Name = "TextBox_dashboard_fileName"
        Me.TextBox_dashboard_fileName.Size = New System.Drawing.Size(358, 23)
        Me.TextBox_dashboard_fileName.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SplitContainer1)
        Me.Panel3.Controls.Add(Me.Panel_bottom3)
        Me.Panel3.Location = New System.Drawing.Point(449, 12)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(883, 616)
        Me.Panel3.TabIndex = 36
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_devices)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label_device_list)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView_parameters)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_device_parameter)
        Me.SplitContainer1.Size = New System.Drawing.Size(883, 554)
        Me.SplitContainer1.SplitterDistance = 414
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 112
        '
        'ListView_devices
        '
        Me.ListView_devices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Number, Me.InstrSN, Me.InstrModel, Me.UserCode, Me.GroupName})
        Me.ListView_devices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_devices.FullRowSelect = True
        Me.ListView_devices.GridLines = True
        Me.ListView_devices.Location = New System.Drawing.Point(0, 23)
        Me.ListView_devices.MultiSelect = False
        Me.ListView_devices.Name = "ListView_devices"
        Me.ListView_devices.Size = New System.Drawing.Size(414, 531)
        Me.ListView_devices.TabIndex = 1
        Me.ListView_devices.UseCompatibleStateImageBehavior = False
        Me.ListView_devices.View = System.Windows.Forms.View.Details
        '
        'Number
        '
        Me.Number.Text = "N"
        Me.Number.Width = 45
        '
        'InstrSN
        '
        Me.InstrSN.Text = "Serial Number"
        Me.InstrSN.Width = 80
        '
        'InstrModel
        '
        Me.InstrModel.Text = "Model"
        Me.InstrModel.Width = 74
        '
        'UserCode
        '
        Me.UserCode.Text = "User Code"
        Me.UserCode.Width = 107
        '
        'GroupName
        '
        Me.GroupName.Text = "Group Name"
        Me.GroupName.Width = 80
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
        Me.Label_device_list.Size = New System.Drawing.Size(414, 23)
        Me.Label_device_list.TabIndex = 2
        Me.Label_device_list.Text = "Label_device_list"
        Me.Label_device_list.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView_parameters
        '
        Me.ListView_parameters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.check, Me.parameters, Me.unit_meas})
        Me.ListView_parameters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_parameters.FullRowSelect = True
        Me.ListView_parameters.GridLines = True
        Me.ListView_parameters.Location = New System.Drawing.Point(0, 23)
        Me.ListView_parameters.MultiSelect = False
        Me.ListView_parameters.Name = "ListView_parameters"
        Me.ListView_parameters.Size = New System.Drawing.Size(466, 531)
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
        Me.parameters.Width = 104
        '
        'unit_meas
        '
        Me.unit_meas.Text = "Unit Measure"
        Me.unit_meas.Width = 80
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
        Me.Label_device_parameter.Size = New System.Drawing.Size(466, 23)
        Me.Label_device_parameter.TabIndex = 3
        Me.Label_device_parameter.Text = "Label_device_parameter"
        Me.Label_device_parameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_bottom3
        '
        Me.Panel_bottom3.Controls.Add(Me.Bt_next3)
        Me.Panel_bottom3.Controls.Add(Me.Bt_exit3)
        Me.Panel_bottom3.Controls.Add(Me.Label3)
        Me.Panel_bottom3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom3.Location = New System.Drawing.Point(0, 554)
        Me.Panel_bottom3.Name = "Panel_bottom3"
        Me.Panel_bottom3.Size = New System.Drawing.Size(883, 62)
        Me.Panel_bottom3.TabIndex = 44
        '
        'Bt_next3
        '
        Me.Bt_next3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_next3.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_next3.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_next3.ForeColor = System.Drawing.Color.Black
        Me.Bt_next3.Image = Global.HDServer1.My.Resources.Resources.icons8_add_32
        Me.Bt_next3.Location = New System.Drawing.Point(720, 6)
        Me.Bt_next3.Name = "Bt_next3"
        Me.Bt_next3.Size = New System.Drawing.Size(74, 50)
        Me.Bt_next3.TabIndex = 28
        Me.Bt_next3.Text = "Add"
        Me.Bt_next3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_next3.UseVisualStyleBackColor = False
        '
        'Bt_exit3
        '
        Me.Bt_exit3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit3.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit3.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit3.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit3.Image = Global.HDServer1.My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit3.Location = New System.Drawing.Point(800, 6)
        Me.Bt_exit3.Name = "Bt_exit3"
        Me.Bt_exit3.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit3.TabIndex = 27
        Me.Bt_exit3.Text = "Exit"
        Me.Bt_exit3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit3.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(13, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Panel3"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(19, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Panel2"
        Me.Label2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Label_dashboard_item_name)
        Me.Panel2.Controls.Add(Me.TextBox_dashboard_item_name)
        Me.Panel2.Controls.Add(Me.Label_dashboard_setup)
        Me.Panel2.Controls.Add(Me.Panel_bottom2)
        Me.Panel2.Location = New System.Drawing.Point(17, 225)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 280)
        Me.Panel2.TabIndex = 37
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.RB_new_table, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RB_new_graph, 0, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(93, 56)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 58)
        Me.TableLayoutPanel1.TabIndex = 50
        '
        'RB_new_table
        '
        Me.RB_new_table.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RB_new_table.AutoSize = True
        Me.RB_new_table.Location = New System.Drawing.Point(3, 33)
        Me.RB_new_table.Name = "RB_new_table"
        Me.RB_new_table.Size = New System.Drawing.Size(117, 21)
        Me.RB_new_table.TabIndex = 1
        Me.RB_new_table.TabStop = True
        Me.RB_new_table.Text = "RB_new_table"
        Me.RB_new_table.UseVisualStyleBackColor = True
        '
        'RB_new_graph
        '
        Me.RB_new_graph.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RB_new_graph.AutoSize = True
        Me.RB_new_graph.Location = New System.Drawing.Point(3, 4)
        Me.RB_new_graph.Name = "RB_new_graph"
        Me.RB_new_graph.Size = New System.Drawing.Size(123, 21)
        Me.RB_new_graph.TabIndex = 0
        Me.RB_new_graph.TabStop = True
        Me.RB_new_graph.Text = "RB_new_graph"
        Me.RB_new_graph.UseVisualStyleBackColor = True
        '
        'Label_dashboard_item_name
        '
        Me.Label_dashboard_item_name.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_dashboard_item_name.AutoSize = True
        Me.Label_dashboard_item_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_dashboard_item_name.Location = New System.Drawing.Point(26, 143)
        Me.Label_dashboard_item_name.Name = "Label_dashboard_item_name"
        Me.Label_dashboard_item_name.Size = New System.Drawing.Size(196, 17)
        Me.Label_dashboard_item_name.TabIndex = 49
        Me.Label_dashboard_item_name.Text = "Label_dashboard_item_name"
        '
        'TextBox_dashboard_item_name
        '
        Me.TextBox_dashboard_item_name.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TextBox_dashboard_item_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_dashboard_item_name.Location = New System.Drawing.Point(29, 163)
        Me.TextBox_dashboard_item_name.Name = "TextBox_dashboard_item_name"
        Me.TextBox_dashboard_item_name.Size = New System.Drawing.Size(333, 23)
        Me.TextBox_dashboard_item_name.TabIndex = 46
        '
        'Label_dashboard_setup
        '
        Me.Label_dashboard_setup.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_dashboard_setup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_dashboard_setup.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_dashboard_setup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_dashboard_setup.ForeColor = System.Drawing.Color.White
        Me.Label_dashboard_setup.Location = New System.Drawing.Point(0, 0)
        Me.Label_dashboard_setup.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_dashboard_setup.Name = "Label_dashboard_setup"
        Me.Label_dashboard_setup.Size = New System.Drawing.Size(400, 23)
        Me.Label_dashboard_setup.TabIndex = 47
        Me.Label_dashboard_setup.Text = "Label_dashboard_setup"
        Me.Label_dashboard_setup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_bottom2
        '
        Me.Panel_bottom2.Controls.Add(Me.Bt_save_graph)
        Me.Panel_bottom2.Controls.Add(Me.Label2)
        Me.Panel_bottom2.Controls.Add(Me.Bt_exit2)
        Me.Panel_bottom2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom2.Location = New System.Drawing.Point(0, 218)
        Me.Panel_bottom2.Name = "Panel_bottom2"
        Me.Panel_bottom2.Size = New System.Drawing.Size(400, 62)
        Me.Panel_bottom2.TabIndex = 44
        '
        'Bt_save_graph
        '
        Me.Bt_save_graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_save_graph.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_save_graph.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_save_graph.ForeColor = System.Drawing.Color.Black
        Me.Bt_save_graph.Image = Global.HDServer1.My.Resources.Resources.icons8_save_as_32
        Me.Bt_save_graph.Location = New System.Drawing.Point(238, 5)
        Me.Bt_save_graph.Name = "Bt_save_graph"
        Me.Bt_save_graph.Size = New System.Drawing.Size(74, 50)
        Me.Bt_save_graph.TabIndex = 38
        Me.Bt_save_graph.Text = "Save"
        Me.Bt_save_graph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_save_graph.UseVisualStyleBackColor = False
        '
        'Bt_exit2
        '
        Me.Bt_exit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit2.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit2.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit2.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit2.Image = Global.HDServer1.My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit2.Location = New System.Drawing.Point(318, 5)
        Me.Bt_exit2.Name = "Bt_exit2"
        Me.Bt_exit2.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit2.TabIndex = 27
        Me.Bt_exit2.Text = "Exit"
        Me.Bt_exit2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit2.UseVisualStyleBackColor = False
        '
        'FormNewDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1353, 639)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormNewDashboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormNewDashboard"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_bottom1.ResumeLayout(False)
        Me.Panel_bottom1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel_bottom3.ResumeLayout(False)
        Me.Panel_bottom3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel_bottom2.ResumeLayout(False)
        Me.Panel_bottom2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox_dashboard_fileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_new_dashboard As System.Windows.Forms.Label
    Friend WithEvents Panel_bottom1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_bottom3 As System.Windows.Forms.Panel
    Friend WithEvents Label_dashboard_item_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_dashboard_item_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_dashboard_setup As System.Windows.Forms.Label
    Friend WithEvents Panel_bottom2 As System.Windows.Forms.Panel
    Friend WithEvents Bt_exit1 As System.Windows.Forms.Button
    Friend WithEvents Bt_save As System.Windows.Forms.Button
    Friend WithEvents Bt_next3 As System.Windows.Forms.Button
    Friend WithEvents Bt_exit3 As System.Windows.Forms.Button
    Friend WithEvents Bt_exit2 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_new_table As System.Windows.Forms.RadioButton
    Friend WithEvents RB_new_graph As System.Windows.Forms.RadioButton
    Friend WithEvents Bt_save_graph As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListView_devices As System.Windows.Forms.ListView
    Friend WithEvents Number As System.Windows.Forms.ColumnHeader
    Friend WithEvents InstrSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents InstrModel As System.Windows.Forms.ColumnHeader
    Friend WithEvents UserCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_device_list As System.Windows.Forms.Label
    Friend WithEvents ListView_parameters As System.Windows.Forms.ListView
    Friend WithEvents check As System.Windows.Forms.ColumnHeader
    Friend WithEvents parameters As System.Windows.Forms.ColumnHeader
    Friend WithEvents unit_meas As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_device_parameter As System.Windows.Forms.Label
End Class
