<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeviceMonitor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GaugeLabel1 As Dundas.Gauges.WinControl.GaugeLabel = New Dundas.Gauges.WinControl.GaugeLabel()
        Dim GaugeLabel2 As Dundas.Gauges.WinControl.GaugeLabel = New Dundas.Gauges.WinControl.GaugeLabel()
        Dim NumericIndicator9 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue9 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeviceMonitor))
        Me.panel_top = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_header_2 = New System.Windows.Forms.Label()
        Me.Label_header_3 = New System.Windows.Forms.Label()
        Me.Lb_flag_2 = New System.Windows.Forms.Label()
        Me.Lb_flag_1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_header_1 = New System.Windows.Forms.Label()
        Me.gaugeContainer1 = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Panel_body = New System.Windows.Forms.Panel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblResize = New System.Windows.Forms.Label()
        Me.Ts_LayoutSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownR = New System.Windows.Forms.PictureBox()
        Me.LeftR = New System.Windows.Forms.PictureBox()
        Me.RightR = New System.Windows.Forms.PictureBox()
        Me.UpR = New System.Windows.Forms.PictureBox()
        Me.panel_top.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.gaugeContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panel_top
        '
        Me.panel_top.BackColor = System.Drawing.SystemColors.Control
        Me.panel_top.ContextMenuStrip = Me.ContextMenuStrip3
        Me.panel_top.Controls.Add(Me.TableLayoutPanel2)
        Me.panel_top.Controls.Add(Me.TableLayoutPanel3)
        Me.panel_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel_top.Location = New System.Drawing.Point(0, 0)
        Me.panel_top.Name = "panel_top"
        Me.panel_top.Size = New System.Drawing.Size(300, 70)
        Me.panel_top.TabIndex = 90
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ts_LayoutSetup})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(136, 26)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.AliceBlue
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label_header_2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_header_3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lb_flag_2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lb_flag_1, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 29)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(284, 40)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'Label_header_2
        '
        Me.Label_header_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_header_2.AutoSize = True
        Me.Label_header_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label_header_2.Location = New System.Drawing.Point(5, 4)
        Me.Label_header_2.Name = "Label_header_2"
        Me.Label_header_2.Size = New System.Drawing.Size(98, 13)
        Me.Label_header_2.TabIndex = 2
        Me.Label_header_2.Text = "Label_header_2"
        Me.Label_header_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_header_3
        '
        Me.Label_header_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_header_3.AutoSize = True
        Me.Label_header_3.BackColor = System.Drawing.Color.Transparent
        Me.Label_header_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_header_3.Location = New System.Drawing.Point(5, 23)
        Me.Label_header_3.Name = "Label_header_3"
        Me.Label_header_3.Size = New System.Drawing.Size(84, 13)
        Me.Label_header_3.TabIndex = 3
        Me.Label_header_3.Text = "Label_header_3"
        Me.Label_header_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lb_flag_2
        '
        Me.Lb_flag_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Lb_flag_2.BackColor = System.Drawing.Color.Transparent
        Me.Lb_flag_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_flag_2.Location = New System.Drawing.Point(154, 21)
        Me.Lb_flag_2.Margin = New System.Windows.Forms.Padding(0)
        Me.Lb_flag_2.Name = "Lb_flag_2"
        Me.Lb_flag_2.Size = New System.Drawing.Size(128, 17)
        Me.Lb_flag_2.TabIndex = 5
        Me.Lb_flag_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lb_flag_1
        '
        Me.Lb_flag_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Lb_flag_1.BackColor = System.Drawing.Color.Transparent
        Me.Lb_flag_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_flag_1.Location = New System.Drawing.Point(154, 2)
        Me.Lb_flag_1.Margin = New System.Windows.Forms.Padding(0)
        Me.Lb_flag_1.Name = "Lb_flag_1"
        Me.Lb_flag_1.Size = New System.Drawing.Size(128, 17)
        Me.Lb_flag_1.TabIndex = 6
        Me.Lb_flag_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ContextMenuStrip = Me.ContextMenuStrip3
        Me.TableLayoutPanel3.Controls.Add(Me.Label_header_1, 0, 0)
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 7)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.63158!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(282, 24)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'Label_header_1
        '
        Me.Label_header_1.AutoSize = True
        Me.Label_header_1.BackColor = System.Drawing.Color.Transparent
        Me.Label_header_1.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Label_header_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_header_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label_header_1.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_header_1.Location = New System.Drawing.Point(3, 0)
        Me.Label_header_1.Name = "Label_header_1"
        Me.Label_header_1.Size = New System.Drawing.Size(276, 17)
        Me.Label_header_1.TabIndex = 2
        Me.Label_header_1.Text = "Label_header_1"
        Me.Label_header_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gaugeContainer1
        '
        Me.gaugeContainer1.BackColor = System.Drawing.Color.Gray
        Me.gaugeContainer1.BackFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.gaugeContainer1.BackFrame.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.gaugeContainer1.BackFrame.FrameWidth = 0.0!
        Me.gaugeContainer1.BackFrame.GlassEffect = Dundas.Gauges.WinControl.GlassEffect.Simple
        Me.gaugeContainer1.BackFrame.Shape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
        Me.gaugeContainer1.BackFrame.Style = Dundas.Gauges.WinControl.BackFrameStyle.Simple
        Me.gaugeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        GaugeLabel1.BackColor = System.Drawing.Color.Transparent
        GaugeLabel1.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel1.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel1.FontUnit = Dundas.Gauges.WinControl.FontUnit.Percent
        GaugeLabel1.Location.X = 0!
        GaugeLabel1.Location.Y = 20.0!
        GaugeLabel1.Name = "Label_ERR"
        GaugeLabel1.Parent = ""
        GaugeLabel1.Size.Height = 80.0!
        GaugeLabel1.Size.Width = 100.0!
        GaugeLabel1.Text = "Label_ERR"
        GaugeLabel1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GaugeLabel1.TextColor = System.Drawing.Color.Gold
        GaugeLabel2.BackColor = System.Drawing.Color.Transparent
        GaugeLabel2.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel2.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel2.FontUnit = Dundas.Gauges.WinControl.FontUnit.Percent
        GaugeLabel2.Location.X = 0!
        GaugeLabel2.Location.Y = 0!
        GaugeLabel2.Name = "Label_Overflow"
        GaugeLabel2.Parent = ""
        GaugeLabel2.Size.Height = 25.0!
        GaugeLabel2.Size.Width = 100.0!
        GaugeLabel2.Text = "Label_Overflow"
        GaugeLabel2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GaugeLabel2.TextColor = System.Drawing.Color.Orange
        Me.gaugeContainer1.Labels.Add(GaugeLabel1)
        Me.gaugeContainer1.Labels.Add(GaugeLabel2)
        Me.gaugeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.gaugeContainer1.Name = "gaugeContainer1"
        NumericIndicator9.BackColor = System.Drawing.Color.Transparent
        NumericIndicator9.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        NumericIndicator9.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        NumericIndicator9.BorderWidth = 0
        NumericIndicator9.DecimalColor = System.Drawing.Color.White
        NumericIndicator9.Decimals = 2
        NumericIndicator9.DigitColor = System.Drawing.Color.White
        NumericIndicator9.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator9.Location.X = 0!
        NumericIndicator9.Location.Y = 20.0!
        NumericIndicator9.Name = "Indicator4"
        NumericIndicator9.Parent = ""
        NumericIndicator9.RefreshRate = 0.0!
        NumericIndicator9.SeparatorColor = System.Drawing.Color.LightGray
        NumericIndicator9.ShowDecimalPoint = True
        NumericIndicator9.ShowLeadingZeros = False
        NumericIndicator9.Size.Height = 80.0!
        NumericIndicator9.Size.Width = 100.0!
        NumericIndicator9.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Digital7Segment
        NumericIndicator9.ValueSource = "Default"
        Me.gaugeContainer1.NumericIndicators.Add(NumericIndicator9)
        Me.gaugeContainer1.RefreshRate = 0.0R
        Me.gaugeContainer1.Size = New System.Drawing.Size(272, 39)
        Me.gaugeContainer1.TabIndex = 83
        InputValue9.Name = "Default"
        Me.gaugeContainer1.Values.Add(InputValue9)
        '
        'Panel_body
        '
        Me.Panel_body.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_body.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_body.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_body.Location = New System.Drawing.Point(8, 72)
        Me.Panel_body.Name = "Panel_body"
        Me.Panel_body.Size = New System.Drawing.Size(284, 220)
        Me.Panel_body.TabIndex = 91
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons8-no-battery-32.png")
        Me.ImageList1.Images.SetKeyName(1, "icons8-empty-battery-32.png")
        Me.ImageList1.Images.SetKeyName(2, "icons8-low-battery-32.png")
        Me.ImageList1.Images.SetKeyName(3, "icons8-battery-level-32.png")
        Me.ImageList1.Images.SetKeyName(4, "icons8-charged-battery-32.png")
        Me.ImageList1.Images.SetKeyName(5, "icons8-full-battery-32.png")
        Me.ImageList1.Images.SetKeyName(6, "icons8-charging-battery-32.png")
        Me.ImageList1.Images.SetKeyName(7, "icons8-remove-battery-32.png")
        Me.ImageList1.Images.SetKeyName(8, "icons8-no-connection-32.png")
        Me.ImageList1.Images.SetKeyName(9, "icons8-low-connection-32.png")
        Me.ImageList1.Images.SetKeyName(10, "icons8-signal-32.png")
        '
        'lblResize
        '
        Me.lblResize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResize.BackColor = System.Drawing.Color.Transparent
        Me.lblResize.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.lblResize.Location = New System.Drawing.Point(290, 290)
        Me.lblResize.Name = "lblResize"
        Me.lblResize.Size = New System.Drawing.Size(10, 10)
        Me.lblResize.TabIndex = 92
        '
        'Ts_LayoutSetup
        '
        Me.Ts_LayoutSetup.Image = My.Resources.Resources.icons8_griglia_di_attività_2_32
        Me.Ts_LayoutSetup.Name = "Ts_LayoutSetup"
        Me.Ts_LayoutSetup.ShowShortcutKeys = False
        Me.Ts_LayoutSetup.Size = New System.Drawing.Size(135, 22)
        Me.Ts_LayoutSetup.Text = "Layout setup"
        '
        'DownR
        '
        Me.DownR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownR.BackColor = System.Drawing.Color.Black
        Me.DownR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DownR.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.DownR.Location = New System.Drawing.Point(0, 298)
        Me.DownR.Name = "DownR"
        Me.DownR.Size = New System.Drawing.Size(300, 2)
        Me.DownR.TabIndex = 94
        Me.DownR.TabStop = False
        '
        'LeftR
        '
        Me.LeftR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LeftR.BackColor = System.Drawing.Color.Black
        Me.LeftR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LeftR.Location = New System.Drawing.Point(0, 0)
        Me.LeftR.Name = "LeftR"
        Me.LeftR.Size = New System.Drawing.Size(2, 300)
        Me.LeftR.TabIndex = 95
        Me.LeftR.TabStop = False
        '
        'RightR
        '
        Me.RightR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RightR.BackColor = System.Drawing.Color.Black
        Me.RightR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RightR.Location = New System.Drawing.Point(298, 0)
        Me.RightR.Name = "RightR"
        Me.RightR.Size = New System.Drawing.Size(2, 300)
        Me.RightR.TabIndex = 96
        Me.RightR.TabStop = False
        '
        'UpR
        '
        Me.UpR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpR.BackColor = System.Drawing.Color.Black
        Me.UpR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UpR.Location = New System.Drawing.Point(0, 0)
        Me.UpR.Name = "UpR"
        Me.UpR.Size = New System.Drawing.Size(300, 2)
        Me.UpR.TabIndex = 93
        Me.UpR.TabStop = False
        '
        'FormDeviceMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.DownR)
        Me.Controls.Add(Me.LeftR)
        Me.Controls.Add(Me.RightR)
        Me.Controls.Add(Me.Panel_body)
        Me.Controls.Add(Me.UpR)
        Me.Controls.Add(Me.lblResize)
        Me.Controls.Add(Me.panel_top)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 150)
        Me.Name = "FormDeviceMonitor"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "FormDeviceMonitor"
        Me.panel_top.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.gaugeContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panel_top As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label_header_3 As System.Windows.Forms.Label
    Public WithEvents Label_header_2 As System.Windows.Forms.Label
    Friend WithEvents Panel_body As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Lb_flag_2 As System.Windows.Forms.Label
    Public WithEvents gaugeContainer1 As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblResize As System.Windows.Forms.Label
    Friend WithEvents UpR As System.Windows.Forms.PictureBox
    Friend WithEvents DownR As System.Windows.Forms.PictureBox
    Friend WithEvents LeftR As System.Windows.Forms.PictureBox
    Friend WithEvents RightR As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label_header_1 As System.Windows.Forms.Label
    Friend WithEvents Lb_flag_1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ts_LayoutSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
