Public Class frmServer
    Inherits Form
    Friend WithEvents Panel1 As New Panel
    Friend WithEvents Panel2 As New Panel
    Friend WithEvents Panel3 As New Panel
    Friend WithEvents gbTextInput As New GroupBox
    Friend WithEvents DataGridView_InfoDevices As New DataGridView
    Public Sub CaricaStringhe_frmserver()
    End Sub
End Class
