' Lets the user edit four shared device-form settings (width, height, X and Y) through numeric
' boxes. The constructor copies the globals into the boxes and sets localized captions. Apply
' copies the boxes back to the globals and closes, while Exit closes without writing. The fg_load
' flag stays true from construction until Load, so the value-change handlers ignore the initial
' assignments. Pressing the mouse on Label_fileName drags the whole window.
Imports System.Runtime.InteropServices


Public Class FormDeviceSizeSetup
    Private resizing As Boolean = False
    Private last As New Point(0, 0)
    ''' <summary>
    ''' True until the Load event, so the ValueChanged handlers return early while New assigns
    ''' values in code rather than the user changing them.
    ''' </summary>
    Dim fg_load As Boolean = True

    Private Sub Bt_exit_Click(sender As Object, e As EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Width.ValueChanged
        If fg_load Then Exit Sub

    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Height.ValueChanged
        If fg_load Then Exit Sub

    End Sub

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        fg_load = True
        ' Setting Value raises ValueChanged, which fg_load suppresses here. It throws
        ' ArgumentOutOfRangeException if the global lies outside the control's Minimum–Maximum
        ' range.
        NumericUpDown_Width.Value = formdevice_width
        NumericUpDown_Height.Value = formdevice_height
        NumericUpDown_X.Value = formdevice_x
        NumericUpDown_Y.Value = formdevice_y

        Label_w.Text = StringaTesto(3957)
        Label_H.Text = StringaTesto(3958)
        Label_X.Text = StringaTesto(3959)
        Label_Y.Text = StringaTesto(3960)
        Bt_apply.Text = StringaTesto(73)
        Bt_exit.Text = StringaTesto(3764)

    End Sub

    Private Sub FormDeviceSizeSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fg_load = False
    End Sub

    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles Bt_apply.Click
        ' Only this handler writes the globals, so closing through Exit or the window leaves them
        ' unchanged.
        formdevice_width = NumericUpDown_Width.Value
        formdevice_height = NumericUpDown_Height.Value
        formdevice_x = NumericUpDown_X.Value
        formdevice_y = NumericUpDown_Y.Value
        Me.Close()
    End Sub

    'Drag form

    Private Sub FormDeviceMonitor_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        resizing = True
        last = e.Location
    End Sub

    Private Sub FormDeviceMonitor_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        resizing = False
    End Sub

    <DllImport("user32.DLL", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.DLL", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
    End Sub

    Private Sub Label_fileName_MouseDown(sender As Object, e As MouseEventArgs) Handles Label_fileName.MouseDown
        Try
            ReleaseCapture()
            ' &H112 is WM_SYSCOMMAND and &HF012 is SC_MOVE combined with the caption hit code.
            ' After the mouse capture is released, Windows runs its own move loop as if the title
            ' bar were grabbed.
            SendMessage(Handle, &H112, &HF012, 0)
        Catch ex As EntryPointNotFoundException
            ' no user32 (mono): only the drag is lost
        Catch ex As DllNotFoundException
        End Try

    End Sub
End Class
