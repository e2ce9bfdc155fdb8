''' <summary>
''' Lets the user move the window by dragging Panel_top instead of the title bar.
''' </summary>
Public Class FormNewStyle

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        Application.Exit()
    End Sub

    Private Declare Sub ReleaseCapture Lib "user32.DLL" ()
    Private Declare Sub SendMessage Lib "user32.DLL" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)

    Private Sub Panel_top_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_top.MouseDown
        ReleaseCapture()
        ' The mouse capture is released, then a WM_SYSCOMMAND move request is sent, so Windows
        ' runs its own window-drag loop.
        SendMessage(Me.Handle, &H112&, &HF012&, 0)
    End Sub

End Class
