<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeviceSizeSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeviceSizeSetup))
        Me.Panel_top = New System.Windows.Forms.Panel()
        Me.Label_fileName = New System.Windows.Forms.Label()
        Me.Panel_bot = New System.Windows.Forms.Panel()
        Me.Bt_exit = New System.Windows.Forms.Button()
        Me.Bt_apply = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label_Y = New System.Windows.Forms.Label()
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.NumericUpDown_Height = New System.Windows.Forms.NumericUpDown()
        Me.Label_H = New System.Windows.Forms.Label()
        Me.NumericUpDown_Width = New System.Windows.Forms.NumericUpDown()
        Me.Label_w = New System.Windows.Forms.Label()
        Me.Panel_top.SuspendLayout()
        Me.Panel_bot.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Height, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_top
        '
        Me.Panel_top.Controls.Add(Me.Label_fileName)
        Me.Panel_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_top.Location = New System.Drawing.Point(0, 0)
        Me.Panel_top.Name = "Panel_top"
        Me.Panel_top.Size = New System.Drawing.Size(331, 25)
        Me.Panel_top.TabIndex = 0
        '
        'Label_fileName
        '
        Me.Label_fileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_fileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_fileName.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_fileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_fileName.ForeColor = System.Drawing.Color.White
        Me.Label_fileName.Location = New System.Drawing.Point(0, 0)
        Me.Label_fileName.Name = "Label_fileName"
        Me.Label_fileName.Size = New System.Drawing.Size(331, 25)
        Me.Label_fileName.TabIndex = 27
        Me.Label_fileName.Text = "Label_fileName"
        Me.Label_fileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_bot
        '
        Me.Panel_bot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_bot.Controls.Add(Me.Bt_exit)
        Me.Panel_bot.Controls.Add(Me.Bt_apply)
        Me.Panel_bot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bot.Location = New System.Drawing.Point(0, 186)
        Me.Panel_bot.Name = "Panel_bot"
        Me.Panel_bot.Size = New System.Drawing.Size(331, 73)
        Me.Panel_bot.TabIndex = 2
        '
        'Bt_exit
        '
        Me.Bt_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit.Location = New System.Drawing.Point(243, 9)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit.TabIndex = 26
        Me.Bt_exit.Text = "Exit"
        Me.Bt_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit.UseVisualStyleBackColor = False
        '
        'Bt_apply
        '
        Me.Bt_apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_apply.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_apply.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_apply.ForeColor = System.Drawing.Color.Black
        Me.Bt_apply.Image = My.Resources.Resources.icons8_turn_32
        Me.Bt_apply.Location = New System.Drawing.Point(163, 9)
        Me.Bt_apply.Name = "Bt_apply"
        Me.Bt_apply.Size = New System.Drawing.Size(74, 50)
        Me.Bt_apply.TabIndex = 27
        Me.Bt_apply.Text = "Apply"
        Me.Bt_apply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_apply.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.NumericUpDown_Y)
        Me.Panel1.Controls.Add(Me.Label_Y)
        Me.Panel1.Controls.Add(Me.NumericUpDown_X)
        Me.Panel1.Controls.Add(Me.Label_X)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Height)
        Me.Panel1.Controls.Add(Me.Label_H)
        Me.Panel1.Controls.Add(Me.NumericUpDown_Width)
        Me.Panel1.Controls.Add(Me.Label_w)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(331, 259)
        Me.Panel1.TabIndex = 3
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(163, 116)
        Me.NumericUpDown_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Y.TabIndex = 7
        '
        'Label_Y
        '
        Me.Label_Y.AutoSize = True
        Me.Label_Y.Location = New System.Drawing.Point(160, 100)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(54, 13)
        Me.Label_Y.TabIndex = 6
        Me.Label_Y.Text = "Y Position"
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.Location = New System.Drawing.Point(14, 116)
        Me.NumericUpDown_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_X.TabIndex = 5
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Location = New System.Drawing.Point(11, 100)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(54, 13)
        Me.Label_X.TabIndex = 4
        Me.Label_X.Text = "X Position"
        '
        'NumericUpDown_Height
        '
        Me.NumericUpDown_Height.Location = New System.Drawing.Point(163, 53)
        Me.NumericUpDown_Height.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_Height.Name = "NumericUpDown_Height"
        Me.NumericUpDown_Height.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Height.TabIndex = 3
        '
        'Label_H
        '
        Me.Label_H.AutoSize = True
        Me.Label_H.Location = New System.Drawing.Point(160, 37)
        Me.Label_H.Name = "Label_H"
        Me.Label_H.Size = New System.Drawing.Size(38, 13)
        Me.Label_H.TabIndex = 2
        Me.Label_H.Text = "Height"
        '
        'NumericUpDown_Width
        '
        Me.NumericUpDown_Width.Location = New System.Drawing.Point(14, 53)
        Me.NumericUpDown_Width.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_Width.Name = "NumericUpDown_Width"
        Me.NumericUpDown_Width.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown_Width.TabIndex = 1
        '
        'Label_w
        '
        Me.Label_w.AutoSize = True
        Me.Label_w.Location = New System.Drawing.Point(11, 37)
        Me.Label_w.Name = "Label_w"
        Me.Label_w.Size = New System.Drawing.Size(35, 13)
        Me.Label_w.TabIndex = 0
        Me.Label_w.Text = "Width"
        '
        'FormDeviceSizeSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 259)
        Me.Controls.Add(Me.Panel_bot)
        Me.Controls.Add(Me.Panel_top)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDeviceSizeSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FormDeviceSizeSetup"
        Me.Panel_top.ResumeLayout(False)
        Me.Panel_bot.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Height, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_top As Panel
    Friend WithEvents Panel_bot As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Bt_exit As Button
    Friend WithEvents Bt_apply As Button
    Friend WithEvents Label_fileName As Label
    Friend WithEvents NumericUpDown_Height As NumericUpDown
    Friend WithEvents Label_H As Label
    Friend WithEvents NumericUpDown_Width As NumericUpDown
    Friend WithEvents Label_w As Label
    Friend WithEvents NumericUpDown_Y As NumericUpDown
    Friend WithEvents Label_Y As Label
    Friend WithEvents NumericUpDown_X As NumericUpDown
    Friend WithEvents Label_X As Label
End Class
