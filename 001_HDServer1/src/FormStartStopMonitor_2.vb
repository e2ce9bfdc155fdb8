' Builds and drives the main monitoring window: the constructor sets flags, default column widths,
' data sets and panel docking, then loads the localized texts and the dashboard list. At load time
' the form reads the TCP client port and checks the alarm trail table to decide whether the alarms
' button is enabled. Column visibility and widths for the device list are stored in View.txt,
' where Load_VistaMonitor reads them, Set_VistaMonitor applies them to the columns and
' Save_VistaMonitor writes them back. Seleziona switches the visible view between monitor, graphs
' and dashboards. Closing, by the exit button or any other path, also closes frmServer.
Imports System.Data.OleDb
Imports Dundas.Gauges.WinControl
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Resources
Imports System.Data.Common
Imports System.IO
Imports System.Threading
Imports MetroFramework
Imports MetroFramework.Controls
Imports MySql.Data.MySqlClient

Partial Public Class FormStartStopMonitor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills every menu, toolbar, column header and label with text looked up by index through
    ''' StringaTesto, and picks the flag image from the Language code. It must run after
    ''' InitializeComponent, because it writes to controls the designer creates; the constructor
    ''' calls it there.
    ''' </summary>
    Private Sub CaricaStringhe_FormStartStopMonitor()
        '----------------------------------------------------------------------------------------------
        'CARICO LE STRINGHE DEI TESTI MULTILINGUA
        '----------------------------------------------------------------------------------------------
        Select Case Language
            Case "TED"
                ToolStripMenuItem2.Image = My.Resources.flag_germany2
            Case "FRA"
                ToolStripMenuItem2.Image = My.Resources.flag_france
            Case "ITA"
                ToolStripMenuItem2.Image = My.Resources.flag_italy
            Case "ENG"
                ToolStripMenuItem2.Image = My.Resources.flag_great_britain
            Case "ESP"
                ToolStripMenuItem2.Image = My.Resources.flag_spain
            Case "JAP"
                ToolStripMenuItem2.Image = My.Resources.flag_japan2
            Case "USER"
                ToolStripMenuItem2.Image = My.Resources.text_underlined3
            ' An unrecognized language code leaves the menu image as the designer set it.
            Case Else

        End Select
        '--------------------------------------------------------------------------------
        'Stringa NOME MISURAZIONE PER LIVE DATA 
        '--------------------------------------------------------------------------------
        ComboBox_Scroll.DataSource = StringaScroll
        ToolStripLabel_txtTitle.Text = "HDServer1"
        ToolStripMenuItem_logo_cfr21.Text = "FDA 21 CFR part 11"
        Tb_User.Text = StringaTesto(1951)
        Tb_User.ToolTipText = StringaTesto(1951)

        Tb_AuditTrail.Text = StringaTesto(1984)
        Tb_AuditTrail.ToolTipText = StringaTesto(1984)

        UtenteToolStripMenuItem.Text = StringaTesto(3370)
        UtenteToolStripMenuItem.ToolTipText = ""


        CheckBox_show_hide_yaxis.Text = StringaTesto(3760)
        CheckBox_show_hide_yaxis.Checked = True


        ' The list is cleared first, so a repeated call does not duplicate entries; all five items
        ' share the same leading text and differ only in the second part.
        ComboBox_SelectInterval.Items.Clear()
        ComboBox_SelectInterval.Items.Add(StringaTesto(3911) & " " & StringaTesto(3855))
        ComboBox_SelectInterval.Items.Add(StringaTesto(3911) & " " & StringaTesto(3851))
        ComboBox_SelectInterval.Items.Add(StringaTesto(3911) & " " & StringaTesto(3852))
        ComboBox_SelectInterval.Items.Add(StringaTesto(3911) & " " & StringaTesto(3853))
        ComboBox_SelectInterval.Items.Add(StringaTesto(3911) & " " & StringaTesto(3854))

        ' The starting text is the same string as the second item added above.
        ComboBox_SelectInterval.Text = StringaTesto(3911) & " " & StringaTesto(3851)

        Tb_New_Confoguration.Text = StringaTesto(3964)
        Tb_New_Confoguration.ToolTipText = StringaTesto(3965)

        Tb_lockStatus.Text = StringaTesto(3962)
        Tb_lockStatus.ToolTipText = StringaTesto(3963)
        ' The flag is forced True just before the check, so within this method the locked padlock
        ' icon is always the one chosen.
        fg_lockStatus = True

        If fg_lockStatus Then
            Tb_lockStatus.Image = My.Resources.icons8_lucchetto_321
        Else
            Tb_lockStatus.Image = My.Resources.icons8_sbloccare_32
        End If


        Tb_SaveDash.Text = StringaTesto(30)
        Tb_SaveDash.ToolTipText = StringaTesto(30)


        Ts_DeviceSetup.Text = StringaTesto(22)
        Ts_DeviceSetup.ToolTipText = StringaTesto(22)

        ToolStripDropDownButtonView.Text = ""
        ToolStripDropDownButtonView.ToolTipText = ""
        UsercodeToolStripMenuItem.Text = StringaTesto(3783) 'USER CODE
        UsercodeToolStripMenuItem.ToolTipText = StringaTesto(3783) 'USER CODE
        GroupnameToolStripMenuItem.Text = StringaTesto(3784) 'GROUP NAME
        GroupnameToolStripMenuItem.ToolTipText = StringaTesto(3784) 'GROUP NAME
        SerialnumberToolStripMenuItem.Text = StringaTesto(3781) 'INSTRUMENT S/N
        SerialnumberToolStripMenuItem.ToolTipText = StringaTesto(3781) 'INSTRUMENT S/N
        ModelToolStripMenuItem.Text = StringaTesto(3782) 'INSTRUMENT MODEL
        ModelToolStripMenuItem.ToolTipText = StringaTesto(3782) 'INSTRUMENT MODEL

        LicenseToolStripMenuItem.Text = StringaTesto(3943) & " HDServer1"
        LicenseToolStripMenuItem.ToolTipText = StringaTesto(3943) & " HDServer1"
        ToolStripSplitButton_help.Text = StringaTesto(3947)
        ToolStripSplitButton_help.ToolTipText = StringaTesto(3947)
        ToolStripMenuItem1.Text = StringaTesto(3948)
        ToolStripMenuItem1.ToolTipText = StringaTesto(3948)
        SetupToolStripMenuItem.Text = StringaTesto(3949)
        SetupToolStripMenuItem.ToolTipText = StringaTesto(3949)
        AboutToolStripMenuItem.Text = StringaTesto(3950)
        AboutToolStripMenuItem.ToolTipText = StringaTesto(3950)
        CheckUpdatesToolStripMenuItem.Text = StringaTesto(3946)
        CheckUpdatesToolStripMenuItem.ToolTipText = StringaTesto(3946)

        Expand_treeView_dashboard.Text = StringaTesto(2175)

        SetupToolStripMenuItem1.Text = StringaTesto(3870)
        SetupToolStripMenuItem1.ToolTipText = StringaTesto(3871)
        Tb_setup.Text = StringaTesto(3870)
        Tb_setup.ToolTipText = StringaTesto(3871)

        Label_dashboard_list.Text = StringaTesto(3867)
        name_dashboardList.Text = StringaTesto(3858)
        last_date_dashboard.Text = StringaTesto(3860)
        Tb_new.Text = StringaTesto(3868)
        Tb_new.ToolTipText = StringaTesto(3869)
        Tb_modify.Text = StringaTesto(3832)
        Tb_modify.ToolTipText = StringaTesto(3832)
        Tb_delete.Text = StringaTesto(3892)
        Tb_delete.ToolTipText = StringaTesto(3894)

        Add_ToolStripMenuItem.Text = StringaTesto(3868)
        Add_ToolStripMenuItem.ToolTipText = StringaTesto(3869)
        ModifyDashboard_ToolStripMenuItem.Text = StringaTesto(3832)
        ModifyDashboard_ToolStripMenuItem.ToolTipText = StringaTesto(3832)
        DeleteDashboard_ToolStripMenuItem.Text = StringaTesto(3892)
        DeleteDashboard_ToolStripMenuItem.ToolTipText = StringaTesto(3894)


        Tb_selectAll_device.Text = StringaTesto(3828)
        Tb_selectAll_device.ToolTipText = StringaTesto(3828)
        Tb_select_none_device.Text = StringaTesto(3829)
        Tb_select_none_device.ToolTipText = StringaTesto(3829)
        Tb_select_All_parameters.Text = StringaTesto(3830)
        Tb_select_All_parameters.ToolTipText = StringaTesto(3830)
        Tb_select_None_parameters.Text = StringaTesto(3831)
        Tb_select_None_parameters.ToolTipText = StringaTesto(3831)

        ToolStripButton_save.Text = StringaTesto(3793) 'SAVE
        ToolStripButton_save.ToolTipText = StringaTesto(3836)
        ' The save-as button and menu item both reuse the same text index as the modify buttons,
        ' so all of them read as "modify".
        ToolStripButton_SaveAs.Text = StringaTesto(3832) 'MODIFY
        ToolStripButton_SaveAs.ToolTipText = StringaTesto(3838)

        SaveAsToolStripMenuItem.Text = StringaTesto(3832) 'MODIFY
        SaveAsToolStripMenuItem.ToolTipText = StringaTesto(3838)

        ToolStripButton_resize.Text = StringaTesto(3833) '"Set Zoom"
        ToolStripButton_resize.ToolTipText = StringaTesto(3834) '"back to original size"
        ToolStripButton_monitor1.Text = StringaTesto(3787)
        ToolStripButton_monitor1.ToolTipText = StringaTesto(3787) '"Monitor view"
        ToolStripButton_graphs.Text = StringaTesto(3788)
        ToolStripButton_graphs.ToolTipText = StringaTesto(3788) '"Graphics view"   
        ToolStripButton_refresh.Text = StringaTesto(3789)
        ToolStripButton_refresh.ToolTipText = StringaTesto(3835) '"Update measurement data"'   
        ToolStripButton_show_collapse.Text = StringaTesto(3790)
        ToolStripButton_show_collapse.Image = My.Resources.icons8_open_pane_32  '"Show/Hide device List"
        name_fileList.Text = StringaTesto(3858)
        last_date_file_list.Text = StringaTesto(3860)
        Number.Text = StringaTesto(3779)
        InstrSN.Text = StringaTesto(3781)
        InstrModel.Text = StringaTesto(3782)
        UserCode.Text = StringaTesto(3783)
        GroupName.Text = StringaTesto(3784)
        check.Text = StringaTesto(3785)
        parameters.Text = StringaTesto(3786)
        unit_meas.Text = StringaTesto(3800)
        color_paramter.Text = StringaTesto(2638)

        Label_from.Text = StringaTesto(3794)
        Label_to.Text = StringaTesto(3795)
        Label_file_list.Text = StringaTesto(3857)


        Label_device_list.Text = ""

        Label_device_parameter.Text = StringaTesto(3775)
        ToolStripButton_expand.Image = My.Resources.icons8_expand_32
        ToolStripButton_expand.Text = StringaTesto(3762)
        ToolStripButton_exit.Text = StringaTesto(3764)
        ToolStripButton_exit.ToolTipText = StringaTesto(3764)
        ToolStripButton_visualization.Text = StringaTesto(3768)  '"Monitor"
        ToolStripButton_alarms.Text = StringaTesto(3769)   '"Alarms"
        ' The label copies the monitor button's text, which was localized just above, so the two
        ' always read the same at startup.
        Label_data_view.Text = ToolStripButton_monitor1.Text
        Bt_from_to.Text = StringaTesto(3848)
        Bt_scroll_left.Text = StringaTesto(3849)
        Bt_scroll_right.Text = StringaTesto(3850)
        CheckBox_min.Text = StringaTesto(3912)
        CheckBox_max.Text = StringaTesto(3913)
        CheckBox_avg.Text = StringaTesto(3914)
        CheckBox_marker.Text = StringaTesto(3969)     '"Show Marker" 
        CheckBox_viewData.Text = StringaTesto(29)
        Bt_set.Text = StringaTesto(3848)
        Bt_last.Text = StringaTesto(3967) '"Set Last Interval"

        OpenToolStripMenuItem.Text = StringaTesto(3837)
        OpenToolStripMenuItem.ToolTipText = StringaTesto(3837) '"view data 
        DeleteToolStripMenuItem.Text = StringaTesto(3863)
        DeleteToolStripMenuItem.ToolTipText = StringaTesto(3863) '"Delete Record File From Hard Disk
        CheckBox_alarm_thresholds.Text = StringaTesto(3856)

        CheckBox_auto_scale.Text = StringaTesto(3910)

        ToolStripButton_min_max.Text = StringaTesto(3915)
        ToolStripButton_min_max.ToolTipText = StringaTesto(3916)

        ' The base text is reassigned before the status is appended, so calling this method again
        ' does not pile up bracketed suffixes.
        ToolStripMenuItem_CFR21.Text = StringaTesto(3450) 'Administrator or SuperUser Login
        ToolStripMenuItem_CFR21.ToolTipText = StringaTesto(3450)
        ' The bracketed status uses one text when fg_CFR21_part11 is off and another when it is
        ' on.
        If fg_CFR21_part11 = False Then
            ToolStripMenuItem_CFR21.Text &= " [ " & StringaTesto(3452) & " ]"
        Else
            ToolStripMenuItem_CFR21.Text &= " [ " & StringaTesto(3451) & " ]"
        End If

    End Sub

    ''' <summary>
    ''' Fields are set before InitializeComponent and control properties after it, because controls
    ''' do not exist until the designer code runs. Default widths here (100, 80, 80, 160) match the
    ''' default layout written in the View.txt comment below.
    ''' </summary>
    Public Sub New()
        fg_lockStatus = True
        fg_Expand_treeView_dashboard = True
        UserCode_Width = 100
        GroupName_Width = 80
        Serialnumber_Width = 80
        Model_Width = 160
        _addOption = New ToolStripMenuItem("Add")
        _editOption = New ToolStripMenuItem("Edit")
        _deleteOption = New ToolStripMenuItem("Delete")
        ' The connection string is built once, from the MySQL settings as they are at construction
        ' time.
        connStr_MySQL = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        DEV_HEIGHT = 60
        DEV_WIDTH = 250
        ' Starts with an empty array of gauge containers.
        GaugeContainer = New Dundas.Gauges.WinControl.GaugeContainer() {}
        ' The monitor connection is created with no connection string and is not opened here.
        MySQL_Connection_monitor = New MySqlConnection()
        fg_load = True
        fg_view_monitor = 0

        ' This call is required by the designer.
        InitializeComponent()
        ' The user, audit trail and CFR logo items are hidden after the designer has created them.
        Tb_User.Visible = False
        Tb_AuditTrail.Visible = False
        ToolStripMenuItem_logo_cfr21.Visible = False

        Me.Text = "HDServer1"
        fg_req_end_monitor = False
        fg_panel_monitor_monitor = False


        ds_infonet_server_list = New DataSet
        ds_infonet_server = New DataSet
        ds_data = New DataSet
        ds_data_server = New DataSet
        ds_data_aggregate_server = New DataSet
        ds_dashboard_list = New DataSet

        ' KeyPreview lets the form receive key events before the focused control does.
        Me.KeyPreview = True
        ' All of these panels are docked to fill the same area, so only the Visible flags decide
        ' which one the user sees; main, visualization and graph panels start hidden.
        Panel_main.Dock = DockStyle.Fill
        Panel_device.Dock = DockStyle.Fill
        Panel_visualization.Dock = DockStyle.Fill
        Panel_graph_view.Dock = DockStyle.Fill
        Panel_graph_view.Visible = False
        Panel_main.Visible = False
        Panel_visualization.Visible = False

        Panel_list_view_1.Dock = DockStyle.Fill
        Panel_list_view_2.Dock = DockStyle.Fill

        ' Of the two list panels that overlap, the first starts visible.
        Panel_list_view_1.Visible = True
        Panel_list_view_2.Visible = False
        Me.WindowState = FormWindowState.Maximized
        Panel_graph_view_2.Dock = DockStyle.Fill
        Panel_graph_view_3.Dock = DockStyle.Fill
        Panel_graph_view_3.Visible = False
        fg_Form_Monitor_Attivo = True
        fg_ViewGraphs_monitor = False
        fg_change_check_devices = False


        Label_dashboard.Text = ""
        Label_dashboard.Tag = ""
        ' Aggiungi qualsiasi inizializzazione dopo la chiamata a InitializeComponent().
        CaricaStringhe_FormStartStopMonitor()
        ' tmpHash starts as an empty array.
        tmpHash = {}
        _ListGroupContextMenu = New ContextMenuStrip()
        Load_listView_dashboard()

    End Sub

    ''' <summary>
    ''' Reads View.txt as eight semicolon-separated fields in flag/width pairs for user code, group
    ''' name, serial number and model. For example "1;100;0;80;1;80;1;160" marks user code visible
    ''' at width 100 and group name hidden with a remembered width of 80. Each width goes to the
    ''' column and to its stored field, so Set_VistaMonitor can restore it later. A missing file
    ''' makes ReadAllText throw, fewer than eight fields give an index error, and a non-numeric
    ''' width makes CInt throw.
    ''' </summary>
    Private Sub Load_VistaMonitor()

        Dim readtext() As String = File.ReadAllText(DirectoryIni & "View.txt").Trim.Split(";")
        '"1;100;1;80;1;80;1;160"
        '   0;1 ;2 ;3 ;4 ;5 ;6 ;7

        'setUsercode
        If readtext(0) = "1" Then
            UsercodeToolStripMenuItem.Image = My.Resources.icons8_checked_checkbox_24
            fg_view_usercode = True
        Else
            UsercodeToolStripMenuItem.Image = My.Resources.icons8_unchecked_checkbox_24
            fg_view_usercode = False
        End If
        UserCode.Width = CInt(readtext(1).Trim)
        UserCode_Width = UserCode.Width
        'setGroupName
        If readtext(2) = "1" Then
            GroupnameToolStripMenuItem.Image = My.Resources.icons8_checked_checkbox_24
            fg_view_groupname = True
        Else
            GroupnameToolStripMenuItem.Image = My.Resources.icons8_unchecked_checkbox_24
            fg_view_groupname = False
        End If
        GroupName.Width = CInt(readtext(3).Trim)
        GroupName_Width = GroupName.Width
        'setSerialNumber
        If readtext(4) = "1" Then
            SerialnumberToolStripMenuItem.Image = My.Resources.icons8_checked_checkbox_24
            fg_view_serialnumber = True
        Else
            SerialnumberToolStripMenuItem.Image = My.Resources.icons8_unchecked_checkbox_24
            fg_view_serialnumber = False
        End If
        InstrSN.Width = CInt(readtext(5).Trim)
        Serialnumber_Width = InstrSN.Width
        'setModel
        If readtext(6) = "1" Then
            ModelToolStripMenuItem.Image = My.Resources.icons8_checked_checkbox_24
            fg_view_model = True
        Else
            ModelToolStripMenuItem.Image = My.Resources.icons8_unchecked_checkbox_24
            fg_view_model = False
        End If
        InstrModel.Width = CInt(readtext(7).Trim)
        Model_Width = InstrModel.Width

    End Sub

    ''' <summary>
    ''' Writes the same eight-field layout that Load_VistaMonitor reads. It takes the stored widths
    ''' rather than the live column widths, so a hidden column, whose live width is 0, still saves
    ''' its last visible size. The starting array values are all overwritten before the write.
    ''' Example: user code hidden with a stored width of 100 writes "0;100" as its pair.
    ''' </summary>
    Private Sub Save_VistaMonitor()

        Dim matwritetext() As String = {"1", "100", "1", "80", "1", "80", "1", "160"}
        If fg_view_usercode = True Then
            matwritetext(0) = "1"
        Else
            matwritetext(0) = "0"
        End If
        matwritetext(1) = UserCode_Width.ToString
        If fg_view_groupname = True Then
            matwritetext(2) = "1"
        Else
            matwritetext(2) = "0"
        End If
        matwritetext(3) = GroupName_Width.ToString
        If fg_view_serialnumber Then
            matwritetext(4) = "1"
        Else
            matwritetext(4) = "0"
        End If
        matwritetext(5) = Serialnumber_Width.ToString
        If fg_view_model = True Then
            matwritetext(6) = "1"
        Else
            matwritetext(6) = "0"
        End If
        matwritetext(7) = Model_Width.ToString

        ' Fields are joined with ";" and no trailing separator, which matches the split on load;
        ' WriteAllText replaces the whole file.
        Dim writetext As String = matwritetext(0) & ";" & matwritetext(1) & ";" & matwritetext(2) & ";" & matwritetext(3) & ";" & matwritetext(4) & ";" & matwritetext(5) & ";" & matwritetext(6) & ";" & matwritetext(7)
        File.WriteAllText(DirectoryIni & "View.txt", writetext)

    End Sub
    ''' <summary>
    ''' Applies the four visibility flags to the device list columns: a visible column gets its
    ''' stored width back, and a hidden one is set to width 0.
    ''' </summary>
    Private Sub Set_VistaMonitor()

        If fg_view_usercode = True Then
            UserCode.Width = UserCode_Width
        Else
            ' Hiding keeps the current width, while the column shows, before zeroing it, so turning
            ' the column back on restores its previous size rather than a default.
            If UserCode.Width > 0 Then UserCode_Width = UserCode.Width
            UserCode.Width = 0
        End If
        If fg_view_groupname = True Then
            GroupName.Width = GroupName_Width
        Else
            If GroupName.Width > 0 Then GroupName_Width = GroupName.Width
            GroupName.Width = 0
        End If

        If fg_view_serialnumber = True Then
            InstrSN.Width = Serialnumber_Width
        Else
            If InstrSN.Width > 0 Then Serialnumber_Width = InstrSN.Width
            InstrSN.Width = 0
        End If
        If fg_view_model = True Then
            InstrModel.Width = Model_Width
        Else
            If InstrModel.Width > 0 Then Model_Width = InstrModel.Width
            InstrModel.Width = 0
        End If

    End Sub

    ''' <summary>
    ''' Only Yes continues; No, Cancel and closing the box do nothing, and Cancel is the default
    ''' button. The close flag is set before the form closes.
    ''' </summary>
    Private Sub ExitToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_exit.Click
        Dim result As DialogResult = MessageBox.Show(StringaTesto(3773), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
        If result = DialogResult.Yes Then
            fg_closeFrom_FormStartStopMonitor = True
            ' CancelAsync only asks the worker to stop; the worker's own code has to notice the
            ' request.
            If BackgroundWorker_monitor.IsBusy Then
                BackgroundWorker_monitor.CancelAsync()
                BackgroundWorker_monitor.Dispose()
            End If
            ' Close goes through the UI helper.
            UI(Sub()
                   Me.Close()
               End Sub)

        End If
    End Sub

    ''' <summary>
    ''' Runs on every close of this form, not only from the exit button, so any close also clears
    ''' fg_FormSecondario and closes frmServer.
    ''' </summary>
    Sub FormStartStopMonitor_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        fg_FormSecondario = False

        frmServer.Close()
    End Sub

    ''' <summary>
    ''' Switches the visible view: 0 shows the monitor, 1 the graphs and 2 the dashboards; any other
    ''' value changes nothing.
    ''' </summary>
    Private Sub Seleziona(ByVal type As Integer)
        Select Case type
            ' ViewMonitor runs before fg_View_global becomes 0, so it still sees the previous view
            ' value. In case 1 the flag is set first, so ViewGraph sees 1.
            Case 0
                ViewMonitor()
                fg_View_global = 0
                Label_data_view.Visible = True
                ToolStripButton_min_max.Visible = False
                ToolStripSeparator7.Visible = False
                ToolStripSeparator8.Visible = False
                ' The monitor view collapses the color column to width 0, and the graph view shows
                ' it at width 40.
                color_paramter.Width = 0

            Case 1
                fg_View_global = 1
                ViewGraph()
                Label_data_view.Visible = True
                ToolStrip_fromTo_date.Visible = True
                ToolStripButton_min_max.Visible = True
                ToolStripSeparator7.Visible = True
                ToolStripSeparator8.Visible = True
                color_paramter.Width = 40
                CheckBox_show_hide_yaxis.Visible = False
            Case 2
                '---------------------------------------------------------------------------------------------
                'Carica ListView Dashboards
                ViewDashboardList()
                If ListView_dashboards.Items.Count > 0 Then
                    Visualizza_TreeView_dashboard()
                End If
                fg_View_global = 2
                ' The date range toolbar and data label show only while the layout is locked.
                If fg_lockStatus Then
                    ToolStrip_fromTo_date.Visible = True
                    Label_data_view.Visible = True
                Else
                    ToolStrip_fromTo_date.Visible = False
                    Label_data_view.Visible = False
                End If
                ' The tree is fully expanded, and the expand flag and checkbox image are set to
                ' match that state.
                fg_Expand_treeView_dashboard = False
                Expand_treeView_dashboard.Image = My.Resources.icons8_checked_checkbox_24
                treeView_dashboard_saved.ExpandAll()
                SplitContainer4.Panel1Collapsed = False
                ' Panel1 was uncollapsed just above, so the dashboard toolbar ends up visible.
                ToolStrip_dashboard.Visible = Not SplitContainer4.Panel1Collapsed
                SplitContainer5.Panel2Collapsed = True
                ' The setup of the selected dashboard is shown only when a dashboard is selected,
                ' meaning its Text is not empty.
                If selectedDashboard.Text <> "" Then
                    View_setup_dashboard(selectedDashboard)
                End If
                CheckBox_show_hide_yaxis.Visible = True
                Set_button()
        End Select
    End Sub



    ''' <summary>
    ''' Creates empty admin, superuser and user tables, reads the TCP client port, then checks the
    ''' alarm trail.
    ''' </summary>
    Private Sub FormStartStopMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fg_load = True
        dt_admin = New DataTable
        dt_superuser = New DataTable
        dt_user = New DataTable


        ' When the port file is missing, "5100" is used and written, so later starts read the same
        ' value from the file.
        If File.Exists(DirectoryIni & "tcpclientport.txt") Then
            TcpPort = File.ReadAllText(DirectoryIni & "tcpclientport.txt")
        Else
            TcpPort = "5100"
            File.WriteAllText(DirectoryIni & "tcpclientport.txt", TcpPort)
        End If
        LoadAlarmTrail()
    End Sub
    ''' <summary>
    ''' Does nothing unless MySQL is connected. It creates hd35ap_s.alarms_trail if it is missing,
    ''' then reads all its rows only to count them. Any rows enable the alarms button with fg_blink
    ''' 0; none disables it with fg_blink -2. Any exception in the create or read step leaves the
    ''' method silently, so the button keeps its earlier state.
    ''' </summary>
    Private Sub LoadAlarmTrail()

        If Not fg_mysql_connected Then Exit Sub
        ' This local string hides the form field with the same name inside this method.
        Dim connStr_MySQL As String = String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)
        Dim MySQL_Connection_alarm As New MySqlConnection(connStr_MySQL)
        Dim sql_create As MySql.Data.MySqlClient.MySqlCommand
        Dim query As String
        Try
            ' The primary key is date_time_double, so two trail rows cannot share the same numeric
            ' timestamp.
            query = "create table if not exists hd35ap_s.alarms_trail (date_time datetime null default null,date_time_double double null default null,ap_name varchar(50) null default null,al_name varchar(255) null default null,al_tag varchar(255) null default null,al_text varchar(255) null default null,al_category varchar(255) null default null,al_marker varchar(255) null default null,al_marker_text varchar(255) null default null,al_user varchar(255) null default null,primary key (date_time_double));"
            MySQL_Connection_alarm.Open()
            sql_create = New MySql.Data.MySqlClient.MySqlCommand(query, MySQL_Connection_alarm)
            sql_create.ExecuteNonQuery()

        Catch ex As Exception
            Exit Sub
        End Try

        Dim s As String = "select * from hd35ap_s.alarms_trail;"
        '--------------------------------------------------------------------------------------------------------
        Dim da_alarm As New MySql.Data.MySqlClient.MySqlDataAdapter(s, MySQL_Connection_alarm)
        Dim cb_alarm As New MySql.Data.MySqlClient.MySqlCommandBuilder(da_alarm)
        '--------------------------------------------------------------------------------------------------------
        da = New MySql.Data.MySqlClient.MySqlDataAdapter(s, MySQL_Connection)
        cb = New MySql.Data.MySqlClient.MySqlCommandBuilder(da)
        Try
            Dim ds As New DataSet
            ' Fill leaves the connection in the state it found it, which here is open from the
            ' create step.
            da_alarm.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                fg_blink = 0
                ToolStripButton_alarms.Enabled = True
            Else
                fg_blink = -2
                ToolStripButton_alarms.Enabled = False
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        MySQL_Connection.Dispose()
    End Sub

End Class
