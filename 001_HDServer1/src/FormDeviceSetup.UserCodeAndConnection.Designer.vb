Partial Class FormDeviceSetup
	Inherits System.Windows.Forms.Form
	
	Friend WithEvents LabelR_10 As System.Windows.Forms.Label
	Friend WithEvents LabelR_11 As System.Windows.Forms.Label
	Friend WithEvents LabelR_12 As System.Windows.Forms.Label
    Public WithEvents TextBox8B_01 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_02 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_03 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_04 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_05 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_06 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_07 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_08 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_09 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_10 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_11 As System.Windows.Forms.TextBox
    Public WithEvents TextBox8B_12 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Label51 As System.Windows.Forms.Label
	Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
	Friend WithEvents Label8B As System.Windows.Forms.Label
    Public WithEvents TimerImpostaED As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents PictureBox3B_2 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox_SerCmd As System.Windows.Forms.ListBox
    Friend WithEvents Button_Reload As System.Windows.Forms.Button
    Friend WithEvents m_hexEditReceive As System.Windows.Forms.TextBox
    Friend WithEvents Command2 As Label
    Public WithEvents PictureBox_ON_line As PictureBox
    Public WithEvents PictureBox_OFF_line As PictureBox
	Public WithEvents PictureBox8B_12 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_11 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_10 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_09 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_08 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_07 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_06 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_05 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_04 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_03 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_02 As System.Windows.Forms.PictureBox
	Public WithEvents PictureBox8B_01 As System.Windows.Forms.PictureBox
    Friend WithEvents Command1 As Label
End Class
