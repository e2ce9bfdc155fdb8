<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExportData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExportData))
        Me.RB_XML = New System.Windows.Forms.RadioButton()
        Me.RB_PDF = New System.Windows.Forms.RadioButton()
        Me.Panel_bottom2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Bt_exit = New System.Windows.Forms.Button()
        Me.Bt_save = New System.Windows.Forms.Button()
        Me.Label_fileName = New System.Windows.Forms.Label()
        Me.Panel_bottom2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RB_XML
        '
        Me.RB_XML.AutoSize = True
        Me.RB_XML.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_XML.Location = New System.Drawing.Point(19, 62)
        Me.RB_XML.Name = "RB_XML"
        Me.RB_XML.Size = New System.Drawing.Size(81, 21)
        Me.RB_XML.TabIndex = 0
        Me.RB_XML.TabStop = True
        Me.RB_XML.Text = "RB_XML"
        Me.RB_XML.UseVisualStyleBackColor = True
        '
        'RB_PDF
        '
        Me.RB_PDF.AutoSize = True
        Me.RB_PDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_PDF.Location = New System.Drawing.Point(19, 89)
        Me.RB_PDF.Name = "RB_PDF"
        Me.RB_PDF.Size = New System.Drawing.Size(80, 21)
        Me.RB_PDF.TabIndex = 1
        Me.RB_PDF.TabStop = True
        Me.RB_PDF.Text = "RB_PDF"
        Me.RB_PDF.UseVisualStyleBackColor = True
        '
        'Panel_bottom2
        '
        Me.Panel_bottom2.Controls.Add(Me.Label8)
        Me.Panel_bottom2.Controls.Add(Me.Bt_exit)
        Me.Panel_bottom2.Controls.Add(Me.Bt_save)
        Me.Panel_bottom2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom2.Location = New System.Drawing.Point(0, 149)
        Me.Panel_bottom2.Name = "Panel_bottom2"
        Me.Panel_bottom2.Size = New System.Drawing.Size(434, 62)
        Me.Panel_bottom2.TabIndex = 130
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Red
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(19, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Panel2"
        Me.Label8.Visible = False
        '
        'Bt_exit
        '
        Me.Bt_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit.Location = New System.Drawing.Point(354, 5)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit.TabIndex = 24
        Me.Bt_exit.Text = "Exit"
        Me.Bt_exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Bt_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit.UseVisualStyleBackColor = False
        '
        'Bt_save
        '
        Me.Bt_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_save.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_save.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_save.ForeColor = System.Drawing.Color.Black
        Me.Bt_save.Image = My.Resources.Resources.icons8_save_as_32
        Me.Bt_save.Location = New System.Drawing.Point(274, 5)
        Me.Bt_save.Name = "Bt_save"
        Me.Bt_save.Size = New System.Drawing.Size(74, 50)
        Me.Bt_save.TabIndex = 25
        Me.Bt_save.Text = "Save"
        Me.Bt_save.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Bt_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_save.UseVisualStyleBackColor = False
        '
        'Label_fileName
        '
        Me.Label_fileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_fileName.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_fileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_fileName.ForeColor = System.Drawing.Color.White
        Me.Label_fileName.Location = New System.Drawing.Point(0, 0)
        Me.Label_fileName.Name = "Label_fileName"
        Me.Label_fileName.Size = New System.Drawing.Size(434, 23)
        Me.Label_fileName.TabIndex = 131
        Me.Label_fileName.Text = "Label_fileName"
        Me.Label_fileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormExportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 211)
        Me.Controls.Add(Me.Label_fileName)
        Me.Controls.Add(Me.Panel_bottom2)
        Me.Controls.Add(Me.RB_PDF)
        Me.Controls.Add(Me.RB_XML)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(450, 250)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 250)
        Me.Name = "FormExportData"
        Me.Text = "FormExportData"
        Me.Panel_bottom2.ResumeLayout(False)
        Me.Panel_bottom2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RB_XML As RadioButton
    Friend WithEvents RB_PDF As RadioButton
    Friend WithEvents Panel_bottom2 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Bt_exit As Button
    Friend WithEvents Bt_save As Button
    Friend WithEvents Label_fileName As Label
End Class
