<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDumpToXML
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
        Me.bt_xml = New System.Windows.Forms.Button()
        Me.bt_txt = New System.Windows.Forms.Button()
        Me.bt_pdf = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'bt_xml
        '
        Me.bt_xml.Location = New System.Drawing.Point(25, 25)
        Me.bt_xml.Name = "bt_xml"
        Me.bt_xml.Size = New System.Drawing.Size(75, 23)
        Me.bt_xml.TabIndex = 0
        Me.bt_xml.Text = "crea XML"
        Me.bt_xml.UseVisualStyleBackColor = True
        '
        'bt_txt
        '
        Me.bt_txt.Location = New System.Drawing.Point(25, 54)
        Me.bt_txt.Name = "bt_txt"
        Me.bt_txt.Size = New System.Drawing.Size(75, 23)
        Me.bt_txt.TabIndex = 1
        Me.bt_txt.Text = "crea TXT"
        Me.bt_txt.UseVisualStyleBackColor = True
        '
        'bt_pdf
        '
        Me.bt_pdf.Location = New System.Drawing.Point(25, 83)
        Me.bt_pdf.Name = "bt_pdf"
        Me.bt_pdf.Size = New System.Drawing.Size(75, 23)
        Me.bt_pdf.TabIndex = 2
        Me.bt_pdf.Text = "crea PDF"
        Me.bt_pdf.UseVisualStyleBackColor = True
        '
        'FormDumpToXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.bt_pdf)
        Me.Controls.Add(Me.bt_txt)
        Me.Controls.Add(Me.bt_xml)
        Me.Name = "FormDumpToXML"
        Me.Text = "FormDumpToXML"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_xml As Button
    Friend WithEvents bt_txt As Button
    Friend WithEvents bt_pdf As Button
End Class
