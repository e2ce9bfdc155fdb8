<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNewStyle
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
        Me.Panel_top = New System.Windows.Forms.Panel()
        Me.Menu_vertical = New System.Windows.Forms.Panel()
        Me.Panel_body = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Panel_top
        '
        Me.Panel_top.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Panel_top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_top.Location = New System.Drawing.Point(0, 0)
        Me.Panel_top.Name = "Panel_top"
        Me.Panel_top.Size = New System.Drawing.Size(757, 36)
        Me.Panel_top.TabIndex = 0
        '
        'Menu_vertical
        '
        Me.Menu_vertical.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Menu_vertical.Dock = System.Windows.Forms.DockStyle.Left
        Me.Menu_vertical.Location = New System.Drawing.Point(0, 36)
        Me.Menu_vertical.Name = "Menu_vertical"
        Me.Menu_vertical.Size = New System.Drawing.Size(200, 678)
        Me.Menu_vertical.TabIndex = 1
        '
        'Panel_body
        '
        Me.Panel_body.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.Panel_body.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_body.Location = New System.Drawing.Point(200, 36)
        Me.Panel_body.Name = "Panel_body"
        Me.Panel_body.Size = New System.Drawing.Size(557, 678)
        Me.Panel_body.TabIndex = 2
        '
        'FormNewStyle
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(757, 714)
        Me.Controls.Add(Me.Panel_body)
        Me.Controls.Add(Me.Menu_vertical)
        Me.Controls.Add(Me.Panel_top)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormNewStyle"
        Me.Text = "FormNewStyle"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_top As System.Windows.Forms.Panel
    Friend WithEvents Menu_vertical As System.Windows.Forms.Panel
    Friend WithEvents Panel_body As System.Windows.Forms.Panel
End Class
