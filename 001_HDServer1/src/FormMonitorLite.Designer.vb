<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMonitorLite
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
        Dim GaugeLabel5 As Dundas.Gauges.WinControl.GaugeLabel = New Dundas.Gauges.WinControl.GaugeLabel()
        Dim GaugeLabel6 As Dundas.Gauges.WinControl.GaugeLabel = New Dundas.Gauges.WinControl.GaugeLabel()
        Dim NumericIndicator1 As Dundas.Gauges.WinControl.NumericIndicator = New Dundas.Gauges.WinControl.NumericIndicator()
        Dim InputValue1 As Dundas.Gauges.WinControl.InputValue = New Dundas.Gauges.WinControl.InputValue()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMonitorLite))
        Me.gaugeContainer1 = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Panel_monitor = New System.Windows.Forms.Panel()
        Me.Panel_header = New System.Windows.Forms.Panel()
        Me.Label_header_2 = New System.Windows.Forms.Label()
        Me.Label_header_1 = New System.Windows.Forms.Label()
        CType(Me.gaugeContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_monitor.SuspendLayout()
        Me.Panel_header.SuspendLayout()
        Me.SuspendLayout()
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
        GaugeLabel5.BackColor = System.Drawing.Color.Transparent
        GaugeLabel5.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel5.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel5.FontUnit = Dundas.Gauges.WinControl.FontUnit.Percent
        GaugeLabel5.Location.X = 0.0!
        GaugeLabel5.Location.Y = 20.0!
        GaugeLabel5.Name = "Label_ERR"
        GaugeLabel5.Parent = ""
        GaugeLabel5.Size.Height = 80.0!
        GaugeLabel5.Size.Width = 100.0!
        GaugeLabel5.Text = "Label_ERR"
        GaugeLabel5.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GaugeLabel5.TextColor = System.Drawing.Color.Gold
        GaugeLabel6.BackColor = System.Drawing.Color.Transparent
        GaugeLabel6.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        GaugeLabel6.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold)
        GaugeLabel6.FontUnit = Dundas.Gauges.WinControl.FontUnit.Percent
        GaugeLabel6.Location.X = 0.0!
        GaugeLabel6.Location.Y = 0.0!
        GaugeLabel6.Name = "Label_Overflow"
        GaugeLabel6.Parent = ""
        GaugeLabel6.Size.Height = 25.0!
        GaugeLabel6.Size.Width = 100.0!
        GaugeLabel6.Text = "Label_Overflow"
        GaugeLabel6.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GaugeLabel6.TextColor = System.Drawing.Color.Orange
        Me.gaugeContainer1.Labels.Add(GaugeLabel5)
        Me.gaugeContainer1.Labels.Add(GaugeLabel6)
        Me.gaugeContainer1.Location = New System.Drawing.Point(0, 35)
        Me.gaugeContainer1.Name = "gaugeContainer1"
        NumericIndicator1.BackColor = System.Drawing.Color.Transparent
        NumericIndicator1.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        NumericIndicator1.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
        NumericIndicator1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(105, Byte), Integer))
        NumericIndicator1.BorderWidth = 0
        NumericIndicator1.DecimalColor = System.Drawing.Color.White
        NumericIndicator1.Decimals = 2
        NumericIndicator1.DigitColor = System.Drawing.Color.White
        NumericIndicator1.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NumericIndicator1.Location.X = 0.0!
        NumericIndicator1.Location.Y = 20.0!
        NumericIndicator1.Name = "Indicator4"
        NumericIndicator1.Parent = ""
        NumericIndicator1.RefreshRate = 0.0!
        NumericIndicator1.SeparatorColor = System.Drawing.Color.LightGray
        NumericIndicator1.ShowDecimalPoint = True
        NumericIndicator1.ShowLeadingZeros = False
        NumericIndicator1.Size.Height = 80.0!
        NumericIndicator1.Size.Width = 100.0!
        NumericIndicator1.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Digital7Segment
        NumericIndicator1.ValueSource = "Default"
        Me.gaugeContainer1.NumericIndicators.Add(NumericIndicator1)
        Me.gaugeContainer1.RefreshRate = 0R
        Me.gaugeContainer1.Size = New System.Drawing.Size(700, 121)
        Me.gaugeContainer1.TabIndex = 82
        InputValue1.Name = "Default"
        Me.gaugeContainer1.Values.Add(InputValue1)
        '
        'Panel_monitor
        '
        Me.Panel_monitor.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_monitor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_monitor.Controls.Add(Me.gaugeContainer1)
        Me.Panel_monitor.Controls.Add(Me.Panel_header)
        Me.Panel_monitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_monitor.Location = New System.Drawing.Point(5, 5)
        Me.Panel_monitor.Name = "Panel_monitor"
        Me.Panel_monitor.Size = New System.Drawing.Size(702, 158)
        Me.Panel_monitor.TabIndex = 83
        '
        'Panel_header
        '
        Me.Panel_header.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel_header.Controls.Add(Me.Label_header_2)
        Me.Panel_header.Controls.Add(Me.Label_header_1)
        Me.Panel_header.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_header.Location = New System.Drawing.Point(0, 0)
        Me.Panel_header.Name = "Panel_header"
        Me.Panel_header.Size = New System.Drawing.Size(700, 35)
        Me.Panel_header.TabIndex = 85
        '
        'Label_header_2
        '
        Me.Label_header_2.AutoSize = True
        Me.Label_header_2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label_header_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_header_2.ForeColor = System.Drawing.Color.Black
        Me.Label_header_2.Location = New System.Drawing.Point(0, 16)
        Me.Label_header_2.Name = "Label_header_2"
        Me.Label_header_2.Size = New System.Drawing.Size(98, 15)
        Me.Label_header_2.TabIndex = 83
        Me.Label_header_2.Text = "Label_header_2"
        Me.Label_header_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_header_1
        '
        Me.Label_header_1.AutoSize = True
        Me.Label_header_1.BackColor = System.Drawing.Color.Transparent
        Me.Label_header_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_header_1.ForeColor = System.Drawing.Color.Black
        Me.Label_header_1.Location = New System.Drawing.Point(0, 0)
        Me.Label_header_1.Name = "Label_header_1"
        Me.Label_header_1.Size = New System.Drawing.Size(98, 15)
        Me.Label_header_1.TabIndex = 84
        Me.Label_header_1.Text = "Label_header_1"
        Me.Label_header_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormMonitorLite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(712, 168)
        Me.Controls.Add(Me.Panel_monitor)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMonitorLite"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Monitor"
        CType(Me.gaugeContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_monitor.ResumeLayout(False)
        Me.Panel_header.ResumeLayout(False)
        Me.Panel_header.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_header_2 As System.Windows.Forms.Label
    Friend WithEvents Label_header_1 As System.Windows.Forms.Label
    Public WithEvents gaugeContainer1 As Dundas.Gauges.WinControl.GaugeContainer
    Public WithEvents Panel_monitor As System.Windows.Forms.Panel
    Public WithEvents Panel_header As System.Windows.Forms.Panel
End Class
