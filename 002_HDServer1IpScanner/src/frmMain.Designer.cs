namespace HDServer1.IpScanner
{
    partial class frmMain
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.tabMain = new System.Windows.Forms.TabControl();
            this.tabInterface = new System.Windows.Forms.TabPage();
            this.lblInterfaceDetails = new System.Windows.Forms.Label();
            this.cmbInterfaces = new System.Windows.Forms.ComboBox();
            this.lstInterfaceDetails = new System.Windows.Forms.ListBox();
            this.lblInterfaces = new System.Windows.Forms.Label();
            this.tabScanner = new System.Windows.Forms.TabPage();
            this.panel1 = new System.Windows.Forms.Panel();
            this.ListBoxTx = new System.Windows.Forms.ListBox();
            this.ListBox_SerCmd = new System.Windows.Forms.ListBox();
            this.lvwHosts = new System.Windows.Forms.ListView();
            this.host = new System.Windows.Forms.ColumnHeader();
            this.name = new System.Windows.Forms.ColumnHeader();
            this.mac = new System.Windows.Forms.ColumnHeader();
            this.sernum = new System.Windows.Forms.ColumnHeader();
            this.model = new System.Windows.Forms.ColumnHeader();
            this.ipserver = new System.Windows.Forms.ColumnHeader();
            this.status = new System.Windows.Forms.ColumnHeader();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.launchBrowserToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStrip3 = new System.Windows.Forms.ToolStrip();
            this.Tb_select_All_parameters = new System.Windows.Forms.ToolStripButton();
            this.Tb_select_None_parameters = new System.Windows.Forms.ToolStripButton();
            this.Tb_select_Diff_parameters = new System.Windows.Forms.ToolStripButton();
            this.toolStripLabel_counter = new System.Windows.Forms.ToolStripLabel();
            this.lblHosts = new System.Windows.Forms.Label();
            this.cmdScan = new System.Windows.Forms.Button();
            this.bt_IP_Connect = new System.Windows.Forms.Button();
            this.cmdStop = new System.Windows.Forms.Button();
            this.txtIpTo = new System.Windows.Forms.TextBox();
            this.txtIpFrom = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.lblRange = new System.Windows.Forms.Label();
            this.tabOptions = new System.Windows.Forms.TabPage();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.Lb_Port = new System.Windows.Forms.Label();
            this.Lb_IP = new System.Windows.Forms.Label();
            this.Nm_ipport_server = new System.Windows.Forms.NumericUpDown();
            this.tB_ipaddr_server = new System.Windows.Forms.TextBox();
            this.lblTimeout = new System.Windows.Forms.Label();
            this.numTimeOut = new System.Windows.Forms.NumericUpDown();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.checkOnlyScanner = new System.Windows.Forms.CheckBox();
            this.Nm_ipport_client = new System.Windows.Forms.NumericUpDown();
            this.label_TCP_ClientPort = new System.Windows.Forms.Label();
            this.chkMacList = new System.Windows.Forms.CheckBox();
            this.bt_ViewMacList = new System.Windows.Forms.Button();
            this.chkSuccessState = new System.Windows.Forms.CheckBox();
            this.chkGetName = new System.Windows.Forms.CheckBox();
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.prgMain = new System.Windows.Forms.ToolStripProgressBar();
            this.tS_scan = new System.Windows.Forms.ToolStripStatusLabel();
            this.backgroundWorker1 = new System.ComponentModel.BackgroundWorker();
            this.backgroundWorker2 = new System.ComponentModel.BackgroundWorker();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.bt_IP_Disconnect = new System.Windows.Forms.Button();
            this.tabMain.SuspendLayout();
            this.tabInterface.SuspendLayout();
            this.tabScanner.SuspendLayout();
            this.panel1.SuspendLayout();
            this.contextMenuStrip1.SuspendLayout();
            this.ToolStrip3.SuspendLayout();
            this.tabOptions.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Nm_ipport_server)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTimeOut)).BeginInit();
            this.tableLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Nm_ipport_client)).BeginInit();
            this.statusStrip1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // tabMain
            // 
            this.tabMain.Controls.Add(this.tabInterface);
            this.tabMain.Controls.Add(this.tabScanner);
            this.tabMain.Controls.Add(this.tabOptions);
            this.tabMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabMain.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tabMain.Location = new System.Drawing.Point(0, 0);
            this.tabMain.Margin = new System.Windows.Forms.Padding(0);
            this.tabMain.Name = "tabMain";
            this.tabMain.Padding = new System.Drawing.Point(0, 0);
            this.tabMain.SelectedIndex = 0;
            this.tabMain.Size = new System.Drawing.Size(1008, 505);
            this.tabMain.TabIndex = 0;
            // 
            // tabInterface
            // 
            this.tabInterface.BackColor = System.Drawing.Color.Transparent;
            this.tabInterface.Controls.Add(this.lblInterfaceDetails);
            this.tabInterface.Controls.Add(this.cmbInterfaces);
            this.tabInterface.Controls.Add(this.lstInterfaceDetails);
            this.tabInterface.Controls.Add(this.lblInterfaces);
            this.tabInterface.Location = new System.Drawing.Point(4, 25);
            this.tabInterface.Name = "tabInterface";
            this.tabInterface.Padding = new System.Windows.Forms.Padding(3);
            this.tabInterface.Size = new System.Drawing.Size(1000, 476);
            this.tabInterface.TabIndex = 1;
            this.tabInterface.Text = "Interface";
            // 
            // lblInterfaceDetails
            // 
            this.lblInterfaceDetails.AutoSize = true;
            this.lblInterfaceDetails.BackColor = System.Drawing.Color.Transparent;
            this.lblInterfaceDetails.ForeColor = System.Drawing.Color.Black;
            this.lblInterfaceDetails.Location = new System.Drawing.Point(47, 82);
            this.lblInterfaceDetails.Name = "lblInterfaceDetails";
            this.lblInterfaceDetails.Size = new System.Drawing.Size(55, 17);
            this.lblInterfaceDetails.TabIndex = 10;
            this.lblInterfaceDetails.Text = "Details:";
            this.lblInterfaceDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cmbInterfaces
            // 
            this.cmbInterfaces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbInterfaces.FormattingEnabled = true;
            this.cmbInterfaces.Location = new System.Drawing.Point(165, 28);
            this.cmbInterfaces.Name = "cmbInterfaces";
            this.cmbInterfaces.Size = new System.Drawing.Size(827, 24);
            this.cmbInterfaces.TabIndex = 9;
            this.cmbInterfaces.SelectedIndexChanged += new System.EventHandler(this.cmbInterfaces_SelectedIndexChanged);
            // 
            // lstInterfaceDetails
            // 
            this.lstInterfaceDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lstInterfaceDetails.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.lstInterfaceDetails.FormattingEnabled = true;
            this.lstInterfaceDetails.ItemHeight = 16;
            this.lstInterfaceDetails.Location = new System.Drawing.Point(165, 82);
            this.lstInterfaceDetails.Name = "lstInterfaceDetails";
            this.lstInterfaceDetails.Size = new System.Drawing.Size(827, 370);
            this.lstInterfaceDetails.TabIndex = 8;
            // 
            // lblInterfaces
            // 
            this.lblInterfaces.AutoSize = true;
            this.lblInterfaces.BackColor = System.Drawing.Color.Transparent;
            this.lblInterfaces.ForeColor = System.Drawing.Color.Black;
            this.lblInterfaces.Location = new System.Drawing.Point(47, 32);
            this.lblInterfaces.Name = "lblInterfaces";
            this.lblInterfaces.Size = new System.Drawing.Size(67, 17);
            this.lblInterfaces.TabIndex = 5;
            this.lblInterfaces.Text = "Interface:";
            this.lblInterfaces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tabScanner
            // 
            this.tabScanner.BackColor = System.Drawing.SystemColors.Control;
            this.tabScanner.Controls.Add(this.groupBox2);
            this.tabScanner.Controls.Add(this.panel1);
            this.tabScanner.Controls.Add(this.lblHosts);
            this.tabScanner.Controls.Add(this.cmdScan);
            this.tabScanner.Controls.Add(this.cmdStop);
            this.tabScanner.Controls.Add(this.txtIpTo);
            this.tabScanner.Controls.Add(this.txtIpFrom);
            this.tabScanner.Controls.Add(this.label1);
            this.tabScanner.Controls.Add(this.lblRange);
            this.tabScanner.Location = new System.Drawing.Point(4, 25);
            this.tabScanner.Margin = new System.Windows.Forms.Padding(0);
            this.tabScanner.Name = "tabScanner";
            this.tabScanner.Size = new System.Drawing.Size(1000, 476);
            this.tabScanner.TabIndex = 0;
            this.tabScanner.Text = "Scanner";
            // 
            // panel1
            // 
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.ListBoxTx);
            this.panel1.Controls.Add(this.ListBox_SerCmd);
            this.panel1.Controls.Add(this.lvwHosts);
            this.panel1.Controls.Add(this.ToolStrip3);
            this.panel1.Location = new System.Drawing.Point(165, 53);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(827, 399);
            this.panel1.TabIndex = 30;
            // 
            // ListBoxTx
            // 
            this.ListBoxTx.BackColor = System.Drawing.Color.Red;
            this.ListBoxTx.FormattingEnabled = true;
            this.ListBoxTx.ItemHeight = 16;
            this.ListBoxTx.Location = new System.Drawing.Point(448, 281);
            this.ListBoxTx.Name = "ListBoxTx";
            this.ListBoxTx.Size = new System.Drawing.Size(120, 84);
            this.ListBoxTx.TabIndex = 42;
            this.ListBoxTx.Visible = false;
            // 
            // ListBox_SerCmd
            // 
            this.ListBox_SerCmd.BackColor = System.Drawing.Color.Red;
            this.ListBox_SerCmd.FormattingEnabled = true;
            this.ListBox_SerCmd.ItemHeight = 16;
            this.ListBox_SerCmd.Location = new System.Drawing.Point(574, 281);
            this.ListBox_SerCmd.Name = "ListBox_SerCmd";
            this.ListBox_SerCmd.Size = new System.Drawing.Size(120, 84);
            this.ListBox_SerCmd.TabIndex = 41;
            this.ListBox_SerCmd.Visible = false;
            // 
            // lvwHosts
            // 
            this.lvwHosts.BackColor = System.Drawing.Color.White;
            this.lvwHosts.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.lvwHosts.CheckBoxes = true;
            this.lvwHosts.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.host,
            this.name,
            this.mac,
            this.sernum,
            this.model,
            this.ipserver,
            this.status});
            this.lvwHosts.ContextMenuStrip = this.contextMenuStrip1;
            this.lvwHosts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lvwHosts.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.lvwHosts.FullRowSelect = true;
            this.lvwHosts.GridLines = true;
            this.lvwHosts.Location = new System.Drawing.Point(0, 32);
            this.lvwHosts.MultiSelect = false;
            this.lvwHosts.Name = "lvwHosts";
            this.lvwHosts.Size = new System.Drawing.Size(825, 365);
            this.lvwHosts.TabIndex = 21;
            this.lvwHosts.UseCompatibleStateImageBehavior = false;
            this.lvwHosts.View = System.Windows.Forms.View.Details;
            this.lvwHosts.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.lvwHosts_MouseDoubleClick);
            // 
            // host
            // 
            this.host.Text = "Host";
            this.host.Width = 125;
            // 
            // name
            // 
            this.name.Text = "Name";
            this.name.Width = 122;
            // 
            // mac
            // 
            this.mac.Text = "Mac";
            this.mac.Width = 114;
            // 
            // sernum
            // 
            this.sernum.Text = "SN";
            this.sernum.Width = 104;
            // 
            // model
            // 
            this.model.Text = "Model";
            this.model.Width = 130;
            // 
            // ipserver
            // 
            this.ipserver.Text = "IP server";
            this.ipserver.Width = 130;
            // 
            // status
            // 
            this.status.Text = "Status";
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.launchBrowserToolStripMenuItem});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(219, 26);
            // 
            // launchBrowserToolStripMenuItem
            // 
            this.launchBrowserToolStripMenuItem.Image = global::HDServer1.IpScanner.Properties.Resources.earth;
            this.launchBrowserToolStripMenuItem.Name = "launchBrowserToolStripMenuItem";
            this.launchBrowserToolStripMenuItem.Size = new System.Drawing.Size(218, 22);
            this.launchBrowserToolStripMenuItem.Text = "Start with default browser...";
            this.launchBrowserToolStripMenuItem.Click += new System.EventHandler(this.launchBrowserToolStripMenuItem_Click);
            // 
            // ToolStrip3
            // 
            this.ToolStrip3.AutoSize = false;
            this.ToolStrip3.BackColor = System.Drawing.SystemColors.Control;
            this.ToolStrip3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.ToolStrip3.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.Tb_select_All_parameters,
            this.Tb_select_None_parameters,
            this.Tb_select_Diff_parameters,
            this.toolStripLabel_counter});
            this.ToolStrip3.Location = new System.Drawing.Point(0, 0);
            this.ToolStrip3.Name = "ToolStrip3";
            this.ToolStrip3.Padding = new System.Windows.Forms.Padding(0);
            this.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System;
            this.ToolStrip3.Size = new System.Drawing.Size(825, 32);
            this.ToolStrip3.TabIndex = 40;
            this.ToolStrip3.Text = "ToolStrip";
            // 
            // Tb_select_All_parameters
            // 
            this.Tb_select_All_parameters.AutoSize = false;
            this.Tb_select_All_parameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Tb_select_All_parameters.Image = global::HDServer1.IpScanner.Properties.Resources.icons8_checked_checkbox_24;
            this.Tb_select_All_parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.Tb_select_All_parameters.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Tb_select_All_parameters.Margin = new System.Windows.Forms.Padding(1, 1, 0, 2);
            this.Tb_select_All_parameters.Name = "Tb_select_All_parameters";
            this.Tb_select_All_parameters.Size = new System.Drawing.Size(28, 28);
            this.Tb_select_All_parameters.Text = "Tb_select_All_parameters";
            this.Tb_select_All_parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay;
            this.Tb_select_All_parameters.Click += new System.EventHandler(this.Tb_select_All_parameters_Click);
            // 
            // Tb_select_None_parameters
            // 
            this.Tb_select_None_parameters.AutoSize = false;
            this.Tb_select_None_parameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Tb_select_None_parameters.Image = global::HDServer1.IpScanner.Properties.Resources.icons8_select_none_24;
            this.Tb_select_None_parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.Tb_select_None_parameters.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Tb_select_None_parameters.Name = "Tb_select_None_parameters";
            this.Tb_select_None_parameters.Size = new System.Drawing.Size(28, 28);
            this.Tb_select_None_parameters.Text = "Tb_select_None_parameters";
            this.Tb_select_None_parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay;
            this.Tb_select_None_parameters.Click += new System.EventHandler(this.Tb_select_None_parameters_Click);
            // 
            // Tb_select_Diff_parameters
            // 
            this.Tb_select_Diff_parameters.AutoSize = false;
            this.Tb_select_Diff_parameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Tb_select_Diff_parameters.Image = global::HDServer1.IpScanner.Properties.Resources.icons8_invert_selection_24;
            this.Tb_select_Diff_parameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.Tb_select_Diff_parameters.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Tb_select_Diff_parameters.Name = "Tb_select_Diff_parameters";
            this.Tb_select_Diff_parameters.Size = new System.Drawing.Size(28, 28);
            this.Tb_select_Diff_parameters.Text = "Tb_select_None_parameters";
            this.Tb_select_Diff_parameters.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay;
            this.Tb_select_Diff_parameters.Click += new System.EventHandler(this.Tb_select_Diff_parameters_Click);
            // 
            // toolStripLabel_counter
            // 
            this.toolStripLabel_counter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.toolStripLabel_counter.Enabled = false;
            this.toolStripLabel_counter.ForeColor = System.Drawing.Color.Black;
            this.toolStripLabel_counter.Name = "toolStripLabel_counter";
            this.toolStripLabel_counter.Size = new System.Drawing.Size(113, 29);
            this.toolStripLabel_counter.Text = "toolStripLabel_counter";
            // 
            // lblHosts
            // 
            this.lblHosts.AutoSize = true;
            this.lblHosts.BackColor = System.Drawing.Color.Transparent;
            this.lblHosts.ForeColor = System.Drawing.Color.Black;
            this.lblHosts.Location = new System.Drawing.Point(812, 17);
            this.lblHosts.Name = "lblHosts";
            this.lblHosts.Size = new System.Drawing.Size(48, 17);
            this.lblHosts.TabIndex = 29;
            this.lblHosts.Text = "Hosts:";
            this.lblHosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.lblHosts.Visible = false;
            // 
            // cmdScan
            // 
            this.cmdScan.BackColor = System.Drawing.SystemColors.Control;
            this.cmdScan.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmdScan.ForeColor = System.Drawing.Color.Black;
            this.cmdScan.Location = new System.Drawing.Point(23, 53);
            this.cmdScan.Name = "cmdScan";
            this.cmdScan.Size = new System.Drawing.Size(122, 41);
            this.cmdScan.TabIndex = 23;
            this.cmdScan.Text = "START SCAN";
            this.cmdScan.UseVisualStyleBackColor = false;
            this.cmdScan.Click += new System.EventHandler(this.cmdScan_Click);
            // 
            // bt_IP_Connect
            // 
            this.bt_IP_Connect.BackColor = System.Drawing.SystemColors.Control;
            this.bt_IP_Connect.Enabled = false;
            this.bt_IP_Connect.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_IP_Connect.ForeColor = System.Drawing.Color.Black;
            this.bt_IP_Connect.Location = new System.Drawing.Point(15, 25);
            this.bt_IP_Connect.Name = "bt_IP_Connect";
            this.bt_IP_Connect.Size = new System.Drawing.Size(122, 41);
            this.bt_IP_Connect.TabIndex = 31;
            this.bt_IP_Connect.Text = "Connect";
            this.bt_IP_Connect.UseVisualStyleBackColor = false;
            this.bt_IP_Connect.Click += new System.EventHandler(this.ToolStripButton_SendIP_Click);
            // 
            // cmdStop
            // 
            this.cmdStop.BackColor = System.Drawing.SystemColors.Control;
            this.cmdStop.Enabled = false;
            this.cmdStop.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmdStop.ForeColor = System.Drawing.Color.Black;
            this.cmdStop.Location = new System.Drawing.Point(23, 100);
            this.cmdStop.Name = "cmdStop";
            this.cmdStop.Size = new System.Drawing.Size(122, 41);
            this.cmdStop.TabIndex = 22;
            this.cmdStop.Text = "STOP SCAN";
            this.cmdStop.UseVisualStyleBackColor = false;
            this.cmdStop.Click += new System.EventHandler(this.cmdStop_Click);
            // 
            // txtIpTo
            // 
            this.txtIpTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtIpTo.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.txtIpTo.Location = new System.Drawing.Point(513, 14);
            this.txtIpTo.Name = "txtIpTo";
            this.txtIpTo.Size = new System.Drawing.Size(168, 23);
            this.txtIpTo.TabIndex = 12;
            // 
            // txtIpFrom
            // 
            this.txtIpFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtIpFrom.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.txtIpFrom.Location = new System.Drawing.Point(285, 14);
            this.txtIpFrom.Name = "txtIpFrom";
            this.txtIpFrom.Size = new System.Drawing.Size(162, 23);
            this.txtIpFrom.TabIndex = 11;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.Location = new System.Drawing.Point(471, 17);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(20, 17);
            this.label1.TabIndex = 10;
            this.label1.Text = "to";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblRange
            // 
            this.lblRange.AutoSize = true;
            this.lblRange.ForeColor = System.Drawing.Color.Black;
            this.lblRange.Location = new System.Drawing.Point(167, 17);
            this.lblRange.Name = "lblRange";
            this.lblRange.Size = new System.Drawing.Size(91, 17);
            this.lblRange.TabIndex = 7;
            this.lblRange.Text = "Scan-Range:";
            this.lblRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tabOptions
            // 
            this.tabOptions.Controls.Add(this.groupBox1);
            this.tabOptions.Controls.Add(this.lblTimeout);
            this.tabOptions.Controls.Add(this.numTimeOut);
            this.tabOptions.Controls.Add(this.tableLayoutPanel1);
            this.tabOptions.Controls.Add(this.chkSuccessState);
            this.tabOptions.Controls.Add(this.chkGetName);
            this.tabOptions.Location = new System.Drawing.Point(4, 25);
            this.tabOptions.Name = "tabOptions";
            this.tabOptions.Padding = new System.Windows.Forms.Padding(3);
            this.tabOptions.Size = new System.Drawing.Size(1000, 476);
            this.tabOptions.TabIndex = 2;
            this.tabOptions.Text = "Options";
            this.tabOptions.UseVisualStyleBackColor = true;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.Lb_Port);
            this.groupBox1.Controls.Add(this.Lb_IP);
            this.groupBox1.Controls.Add(this.Nm_ipport_server);
            this.groupBox1.Controls.Add(this.tB_ipaddr_server);
            this.groupBox1.Location = new System.Drawing.Point(37, 277);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(265, 115);
            this.groupBox1.TabIndex = 58;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "IP Server Address";
            // 
            // Lb_Port
            // 
            this.Lb_Port.AutoSize = true;
            this.Lb_Port.BackColor = System.Drawing.Color.Transparent;
            this.Lb_Port.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.Lb_Port.ForeColor = System.Drawing.Color.Black;
            this.Lb_Port.Location = new System.Drawing.Point(22, 67);
            this.Lb_Port.Name = "Lb_Port";
            this.Lb_Port.Size = new System.Drawing.Size(34, 17);
            this.Lb_Port.TabIndex = 35;
            this.Lb_Port.Text = "Port";
            this.Lb_Port.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Lb_IP
            // 
            this.Lb_IP.AutoSize = true;
            this.Lb_IP.BackColor = System.Drawing.Color.Transparent;
            this.Lb_IP.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.Lb_IP.ForeColor = System.Drawing.Color.Black;
            this.Lb_IP.Location = new System.Drawing.Point(22, 35);
            this.Lb_IP.Name = "Lb_IP";
            this.Lb_IP.Size = new System.Drawing.Size(20, 17);
            this.Lb_IP.TabIndex = 34;
            this.Lb_IP.Text = "IP";
            this.Lb_IP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // Nm_ipport_server
            // 
            this.Nm_ipport_server.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.Nm_ipport_server.Location = new System.Drawing.Point(91, 65);
            this.Nm_ipport_server.Maximum = new decimal(new int[] {
            65535,
            0,
            0,
            0});
            this.Nm_ipport_server.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.Nm_ipport_server.Name = "Nm_ipport_server";
            this.Nm_ipport_server.Size = new System.Drawing.Size(124, 23);
            this.Nm_ipport_server.TabIndex = 33;
            this.Nm_ipport_server.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.Nm_ipport_server.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // tB_ipaddr_server
            // 
            this.tB_ipaddr_server.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.tB_ipaddr_server.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.tB_ipaddr_server.Location = new System.Drawing.Point(91, 33);
            this.tB_ipaddr_server.Margin = new System.Windows.Forms.Padding(0);
            this.tB_ipaddr_server.Name = "tB_ipaddr_server";
            this.tB_ipaddr_server.Size = new System.Drawing.Size(124, 23);
            this.tB_ipaddr_server.TabIndex = 32;
            this.tB_ipaddr_server.Text = "255.255.255.255";
            this.tB_ipaddr_server.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // lblTimeout
            // 
            this.lblTimeout.AutoSize = true;
            this.lblTimeout.ForeColor = System.Drawing.Color.Black;
            this.lblTimeout.Location = new System.Drawing.Point(40, 189);
            this.lblTimeout.Name = "lblTimeout";
            this.lblTimeout.Size = new System.Drawing.Size(110, 17);
            this.lblTimeout.TabIndex = 57;
            this.lblTimeout.Text = "Timeout (msec):";
            this.lblTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // numTimeOut
            // 
            this.numTimeOut.Increment = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.numTimeOut.Location = new System.Drawing.Point(43, 209);
            this.numTimeOut.Maximum = new decimal(new int[] {
            99999,
            0,
            0,
            0});
            this.numTimeOut.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numTimeOut.Name = "numTimeOut";
            this.numTimeOut.Size = new System.Drawing.Size(122, 23);
            this.numTimeOut.TabIndex = 56;
            this.numTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.numTimeOut.Value = new decimal(new int[] {
            200,
            0,
            0,
            0});
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0348F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.96519F));
            this.tableLayoutPanel1.Controls.Add(this.checkOnlyScanner, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.Nm_ipport_client, 1, 2);
            this.tableLayoutPanel1.Controls.Add(this.label_TCP_ClientPort, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.chkMacList, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.bt_ViewMacList, 1, 1);
            this.tableLayoutPanel1.Location = new System.Drawing.Point(37, 32);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 3;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(431, 115);
            this.tableLayoutPanel1.TabIndex = 55;
            // 
            // checkOnlyScanner
            // 
            this.checkOnlyScanner.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.checkOnlyScanner.AutoSize = true;
            this.checkOnlyScanner.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.checkOnlyScanner.ForeColor = System.Drawing.Color.Black;
            this.checkOnlyScanner.Location = new System.Drawing.Point(3, 8);
            this.checkOnlyScanner.Name = "checkOnlyScanner";
            this.checkOnlyScanner.Size = new System.Drawing.Size(129, 21);
            this.checkOnlyScanner.TabIndex = 52;
            this.checkOnlyScanner.Text = "Only IP Scanner";
            this.checkOnlyScanner.UseVisualStyleBackColor = true;
            // 
            // Nm_ipport_client
            // 
            this.Nm_ipport_client.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.Nm_ipport_client.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.Nm_ipport_client.Location = new System.Drawing.Point(154, 84);
            this.Nm_ipport_client.Maximum = new decimal(new int[] {
            65535,
            0,
            0,
            0});
            this.Nm_ipport_client.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.Nm_ipport_client.Name = "Nm_ipport_client";
            this.Nm_ipport_client.Size = new System.Drawing.Size(94, 23);
            this.Nm_ipport_client.TabIndex = 53;
            this.Nm_ipport_client.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.Nm_ipport_client.Value = new decimal(new int[] {
            5100,
            0,
            0,
            0});
            this.Nm_ipport_client.ValueChanged += new System.EventHandler(this.Nm_ipport_client_ValueChanged);
            // 
            // label_TCP_ClientPort
            // 
            this.label_TCP_ClientPort.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.label_TCP_ClientPort.AutoSize = true;
            this.label_TCP_ClientPort.BackColor = System.Drawing.Color.Transparent;
            this.label_TCP_ClientPort.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.label_TCP_ClientPort.ForeColor = System.Drawing.Color.Black;
            this.label_TCP_ClientPort.Location = new System.Drawing.Point(3, 87);
            this.label_TCP_ClientPort.Name = "label_TCP_ClientPort";
            this.label_TCP_ClientPort.Size = new System.Drawing.Size(109, 17);
            this.label_TCP_ClientPort.TabIndex = 54;
            this.label_TCP_ClientPort.Text = "TCP CLient Port";
            this.label_TCP_ClientPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // chkMacList
            // 
            this.chkMacList.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.chkMacList.AutoSize = true;
            this.chkMacList.Checked = true;
            this.chkMacList.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkMacList.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.chkMacList.ForeColor = System.Drawing.Color.Black;
            this.chkMacList.Location = new System.Drawing.Point(3, 46);
            this.chkMacList.Name = "chkMacList";
            this.chkMacList.Size = new System.Drawing.Size(82, 21);
            this.chkMacList.TabIndex = 50;
            this.chkMacList.Text = "MAC List";
            this.chkMacList.UseVisualStyleBackColor = true;
            // 
            // bt_ViewMacList
            // 
            this.bt_ViewMacList.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.bt_ViewMacList.BackColor = System.Drawing.SystemColors.Control;
            this.bt_ViewMacList.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F);
            this.bt_ViewMacList.ForeColor = System.Drawing.Color.Black;
            this.bt_ViewMacList.Location = new System.Drawing.Point(154, 45);
            this.bt_ViewMacList.Name = "bt_ViewMacList";
            this.bt_ViewMacList.Size = new System.Drawing.Size(94, 24);
            this.bt_ViewMacList.TabIndex = 51;
            this.bt_ViewMacList.Text = "VIEW";
            this.bt_ViewMacList.UseVisualStyleBackColor = false;
            this.bt_ViewMacList.Click += new System.EventHandler(this.bt_ViewMacList_Click);
            // 
            // chkSuccessState
            // 
            this.chkSuccessState.AutoSize = true;
            this.chkSuccessState.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.chkSuccessState.ForeColor = System.Drawing.Color.Black;
            this.chkSuccessState.Location = new System.Drawing.Point(22, 447);
            this.chkSuccessState.Name = "chkSuccessState";
            this.chkSuccessState.Size = new System.Drawing.Size(95, 17);
            this.chkSuccessState.TabIndex = 49;
            this.chkSuccessState.Text = "Success State";
            this.chkSuccessState.UseVisualStyleBackColor = true;
            this.chkSuccessState.Visible = false;
            // 
            // chkGetName
            // 
            this.chkGetName.AutoSize = true;
            this.chkGetName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.chkGetName.ForeColor = System.Drawing.Color.Black;
            this.chkGetName.Location = new System.Drawing.Point(22, 424);
            this.chkGetName.Name = "chkGetName";
            this.chkGetName.Size = new System.Drawing.Size(121, 17);
            this.chkGetName.TabIndex = 48;
            this.chkGetName.Text = "Resolve Host Name";
            this.chkGetName.UseVisualStyleBackColor = true;
            this.chkGetName.Visible = false;
            // 
            // statusStrip1
            // 
            this.statusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.prgMain,
            this.tS_scan});
            this.statusStrip1.Location = new System.Drawing.Point(0, 505);
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.Padding = new System.Windows.Forms.Padding(1, 0, 16, 0);
            this.statusStrip1.Size = new System.Drawing.Size(1008, 22);
            this.statusStrip1.TabIndex = 1;
            this.statusStrip1.Text = "statusStrip1";
            // 
            // prgMain
            // 
            this.prgMain.Margin = new System.Windows.Forms.Padding(3, 3, 1, 3);
            this.prgMain.Name = "prgMain";
            this.prgMain.Size = new System.Drawing.Size(100, 16);
            // 
            // tS_scan
            // 
            this.tS_scan.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tS_scan.Name = "tS_scan";
            this.tS_scan.Size = new System.Drawing.Size(56, 17);
            this.tS_scan.Text = "tS_scan";
            // 
            // backgroundWorker1
            // 
            this.backgroundWorker1.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker1_DoWork);
            this.backgroundWorker1.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker1_RunWorkerCompleted);
            // 
            // backgroundWorker2
            // 
            this.backgroundWorker2.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker2_DoWork);
            this.backgroundWorker2.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.backgroundWorker2_RunWorkerCompleted);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.bt_IP_Disconnect);
            this.groupBox2.Controls.Add(this.bt_IP_Connect);
            this.groupBox2.Location = new System.Drawing.Point(8, 149);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(151, 130);
            this.groupBox2.TabIndex = 32;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "groupBox2";
            // 
            // bt_IP_Disconnect
            // 
            this.bt_IP_Disconnect.BackColor = System.Drawing.SystemColors.Control;
            this.bt_IP_Disconnect.Enabled = false;
            this.bt_IP_Disconnect.Font = new System.Drawing.Font("Microsoft Sans Serif", 10F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.bt_IP_Disconnect.ForeColor = System.Drawing.Color.Black;
            this.bt_IP_Disconnect.Location = new System.Drawing.Point(15, 72);
            this.bt_IP_Disconnect.Name = "bt_IP_Disconnect";
            this.bt_IP_Disconnect.Size = new System.Drawing.Size(122, 41);
            this.bt_IP_Disconnect.TabIndex = 32;
            this.bt_IP_Disconnect.Text = "Disconnect";
            this.bt_IP_Disconnect.UseVisualStyleBackColor = false;
            this.bt_IP_Disconnect.Click += new System.EventHandler(this.bt_IP_Disconnect_Click);
            // 
            // frmMain
            // 
            this.AcceptButton = this.cmdScan;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.ClientSize = new System.Drawing.Size(1008, 527);
            this.Controls.Add(this.tabMain);
            this.Controls.Add(this.statusStrip1);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "IpScanner";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMain_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmMain_FormClosed);
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.tabMain.ResumeLayout(false);
            this.tabInterface.ResumeLayout(false);
            this.tabInterface.PerformLayout();
            this.tabScanner.ResumeLayout(false);
            this.tabScanner.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.contextMenuStrip1.ResumeLayout(false);
            this.ToolStrip3.ResumeLayout(false);
            this.ToolStrip3.PerformLayout();
            this.tabOptions.ResumeLayout(false);
            this.tabOptions.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Nm_ipport_server)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numTimeOut)).EndInit();
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Nm_ipport_client)).EndInit();
            this.statusStrip1.ResumeLayout(false);
            this.statusStrip1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.TabControl tabMain;
        private System.Windows.Forms.TabPage tabScanner;
        private System.Windows.Forms.Label lblRange;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox txtIpTo;
        private System.Windows.Forms.TextBox txtIpFrom;
        private System.Windows.Forms.Button cmdStop;
        private System.Windows.Forms.ListView lvwHosts;
        private System.Windows.Forms.ColumnHeader host;
        private System.Windows.Forms.ColumnHeader name;
        private System.Windows.Forms.Button cmdScan;
        private System.Windows.Forms.ColumnHeader mac;
        private System.Windows.Forms.TabPage tabInterface;
        private System.Windows.Forms.ListBox lstInterfaceDetails;
        private System.Windows.Forms.Label lblInterfaces;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem launchBrowserToolStripMenuItem;
        private System.Windows.Forms.ComboBox cmbInterfaces;
        private System.Windows.Forms.Label lblInterfaceDetails;
        private System.Windows.Forms.StatusStrip statusStrip1;
        private System.Windows.Forms.ToolStripStatusLabel tS_scan;
        private System.Windows.Forms.Label lblHosts;
        private System.Windows.Forms.ToolStripProgressBar prgMain;
        private System.Windows.Forms.Panel panel1;
        internal System.Windows.Forms.ToolStrip ToolStrip3;
        internal System.Windows.Forms.ToolStripButton Tb_select_All_parameters;
        internal System.Windows.Forms.ToolStripButton Tb_select_None_parameters;
        private System.Windows.Forms.Button bt_IP_Connect;
        private System.Windows.Forms.ListBox ListBox_SerCmd;
        private System.Windows.Forms.ListBox ListBoxTx;
        private System.Windows.Forms.ColumnHeader sernum;
        private System.Windows.Forms.ColumnHeader model;
        private System.ComponentModel.BackgroundWorker backgroundWorker1;
        private System.ComponentModel.BackgroundWorker backgroundWorker2;
        private System.Windows.Forms.ColumnHeader ipserver;
        private System.Windows.Forms.ColumnHeader status;
        internal System.Windows.Forms.ToolStripButton Tb_select_Diff_parameters;
        private System.Windows.Forms.ToolStripLabel toolStripLabel_counter;
        private System.Windows.Forms.TabPage tabOptions;
        private System.Windows.Forms.Label label_TCP_ClientPort;
        private System.Windows.Forms.NumericUpDown Nm_ipport_client;
        private System.Windows.Forms.CheckBox checkOnlyScanner;
        private System.Windows.Forms.Button bt_ViewMacList;
        private System.Windows.Forms.CheckBox chkMacList;
        private System.Windows.Forms.CheckBox chkSuccessState;
        private System.Windows.Forms.CheckBox chkGetName;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Label lblTimeout;
        private System.Windows.Forms.NumericUpDown numTimeOut;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label Lb_Port;
        private System.Windows.Forms.Label Lb_IP;
        private System.Windows.Forms.NumericUpDown Nm_ipport_server;
        private System.Windows.Forms.TextBox tB_ipaddr_server;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button bt_IP_Disconnect;
    }
}
