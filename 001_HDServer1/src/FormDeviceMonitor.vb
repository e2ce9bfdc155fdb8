' Shows a device's measurement channels as a column of Dundas digital gauges inside a borderless
' form that is hosted as a child and can be dragged and resized by hand.
' init_new_gaugeContainer_device must run first: it builds one GaugeContainer per enabled channel
' and stacks them in a new TableLayoutPanel inside Panel_body. NewDataGauge then reads the first
' row of a DataTable in blocks of eleven columns and updates the gauge at the same position with a
' value, an error word or a LOW/HIGH alarm color. Both methods share the GaugeContainer array and
' the element names set at build time, which the update looks up by string. Header mouse presses
' are passed to Windows for dragging, two corner controls start a native resize, and a menu item
' passes the size and position through shared fields and a setup dialog.
Imports Dundas.Gauges.WinControl
Imports System.Runtime.InteropServices

Public Class FormDeviceMonitor


#Region "DICHIARAZIONI"

    ''' <summary>
    ''' Set to True by a mouse press on the form's own surface and back to False on release.
    ''' </summary>
    Dim resizing As Boolean = False
    ''' <summary>
    ''' Point of the last mouse press on the form's surface, in client coordinates.
    ''' </summary>
    Dim last As Point = New Point(0, 0)

    ''' <summary>
    ''' Starts empty (upper bound -1). After init_new_gaugeContainer_device it holds one gauge per
    ''' enabled channel, in channel order, and NewDataGauge addresses it by position.
    ''' </summary>
    Public GaugeContainer(-1) As GaugeContainer
    Private WithEvents GaugeContainer2 As GaugeContainer

#End Region


#Region "FORM FUNZIONI NATIVE"

    ''' <summary>
    ''' Win32 call that releases the mouse capture, so the SendMessage below can start a window
    ''' move.
    ''' </summary>
    <DllImport("user32.DLL", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    ''' <summary>
    ''' Win32 SendMessage, declared with integer parameters and no return value, used here only to
    ''' post a system command to this form's own handle.
    ''' </summary>
    <DllImport("user32.DLL", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As System.IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

#End Region


#Region "FORM GENERALE"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        TableLayoutPanel1 = New TableLayoutPanel
        Ts_LayoutSetup.Text = StringaTesto(3961)
        Ts_LayoutSetup.ToolTipText = StringaTesto(3961)
        ' TopLevel = False lets the form be added as a child control of another window instead of
        ' opening as its own window.
        TopLevel = False
        ' Lets the form see key events before its child controls do.
        KeyPreview = True

    End Sub

    Private Sub FormDeviceMonitor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close request is cancelled, so the instance and its gauges stay alive for later
        ' NewDataGauge calls.
        e.Cancel = True
    End Sub

    Public Sub init_new_gaugeContainer_device(ByVal index As Integer, field_fgType() As String, field_Type() As String, ByVal field_um() As String, ByVal field_Text() As String)
        ' Layout is suspended while the gauges are built and added, and resumed once at the end.
        Me.SuspendLayout()
        'contatore per determinare numero di gauge presenti
        Dim gauge_use As Integer = 0
        ' Counts the channels flagged "1". Only these get a gauge, and the count sets the array
        ' length and the number of rows.
        For i As Integer = 0 To field_fgType.Length - 1 Step 1
            If field_fgType(i) = "1" Then
                gauge_use += 1
            End If
        Next
        ' The array gets one slot first, so it is never empty even when no channel is enabled. In
        ' that case the slot stays Nothing and no rows are set up.
        ReDim GaugeContainer(0)
        If gauge_use > 0 Then
            ReDim GaugeContainer(gauge_use - 1)
            TableLayoutPanel1.ColumnCount = 1
            ' One full-width column holds all the gauges.
            TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            TableLayoutPanel1.Dock = DockStyle.Fill
            TableLayoutPanel1.Location = New Point(0, 72)
            TableLayoutPanel1.Name = "TableLayoutPanel1"
            TableLayoutPanel1.TabIndex = 69
            TableLayoutPanel1.RowCount = gauge_use
            For i As Integer = 0 To gauge_use - 1 Step 1
                GaugeContainer(i) = New GaugeContainer
                ' Each row gets the same 50 percent. Percent rows share the height in proportion,
                ' so every gauge gets an equal slice whatever the count.
                TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50))
            Next
            TableLayoutPanel1.Size = New Size(450, 250)
        End If
        Dim i1 As Integer = 0
        ' The loop always covers channels 0 to 11, so all four arrays need at least twelve
        ' entries. i1 moves forward only for enabled channels. For example, with flags 1,0,1 and
        ' the rest 0, channel 0 goes to gauge 0 and channel 2 to gauge 1.
        For i2 As Integer = 0 To 11 Step 1
            If field_fgType(i2) = "1" Then
                ' Create a new gauge.
                ' Add labels and indicators to gauge.
                Dim gaugeLabel_e As New Dundas.Gauges.WinControl.GaugeLabel
                ' Top-left caption that holds the channel number, its name and its unit.
                Dim gaugeLabel_1 As New Dundas.Gauges.WinControl.GaugeLabel
                ' Small alarm tag to the right of the caption. NewDataGauge writes LOW or HIGH
                ' into it.
                Dim gaugeLabel_overflow As New Dundas.Gauges.WinControl.GaugeLabel
                Dim numericIndicator_1 As New Dundas.Gauges.WinControl.NumericIndicator
                ' The state indicator and its three states are built but hidden below. Nothing in
                ' this file shows it again.
                Dim stateIndicator_stat As New Dundas.Gauges.WinControl.StateIndicator
                Dim state1 As New Dundas.Gauges.WinControl.State
                Dim state2 As New Dundas.Gauges.WinControl.State
                Dim state3 As New Dundas.Gauges.WinControl.State
                '
                GaugeContainer(i1).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
                '
                GaugeContainer(i1).BackFrame.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
                GaugeContainer(i1).BackFrame.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
                GaugeContainer(i1).BackFrame.FrameGradientEndColor = System.Drawing.Color.Transparent
                GaugeContainer(i1).BackFrame.FrameWidth = 0.0!
                GaugeContainer(i1).BackFrame.ShadowOffset = 2.0!
                GaugeContainer(i1).BackFrame.Shape = Dundas.Gauges.WinControl.BackFrameShape.Rectangular
                GaugeContainer(i1).BackFrame.Style = Dundas.Gauges.WinControl.BackFrameStyle.Edged
                '
                gaugeLabel_e.BackColor = System.Drawing.Color.Empty
                ' The error label (LabelERR) sits at almost the same place and size as the numeric
                ' indicator. NewDataGauge shows one of the two at a time.
                gaugeLabel_e.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
                gaugeLabel_e.BorderColor = System.Drawing.Color.Transparent
                gaugeLabel_e.Font = New System.Drawing.Font("Verdana", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                gaugeLabel_e.Location.X = 10.0!
                gaugeLabel_e.Location.Y = 30.0!
                ' The names LabelERR, Label, Label_Overflow and NumericIndicator1 are the keys
                ' NewDataGauge uses with Item(...). Renaming them here breaks the update.
                gaugeLabel_e.Name = "LabelERR"
                gaugeLabel_e.Parent = ""
                gaugeLabel_e.Size.Height = 70.0!
                gaugeLabel_e.Size.Width = 90.0!
                gaugeLabel_e.Text = ""
                gaugeLabel_e.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
                gaugeLabel_e.TextColor = System.Drawing.Color.Gold
                '
                gaugeLabel_1.BackColor = System.Drawing.Color.Empty
                gaugeLabel_1.BackGradientEndColor = System.Drawing.Color.Empty
                gaugeLabel_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                gaugeLabel_1.Location.X = 1.0!
                gaugeLabel_1.Location.Y = 5.0!
                gaugeLabel_1.Name = "Label"
                gaugeLabel_1.Parent = ""
                gaugeLabel_1.Size.Height = 25.0!
                gaugeLabel_1.Size.Width = 69.0!
                gaugeLabel_1.Text = ""
                gaugeLabel_1.TextColor = System.Drawing.Color.White
                '
                gaugeLabel_overflow.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
                gaugeLabel_overflow.BackGradientEndColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(159, Byte), Integer))
                gaugeLabel_overflow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                gaugeLabel_overflow.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
                gaugeLabel_overflow.Location.X = 70.0!
                gaugeLabel_overflow.Location.Y = 5.0!
                gaugeLabel_overflow.Name = "Label_Overflow"
                gaugeLabel_overflow.Parent = ""
                gaugeLabel_overflow.Size.Height = 25.0!
                gaugeLabel_overflow.Size.Width = 30.0!
                gaugeLabel_overflow.Text = ""
                gaugeLabel_overflow.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
                gaugeLabel_overflow.TextColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(0, Byte), Integer))
                '
                GaugeContainer(i1).Labels.Add(gaugeLabel_e)
                GaugeContainer(i1).Labels.Add(gaugeLabel_1)
                GaugeContainer(i1).Labels.Add(gaugeLabel_overflow)
                GaugeContainer(i1).Location = New System.Drawing.Point(310, 72)
                GaugeContainer(i1).Margin = New System.Windows.Forms.Padding(0)
                ' Every gauge gets the same control name. Code reaches them only through the array
                ' index.
                GaugeContainer(i1).Name = "GaugeContainer2"
                '
                numericIndicator_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                numericIndicator_1.BackGradientType = Dundas.Gauges.WinControl.GradientType.None
                numericIndicator_1.BorderWidth = 0
                numericIndicator_1.DecimalColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                ' Two decimals is just the starting value. NewDataGauge replaces it with the
                ' channel's res_ column.
                numericIndicator_1.Decimals = 2
                numericIndicator_1.DigitColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                numericIndicator_1.Digits = 10
                ' Alpha 30 draws the unlit segments as a faint shadow behind the digits.
                numericIndicator_1.LedDimColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
                numericIndicator_1.Location.X = 9.0!
                numericIndicator_1.Location.Y = 30.0!
                numericIndicator_1.Name = "NumericIndicator1"
                numericIndicator_1.Parent = ""
                numericIndicator_1.RefreshRate = 0.0!
                numericIndicator_1.ShowDecimalPoint = True
                numericIndicator_1.ShowLeadingZeros = False
                numericIndicator_1.ShowSign = Dundas.Gauges.WinControl.ShowSign.NegativeOnly
                numericIndicator_1.Size.Height = 70.0!
                numericIndicator_1.Size.Width = 90.0!
                numericIndicator_1.Style = Dundas.Gauges.WinControl.NumericIndicatorStyle.Digital7Segment
                GaugeContainer(i1).NumericIndicators.Add(numericIndicator_1)
                GaugeContainer(i1).RefreshRate = 1.0R
                GaugeContainer(i1).RightToLeft = System.Windows.Forms.RightToLeft.Yes
                GaugeContainer(i1).SelectionBorderColor = System.Drawing.Color.Transparent
                GaugeContainer(i1).Size = New System.Drawing.Size(411, 64)
                '
                stateIndicator_stat.FillColor = System.Drawing.Color.Lime
                stateIndicator_stat.FillGradientEndColor = System.Drawing.Color.Lime
                stateIndicator_stat.Location.X = 1.0!
                stateIndicator_stat.Location.Y = 50.0!
                stateIndicator_stat.Name = "StateIndicator1"
                stateIndicator_stat.Parent = ""
                stateIndicator_stat.Size.Height = 15.0!
                stateIndicator_stat.Size.Width = 10.0!
                '
                state1.FillGradientEndColor = System.Drawing.Color.Red
                state1.Name = "State1"
                '
                state2.FillColor = System.Drawing.Color.Yellow
                state2.FillGradientEndColor = System.Drawing.Color.Yellow
                state2.Name = "State2"
                '
                state3.FillColor = System.Drawing.Color.LightGray
                state3.FillGradientEndColor = System.Drawing.Color.LightGray
                state3.Name = "State3"
                '
                stateIndicator_stat.States.Add(state1)
                stateIndicator_stat.States.Add(state2)
                stateIndicator_stat.States.Add(state3)
                GaugeContainer(i1).StateIndicators.Add(stateIndicator_stat)
                GaugeContainer(i1).TabIndex = 88
                GaugeContainer(i1).Dock = DockStyle.Fill

                ' A new gauge starts in the normal state: the number is shown and the error label
                ' is hidden.
                gaugeLabel_e.Visible = False
                stateIndicator_stat.Visible = False
                'Text
                If field_Text(i2) <> "" Then
                    gaugeLabel_1.Text = (i2 + 1).ToString & " " & field_Text(i2) & " (" & unitMeas(CInt(field_um(i2))) & ")"
                Else
                    gaugeLabel_1.Text = (i2 + 1).ToString & " " & StringaMisura(CInt(field_Type(i2))) & " (" & unitMeas(CInt(field_um(i2))) & ")"
                End If
                ' Gauge i1 goes into row i1, so the order on screen matches the channel order.
                TableLayoutPanel1.Controls.Add(GaugeContainer(i1), 0, i1)
                i1 += 1
            End If
        Next
        ' The panel is added even when there are no gauges.
        Panel_body.Controls.Add(TableLayoutPanel1)
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Only row 0 is read. Column 0 is skipped, and each block of eleven columns after it is taken
    ''' as one channel, starting with its stat_N column. The k-th block updates GaugeContainer(k).
    ''' This assumes the table lists the enabled channels in the same order that
    ''' init_new_gaugeContainer_device used.
    ''' </summary>
    Public Sub NewDataGauge(table As DataTable)
        Try
            If table.Rows.Count > 0 Then
                If table.Columns.Count > 1 Then
                    Dim i As Integer = 0
                    Dim nmb As String = ""
                    ' For 23 columns the loop visits columns 1 and 12, so it updates two gauges.
                    For i3 As Integer = 1 To table.Columns.Count - 1 Step 11
                        ' The channel number comes from the caption. For example, "stat_3" gives
                        ' "3", which builds the names meas_3, e03_3 to e03_6, res_3 and stat_3.
                        nmb = table.Columns(i3).Caption.Replace("stat_", "").Trim
                        Dim x3 As String = "meas_" & nmb
                        Dim x4 As String = ""
                        Dim x5 As String = ""
                        Dim x6 As String = ""
                        Dim x7 As String = ""
                        ' The error columns use a two-digit channel number: 3 becomes "e03_",
                        ' while 12 stays "e12_". CInt throws if the caption is not numeric after
                        ' the prefix is removed.
                        If CInt(nmb) < 10 Then
                            x4 = "e0" & nmb & "_3"
                            x5 = "e0" & nmb & "_4"
                            x6 = "e0" & nmb & "_5"
                            x7 = "e0" & nmb & "_6"
                        Else
                            x4 = "e" & nmb & "_3"
                            x5 = "e" & nmb & "_4"
                            x6 = "e" & nmb & "_5"
                            x7 = "e" & nmb & "_6"
                        End If
                        Dim x8 As String = "res_" & nmb
                        Dim x9 As String = "stat_" & nmb
                        ' The value is shown only when all four error flags are exactly "0". Any
                        ' other text, including an empty DBNull value, sends the gauge to the
                        ' error branch.
                        If table.Rows(0)(x4).ToString = "0" And table.Rows(0)(x5).ToString = "0" And table.Rows(0)(x6).ToString = "0" And table.Rows(0)(x7).ToString = "0" Then
                            GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").Visible = True
                            ' The res_ column sets the number of decimals, and a negative value is
                            ' clamped to 0.
                            If CInt(table.Rows(0)(x8).ToString) < 0 Then
                                GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").Decimals = 0
                            Else
                                GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").Decimals = CInt(table.Rows(0)(x8).ToString)
                            End If
                            ' CDbl reads the text with the current culture's decimal separator.
                            GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").Value = CDbl(table.Rows(0)(x3).ToString)

                            GaugeContainer(i).Labels.Item("LabelERR").Visible = False
                        Else
                            GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").Visible = False

                            GaugeContainer(i).Labels.Item("LabelERR").Visible = True
                            ' The flags are checked in order and each match overwrites the text,
                            ' so ERROR beats OVER, which beats NOT DEF, which beats UNDER. For
                            ' example, e03_3 = 1 and e03_6 = 1 shows ERROR. If no flag is exactly
                            ' "1", the label shows blank.
                            GaugeContainer(i).Labels.Item("LabelERR").Text = ""
                            If table.Rows(0)(x4).ToString = "1" Then
                                GaugeContainer(i).Labels.Item("LabelERR").Text = "UNDER"
                            End If
                            If table.Rows(0)(x5).ToString = "1" Then
                                GaugeContainer(i).Labels.Item("LabelERR").Text = "NOT DEF"
                            End If
                            If table.Rows(0)(x6).ToString = "1" Then
                                GaugeContainer(i).Labels.Item("LabelERR").Text = "OVER"
                            End If
                            If table.Rows(0)(x7).ToString = "1" Then
                                GaugeContainer(i).Labels.Item("LabelERR").Text = "ERROR"
                            End If
                        End If
                        'Overflow
                        GaugeContainer(i).Labels.Item("Label_Overflow").Visible = False
                        ' stat_N of "1" or "2" paints the whole gauge red with a LOW or HIGH tag.
                        ' Any other value puts back the default blue from build time and hides the
                        ' tag.
                        Select Case table.Rows(0)(x9).ToString
                            Case "1"
                                'Low
                                GaugeContainer(i).Labels.Item("Label_Overflow").Text = "LOW"
                                GaugeContainer(i).Labels.Item("Label_Overflow").Visible = True
                                GaugeContainer(i).BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).BackFrame.BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).BackFrame.BackGradientEndColor = System.Drawing.Color.Red
                                GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).Labels.Item("Label_Overflow").BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).Labels.Item("Label").BackColor = System.Drawing.Color.Red
                            Case "2"
                                'High
                                GaugeContainer(i).Labels.Item("Label_Overflow").Text = "HIGH"
                                GaugeContainer(i).Labels.Item("Label_Overflow").Visible = True
                                GaugeContainer(i).BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).BackFrame.BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).BackFrame.BackGradientEndColor = System.Drawing.Color.Red
                                GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).Labels.Item("Label_Overflow").BackColor = System.Drawing.Color.Red
                                GaugeContainer(i).Labels.Item("Label").BackColor = System.Drawing.Color.Red
                            Case Else
                                GaugeContainer(i).Labels.Item("Label_Overflow").Text = ""
                                GaugeContainer(i).Labels.Item("Label_Overflow").Visible = False
                                GaugeContainer(i).BackColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                                GaugeContainer(i).BackFrame.BackColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                                GaugeContainer(i).BackFrame.BackGradientEndColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                                GaugeContainer(i).NumericIndicators.Item("NumericIndicator1").BackColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                                GaugeContainer(i).Labels.Item("Label_Overflow").BackColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                                GaugeContainer(i).Labels.Item("Label").BackColor = System.Drawing.Color.FromArgb(CInt(CType(0, Byte)), CInt(CType(79, Byte)), CInt(CType(159, Byte)))
                        End Select
                        ' i moves forward once per eleven-column block, whether the channel was in
                        ' the normal or the error branch.
                        i += 1
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "PANEL TOP: MENU e FORM RESIZING"

    Private Sub panel_top_MouseDown(sender As Object, e As MouseEventArgs) Handles panel_top.MouseDown, Label_header_1.MouseDown, Label_header_2.MouseDown, Label_header_3.MouseDown, TableLayoutPanel2.MouseDown, TableLayoutPanel3.MouseDown, Lb_flag_1.MouseDown, Lb_flag_2.MouseDown, Panel_body.MouseDown
        ' The handler is shared by the header labels, the header layout panels, the flags and
        ' Panel_body, so pressing any of them drags the form.
        Try
            ReleaseCapture()
            ' 0x112 is WM_SYSCOMMAND. 0xF012 is SC_MOVE combined with the caption hit code, so
            ' Windows runs a normal title-bar drag even though the form has no border.
            SendMessage(Me.Handle, &H112, &HF012, 0)
        Catch ex As EntryPointNotFoundException
            ' no user32 (mono): the press goes on (a right click opens the menu), only the drag is lost
        Catch ex As DllNotFoundException
        End Try
    End Sub

    Private Sub FormDeviceMonitor_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' This fires only for presses on the form's own surface, not on the child controls that
        ' cover it.
        resizing = True
        last = e.Location
    End Sub

    Private Sub FormDeviceMonitor_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        resizing = False
    End Sub

    Private Sub LblResize_MouseDown(sender As Object, e As MouseEventArgs) Handles lblResize.MouseDown
        If e.Button = MouseButtons.Left Then
            ' The label gives up the capture it takes on mouse down, so the message below is
            ' handled by the form window.
            lblResize.Capture = False
            ' 0xA1 is WM_NCLBUTTONDOWN and 17 is HTBOTTOMRIGHT. Sent through DefWndProc, it makes
            ' Windows run a bottom-right corner resize with the left button held.
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(17), IntPtr.Zero)
            DefWndProc(msg)
        End If
    End Sub

    Private Sub DownR_MouseDown(sender As Object, e As MouseEventArgs) Handles DownR.MouseDown
        If e.Button = MouseButtons.Left Then
            lblResize.Capture = False
            ' Same native corner resize as lblResize, started from the DownR control.
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(17), IntPtr.Zero)
            DefWndProc(msg)
        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles Ts_LayoutSetup.Click
        ' The current size and position go into shared fields before the dialog opens. They are
        ' written back afterwards, so the dialog can change them.
        formdevice_width = Me.Width
        formdevice_height = Me.Height
        formdevice_x = Me.Location.X
        formdevice_y = Me.Location.Y
        Dim form As New FormDeviceSizeSetup With {
            .Location = New Point(Cursor.Position.X, Cursor.Position.Y)
        }
        form.Text = Me.Label_header_1.Text
        form.Label_fileName.Text = Me.Label_header_1.Text
        ' The dialog is modal and opens at the mouse cursor. It is disposed explicitly because a
        ' form shown with ShowDialog is not disposed when it closes.
        form.ShowDialog()
        form.Dispose()
        ' If the dialog leaves the fields unchanged, the form keeps its old size and place.
        Me.Width = formdevice_width
        Me.Height = formdevice_height
        Me.Location = New Point(formdevice_x, formdevice_y)
    End Sub
#End Region


End Class
