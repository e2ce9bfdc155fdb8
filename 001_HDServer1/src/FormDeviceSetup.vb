' Declares part of a Windows Forms class, holding a designer component container plus a MySQL
' connection and a Variabili.struct_info_AP value as fields shared by the class's other parts.
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Net.Mail
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

#Region "Variables"
    ''' <summary>
    ''' Starts as Nothing, so it must be assigned before use.
    ''' </summary>
    Dim MySQL_AuditTrail_Connection As MySqlConnection

    Dim Info_AP As Variabili.struct_info_AP


#End Region

End Class
