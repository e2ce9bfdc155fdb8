''' <summary>
''' Asks the user for a new name, checks it for forbidden characters, and stores it in
''' newNameGraphMonitor when it passes. The constructor's argument picks which prompt the label
''' shows. Bt_add also serves as the unsaved-edit flag: typing after load enables it, a successful
''' save disables it before closing, and FormClosing asks for confirmation only while it is still
''' enabled. fg_load keeps the initial text setup from counting as an edit.
''' </summary>
Public Class FormNewName
    Private type As Int32 = 0
    Private fg_load As Boolean = True


    Public Sub New(ByVal n As Int32)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        type = n
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        Bt_add.Enabled = False
        ' fg_load is still True at this point, so if this assignment raises TextChanged, that
        ' handler returns without enabling Bt_add.
        Me.TextBox_new_name.Text = ""
    End Sub

    Private Sub FormNewName_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only Yes lets the close go on; No, Cancel (the default button) or dismissing the box
        ' keeps the form open.
        If Bt_add.Enabled Then
            Dim dr As DialogResult = MessageBox.Show(Dizionario.StringaTesto(3938), "HDServer1", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)

            If dr = DialogResult.Yes Then
            Else
                e.Cancel = True

            End If
        End If
    End Sub

    Private Sub FormNewName_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        fg_load = True
        Me.Text = "HDServer1"

        'CARICO TESTI
        Bt_add.Text = Dizionario.StringaTesto(3793)
        Bt_exit.Text = Dizionario.StringaTesto(3764)

        ' A value other than 0 or 1 leaves the label text as it was.
        Select Case type
            Case 0
                Label_new_name.Text = Dizionario.StringaTesto(3936)
            Case 1
                Label_new_name.Text = Dizionario.StringaTesto(3937)
        End Select

        fg_load = False
    End Sub

    Private Sub Bt_add_Click(sender As System.Object, e As System.EventArgs) Handles Bt_add.Click
        If saveNewName() Then
            ' Disabling the button first keeps FormClosing from asking for confirmation on a name
            ' that was just saved.
            Bt_add.Enabled = False
            Me.Close()
        End If

        
    End Sub
    ''' <summary>
    ''' Pressing Enter in the text box saves and closes in the same way as Bt_add.
    ''' </summary>
    Private Sub TextBox_dashboard_fileName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_new_name.KeyDown
        If e.KeyCode = Keys.Enter Then
            If saveNewName() Then
                Bt_add.Enabled = False
                Me.Close()
            End If


        End If
    End Sub

    Private Sub Bt_exit_Click(sender As System.Object, e As System.EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On invalid input it shows an error and returns False, leaving newNameGraphMonitor unchanged
    ''' and the form open.
    ''' </summary>
    Public Function saveNewName() As Boolean
        If Not verificaFileName(Me.TextBox_new_name.Text) Then
            MessageBox.Show(Dizionario.StringaTesto(3861), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End If
        newNameGraphMonitor = Me.TextBox_new_name.Text
        Return True
    End Function
    Private Sub TextBox_new_name_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_new_name.TextChanged
        If fg_load Then Exit Sub
        Bt_add.Enabled = True
    End Sub

    ''' <summary>
    ''' Rejects the empty string and any text that contains one of the listed characters. For
    ''' example, "a/b" fails at the '/' check, while "report 1" passes. Spaces are not checked, so a
    ''' name made only of spaces passes.
    ''' </summary>
    Private Function verificaFileName(ByVal str As String) As Boolean

        If str = "" Then Return False
        If str.Contains("~") Then Return False
        If str.Contains("#") Then Return False
        If str.Contains("%") Then Return False
        If str.Contains("&") Then Return False
        If str.Contains("*") Then Return False
        If str.Contains("{") Then Return False
        If str.Contains("}") Then Return False
        If str.Contains("\") Then Return False
        If str.Contains(":") Then Return False
        If str.Contains("<") Then Return False
        If str.Contains(">") Then Return False
        If str.Contains("?") Then Return False
        If str.Contains("/") Then Return False
        If str.Contains("+") Then Return False
        If str.Contains("|") Then Return False
        If str.Contains("""") Then Return False
        Return True
    End Function


End Class
