<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TreeNodeTest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TreeNodeTest))
        Me.treeView_dashboard = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuRemoveNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTag = New System.Windows.Forms.TextBox()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.txtParentName = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Panel_dashboard_main = New System.Windows.Forms.Panel()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.txtNewNodeName = New System.Windows.Forms.TextBox()
        Me.txtNewNodeText = New System.Windows.Forms.TextBox()
        Me.txtNewNodeTag = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_dashboard = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel_bottom2 = New System.Windows.Forms.Panel()
        Me.Bt_save = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Bt_exit = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_dashboard_main.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel_bottom2.SuspendLayout()
        Me.SuspendLayout()
        '
        'treeView_dashboard
        '
        Me.treeView_dashboard.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treeView_dashboard.ContextMenuStrip = Me.ContextMenuStrip1
        Me.treeView_dashboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeView_dashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeView_dashboard.ImageIndex = 2
        Me.treeView_dashboard.ImageList = Me.lvImages
        Me.treeView_dashboard.Location = New System.Drawing.Point(0, 23)
        Me.treeView_dashboard.Name = "treeView_dashboard"
        Me.treeView_dashboard.SelectedImageIndex = 2
        Me.treeView_dashboard.Size = New System.Drawing.Size(789, 429)
        Me.treeView_dashboard.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.cmnuRemoveNode})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(150, 48)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Image = My.Resources.Resources.icons8_add_32
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.AddToolStripMenuItem.Text = "Add Node"
        '
        'cmnuRemoveNode
        '
        Me.cmnuRemoveNode.Image = My.Resources.Resources.icons8_trash_32
        Me.cmnuRemoveNode.Name = "cmnuRemoveNode"
        Me.cmnuRemoveNode.Size = New System.Drawing.Size(149, 22)
        Me.cmnuRemoveNode.Text = "Remove Node"
        '
        'lvImages
        '
        Me.lvImages.ImageStream = CType(resources.GetObject("lvImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.lvImages.TransparentColor = System.Drawing.Color.Transparent
        Me.lvImages.Images.SetKeyName(0, "user-available.ico")
        Me.lvImages.Images.SetKeyName(1, "user-invisible.ico")
        Me.lvImages.Images.SetKeyName(2, "icons8-document-32.png")
        Me.lvImages.Images.SetKeyName(3, "icons8-area-chart-32.png")
        Me.lvImages.Images.SetKeyName(4, "icons8-calendar-32.png")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Tag:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Text:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Parent Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name:"
        '
        'txtTag
        '
        Me.txtTag.Location = New System.Drawing.Point(97, 134)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(198, 20)
        Me.txtTag.TabIndex = 3
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(97, 108)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(198, 20)
        Me.txtText.TabIndex = 2
        '
        'txtParentName
        '
        Me.txtParentName.Location = New System.Drawing.Point(97, 43)
        Me.txtParentName.Name = "txtParentName"
        Me.txtParentName.Size = New System.Drawing.Size(198, 20)
        Me.txtParentName.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(97, 82)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(198, 20)
        Me.txtName.TabIndex = 0
        '
        'Panel_dashboard_main
        '
        Me.Panel_dashboard_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_dashboard_main.Controls.Add(Me.btnSubmit)
        Me.Panel_dashboard_main.Controls.Add(Me.txtNewNodeName)
        Me.Panel_dashboard_main.Controls.Add(Me.txtNewNodeText)
        Me.Panel_dashboard_main.Controls.Add(Me.txtNewNodeTag)
        Me.Panel_dashboard_main.Controls.Add(Me.Label9)
        Me.Panel_dashboard_main.Controls.Add(Me.Label10)
        Me.Panel_dashboard_main.Controls.Add(Me.Label11)
        Me.Panel_dashboard_main.Controls.Add(Me.Label13)
        Me.Panel_dashboard_main.Controls.Add(Me.Label14)
        Me.Panel_dashboard_main.Location = New System.Drawing.Point(3, 56)
        Me.Panel_dashboard_main.Name = "Panel_dashboard_main"
        Me.Panel_dashboard_main.Size = New System.Drawing.Size(303, 170)
        Me.Panel_dashboard_main.TabIndex = 110
        Me.Panel_dashboard_main.Visible = False
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(212, 107)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 13
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'txtNewNodeName
        '
        Me.txtNewNodeName.Location = New System.Drawing.Point(47, 29)
        Me.txtNewNodeName.Name = "txtNewNodeName"
        Me.txtNewNodeName.Size = New System.Drawing.Size(240, 20)
        Me.txtNewNodeName.TabIndex = 12
        '
        'txtNewNodeText
        '
        Me.txtNewNodeText.Location = New System.Drawing.Point(47, 55)
        Me.txtNewNodeText.Name = "txtNewNodeText"
        Me.txtNewNodeText.Size = New System.Drawing.Size(240, 20)
        Me.txtNewNodeText.TabIndex = 11
        '
        'txtNewNodeTag
        '
        Me.txtNewNodeTag.Location = New System.Drawing.Point(47, 81)
        Me.txtNewNodeTag.Name = "txtNewNodeTag"
        Me.txtNewNodeTag.Size = New System.Drawing.Size(240, 20)
        Me.txtNewNodeTag.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Tag:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Text:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Name:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(301, 23)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Label13"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Red
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(19, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Panel_dashboard_main"
        Me.Label14.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel_dashboard_main)
        Me.Panel2.Controls.Add(Me.treeView_dashboard)
        Me.Panel2.Controls.Add(Me.Label_dashboard)
        Me.Panel2.Location = New System.Drawing.Point(8, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(791, 454)
        Me.Panel2.TabIndex = 118
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.txtName)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.txtParentName)
        Me.Panel4.Controls.Add(Me.txtTag)
        Me.Panel4.Controls.Add(Me.txtText)
        Me.Panel4.Location = New System.Drawing.Point(327, 56)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(315, 170)
        Me.Panel4.TabIndex = 120
        Me.Panel4.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(313, 23)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_dashboard
        '
        Me.Label_dashboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Label_dashboard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_dashboard.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_dashboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_dashboard.ForeColor = System.Drawing.Color.White
        Me.Label_dashboard.Location = New System.Drawing.Point(0, 0)
        Me.Label_dashboard.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_dashboard.Name = "Label_dashboard"
        Me.Label_dashboard.Size = New System.Drawing.Size(789, 23)
        Me.Label_dashboard.TabIndex = 3
        Me.Label_dashboard.Text = "Label_dashboard"
        Me.Label_dashboard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(807, 40)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Dashboard"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_bottom2
        '
        Me.Panel_bottom2.Controls.Add(Me.Bt_save)
        Me.Panel_bottom2.Controls.Add(Me.Label8)
        Me.Panel_bottom2.Controls.Add(Me.Bt_exit)
        Me.Panel_bottom2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_bottom2.Location = New System.Drawing.Point(0, 508)
        Me.Panel_bottom2.Name = "Panel_bottom2"
        Me.Panel_bottom2.Size = New System.Drawing.Size(807, 62)
        Me.Panel_bottom2.TabIndex = 127
        '
        'Bt_save
        '
        Me.Bt_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_save.BackColor = System.Drawing.SystemColors.Control
        Me.Bt_save.FlatAppearance.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.Bt_save.ForeColor = System.Drawing.Color.Black
        Me.Bt_save.Image = My.Resources.Resources.icons8_save_as_32
        Me.Bt_save.Location = New System.Drawing.Point(645, 5)
        Me.Bt_save.Name = "Bt_save"
        Me.Bt_save.Size = New System.Drawing.Size(74, 50)
        Me.Bt_save.TabIndex = 38
        Me.Bt_save.Text = "Save"
        Me.Bt_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_save.UseVisualStyleBackColor = False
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
        Me.Bt_exit.Location = New System.Drawing.Point(725, 5)
        Me.Bt_exit.Name = "Bt_exit"
        Me.Bt_exit.Size = New System.Drawing.Size(74, 50)
        Me.Bt_exit.TabIndex = 27
        Me.Bt_exit.Text = "Exit"
        Me.Bt_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Bt_exit.UseVisualStyleBackColor = False
        '
        'TreeNodeTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 570)
        Me.Controls.Add(Me.Panel_bottom2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(351, 585)
        Me.Name = "TreeNodeTest"
        Me.Text = "TreeNode Test"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_dashboard_main.ResumeLayout(False)
        Me.Panel_dashboard_main.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel_bottom2.ResumeLayout(False)
        Me.Panel_bottom2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents treeView_dashboard As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuRemoveNode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents txtParentName As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Panel_dashboard_main As System.Windows.Forms.Panel
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents txtNewNodeName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewNodeText As System.Windows.Forms.TextBox
    Friend WithEvents txtNewNodeTag As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label_dashboard As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lvImages As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel_bottom2 As System.Windows.Forms.Panel
    Friend WithEvents Bt_save As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Bt_exit As System.Windows.Forms.Button
End Class
