<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNewName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNewName))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel_bottom1 = New System.Windows.Forms.Panel
        Me.Bt_add = New System.Windows.Forms.Button
        Me.Bt_exit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label_new_name = New System.Windows.Forms.Label
        Me.TextBox_new_name = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.Panel_bottom1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel_bottom1)
        Me.Panel1.Controls.Add(Me.Label_new_name)
        Me.Panel1.Controls.Add(Me.TextBox_new_name)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 180)
        Me.Panel1.TabIndex = 36
        '
        'Panel_bottom1
        '
        Me.Panel_bottom1.Controls.Add(Me.Bt_add)
        Me.Panel_bottom1.Controls.Add(Me.Bt_exit)
        Me.Panel_bottom1.Controls.Add(Me.Label1)
        Me.Panel_bottom1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom1.Location = New System.Drawing.Point(0, 118)
        Me.Panel_bottom1.Name = "Panel_bottom1"
        Me.Panel_bottom1.Size = New System.Drawing.Size(400, 62)
        Me.Panel_bottom1.TabIndex = 45
        '
        'Bt_add
        '
        Me.Bt_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_add.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_add.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_add.ForeColor = System.Drawing.Color.Black
        Me.Bt_add.Image = My.Resources.Resources.icons8_add_32
        Me.Bt_add.Location = New System.Drawing.Point(238, 5)
        Me.Bt_add.Name = "Bt_add"
        Me.Bt_add.Size = New System.Drawing.Size(74, 50)
        Me.Bt_add.TabIndex = 26
        Me.Bt_add.Text = "Bt_add"
        Me.Bt_add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_add.UseVisualStyleBackColor = False
        '
        'Bt_exit
        '
        Me.Bt_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_exit.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_exit.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_exit.ForeColor = System.Drawing.Color.Black
        Me.Bt_exit.Image = My.Resources.Resources.icons8_exit_sign_32
        Me.Bt_exit.Location = New System.Drawing.Point(318, 5)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit.TabIndex = 25
        Me.Bt_exit.Text = "Bt_exit"
        Me.Bt_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit.UseVisualStyleBackColor = False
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
        'Label_new_name
        '
        Me.Label_new_name.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_new_name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_new_name.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_new_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_new_name.ForeColor = System.Drawing.Color.White
        Me.Label_new_name.Location = New System.Drawing.Point(0, 0)
        Me.Label_new_name.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_new_name.Name = "Label_new_name"
        Me.Label_new_name.Size = New System.Drawing.Size(400, 23)
        Me.Label_new_name.TabIndex = 42
        Me.Label_new_name.Text = "Label_new_name"
        Me.Label_new_name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_new_name
        '
        Me.TextBox_new_name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_new_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_new_name.Location = New System.Drawing.Point(20, 55)
        Me.TextBox_new_name.Name = "TextBox_new_name"
        Me.TextBox_new_name.Size = New System.Drawing.Size(358, 23)
        Me.TextBox_new_name.TabIndex = 2
        '
        'FormNewName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 182)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(416, 220)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(416, 220)
        Me.Name = "FormNewName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormNewName"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_bottom1.ResumeLayout(False)
        Me.Panel_bottom1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_bottom1 As System.Windows.Forms.Panel
    Friend WithEvents Bt_add As System.Windows.Forms.Button
    Friend WithEvents Bt_exit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_new_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_new_name As System.Windows.Forms.TextBox
End Class
