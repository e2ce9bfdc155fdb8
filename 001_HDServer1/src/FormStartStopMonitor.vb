' Declares the controls and state of a Windows Forms window. The controls are language, user,
' license and update menu items; panels and list views for files and dashboards; a dashboard tree
' view; tool strip buttons; and check boxes named for chart options such as average, alarm
' thresholds, min, max and markers. Most control fields are declared WithEvents, but the group
' context menu, its three options and the gauge container array are not. Plain fields hold a MySQL
' connection string and connection, position and header-row arrays, counts, and a date range kept
' as two Doubles. No field is initialized here, so each starts as Nothing, 0 or False until other
' code assigns it.
Imports System.Data.SqlClient
Imports Dundas.Gauges.WinControl
Imports Dundas.Gauges.Base
Imports Dundas.Gauges.Core
Imports Dundas.Gauges
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Threading.CancellationTokenSource
Imports System.Data.OleDb
Imports TcpComm
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Windows.Forms.DataVisualization.Charting
Imports DocumentFormat.OpenXml.Drawing.Charts
Imports ZedGraph
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports ZedGraph.TextObj
Imports MetroFramework.Forms
Imports MetroFramework.Controls
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DocumentFormat.OpenXml.ExtendedProperties
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with a Handles clause bind to these controls, and assigning
    ''' a different control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ItalianToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpanishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrenchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JapanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_graph_view_2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_avg As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_alarm_thresholds As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListView_files As System.Windows.Forms.ListView
    Friend WithEvents name_fileList As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents last_date_file_list As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_graph_view_3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_list_view_2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel_list_view_1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label_dashboard_list As System.Windows.Forms.Label
    Friend WithEvents Label_file_list As System.Windows.Forms.Label
    Friend WithEvents ListView_dashboards As System.Windows.Forms.ListView
    Friend WithEvents name_dashboardList As System.Windows.Forms.ColumnHeader
    Friend WithEvents last_date_dashboard As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStrip_dashboard As System.Windows.Forms.ToolStrip
    Friend WithEvents Tb_new As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tb_modify As System.Windows.Forms.ToolStripButton
    Friend WithEvents SetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tb_delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyDashboard_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteDashboard_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Add_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tb_setup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComboBox_SelectInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Bt_set As System.Windows.Forms.Button
    Friend WithEvents Bt_last As System.Windows.Forms.Button
    Friend WithEvents CheckBox_auto_scale As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_max As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_min As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButton_monitor1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_min_max As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents color_paramter As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label_dashboard As System.Windows.Forms.Label
    Friend WithEvents treeView_dashboard_saved As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Number As System.Windows.Forms.ColumnHeader
    Friend WithEvents InstrSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents InstrModel As System.Windows.Forms.ColumnHeader
    Friend WithEvents UserCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripDropDownButtonView As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents UsercodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupnameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialnumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Ts_DeviceSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Bt_dump As System.Windows.Forms.Button
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tb_New_Confoguration As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This is plain state, not a control, so it has no events, and it reads False until first set.
    ''' </summary>
    Private fg_lockStatus As Boolean
    Friend WithEvents Tb_lockStatus As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' It shares its name stem with the Expand_treeView_dashboard button below, and it starts as
    ''' False.
    ''' </summary>
    Private fg_Expand_treeView_dashboard As Boolean
    Friend WithEvents Tb_User As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tb_AuditTrail As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' These four Integers share name stems with the UserCode, GroupName and model column headers
    ''' and with the View drop-down items, and all four start at 0.
    ''' </summary>
    Private UserCode_Width As Integer
    Private GroupName_Width As Integer
    Private Serialnumber_Width As Integer
    Private Model_Width As Integer
    ''' <summary>
    ''' This menu and its three options lack WithEvents, so Handles clauses cannot target them, and
    ''' their Click events must be wired with AddHandler. All four are Nothing until created.
    ''' </summary>
    Private _ListGroupContextMenu As System.Windows.Forms.ContextMenuStrip
    Private _addOption As System.Windows.Forms.ToolStripMenuItem
    Private _editOption As System.Windows.Forms.ToolStripMenuItem
    Private _deleteOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_logo_cfr21 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' This is declared as a ToolStripButton despite its MenuItem suffix, and the declared type,
    ''' not the name, decides which members and events it has. The same applies to the
    ''' ToolStripLabel at the end of the list.
    ''' </summary>
    Friend WithEvents UtenteToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem_CFR21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents Tb_SaveDash As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents Expand_treeView_dashboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_show_hide_yaxis As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_marker As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_viewData As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents UtenteLabelToolStripMenuItem As System.Windows.Forms.ToolStripLabel

    ''' <summary>
    ''' Dim at class level makes a Private field, so this string is Nothing, not empty, until
    ''' assigned.
    ''' </summary>
    Dim connStr_MySQL As String

    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until ReDim or assignment sizes them, so
    ''' indexing one earlier throws NullReferenceException.
    ''' </summary>
    Dim form_device_X() As Integer
    Dim form_device_Y() As Integer

    Dim form_graph_X() As Integer
    Dim form_graph_Y() As Integer


    ''' <summary>
    ''' These three String arrays are likewise Nothing until sized, and once sized, their elements
    ''' are Nothing until filled.
    ''' </summary>
    Dim intestazione_riga_0() As String
    Dim intestazione_riga_1() As String
    Dim intestazione_riga_2() As String
    ''' <summary>
    ''' The capitalized names suggest constants, but these are ordinary writable fields that read 0
    ''' until assigned.
    ''' </summary>
    Dim DEV_HEIGHT As Integer
    Dim DEV_WIDTH As Integer
    Dim dev_x() As Integer
    Dim dev_y() As Integer
    ''' <summary>
    ''' Both counts start at 0, and nothing here ties them to the lengths of the arrays above.
    ''' </summary>
    Dim numero_misure As Integer
    Dim numero_device As Integer
    ''' <summary>
    ''' This field has the same name as the Dundas type, so inside this class the bare name
    ''' GaugeContainer resolves to the field. Any reference to the type therefore needs the full
    ''' namespace, as written here.
    ''' </summary>
    Dim GaugeContainer() As Dundas.Gauges.WinControl.GaugeContainer
    ''' <summary>
    ''' The connection object is Nothing until created. MySqlConnection implements IDisposable, so
    ''' whichever code opens it controls when it is closed.
    ''' </summary>
    Dim MySQL_Connection_monitor As MySql.Data.MySqlClient.MySqlConnection
    ''' <summary>
    ''' The range ends are Doubles rather than Dates, so they read 0.0 until set and carry no
    ''' calendar meaning on their own.
    ''' </summary>
    Dim From_DateMySQL_double As Double
    Dim To_DateMySQL_double As Double
    ''' <summary>
    ''' This flag starts as False.
    ''' </summary>
    Dim fg_load As Boolean
    ''' <summary>
    ''' Unlike the other state fields this one is Public, so other classes can read and change it.
    ''' As an Integer it can hold more than two states, and it starts at 0.
    ''' </summary>
    Public fg_view_monitor As Integer

End Class
