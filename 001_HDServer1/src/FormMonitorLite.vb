''' <summary>
''' Shows one live measurement on a gauge, replacing the number with an error text when any of the
''' four error inputs is set. It also shows a low or high alarm label chosen from the status code.
''' newData pushes each reading, Load hides both labels beforehand, and the FormClosing handler
''' refuses to close unless chiudiChildForm is True.
''' </summary>
Public Class FormMonitorLite
    Dim From_DateMySQL As String
    Dim To_DateMySQL As String
    Dim From_DateMySQL_double As Double
    Dim To_DateMySQL_double As Double
    Public addr_ED As String
    Public sn_ED As String
    Public ch_Meas_ED As String
    Public type_Meas_ED As String
    Dim nistr As Integer
    Dim Addr_Str_Dec As String

    Private Sub FormMonitor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not chiudiChildForm
    End Sub

    Public Sub newData(
                    stat As Integer,
                    type As Integer,
                    meas As Double,
                    um As Integer,
                    res As Integer,
                    e01 As Integer,
                    e02 As Integer,
                    e03 As Integer,
                    e04 As Integer,
                    e05 As Integer,
                    e06 As Integer)
        Try
            ' The number is shown only when e03, e04, e05 and e06 are all 0; type, um, e01 and e02
            ' are not consulted here.
            If e03 = 0 And
                e04 = 0 And
                e05 = 0 And
                e06 = 0 Then
                gaugeContainer1.NumericIndicators("Indicator4").Visible = True
                ' Visualizzazione su led dek numero di decimali impostati sul canale
                If res < 0 Then
                    gaugeContainer1.NumericIndicators("Indicator4").Decimals = 0
                Else
                    gaugeContainer1.NumericIndicators("Indicator4").Decimals = res
                End If

                gaugeContainer1.NumericIndicators("Indicator4").Value = meas
                gaugeContainer1.Labels("Label_ERR").Visible = False
            Else
                gaugeContainer1.NumericIndicators("Indicator4").Visible = False
                gaugeContainer1.Labels("Label_ERR").Visible = True
                ' The text is cleared first, so an error input set to any nonzero value other than
                ' 1 shows the label with no text.
                gaugeContainer1.Labels("Label_ERR").Text = ""
                ' The checks run in order and each overwrites the previous text, so the last
                ' matching one wins. For example, e03 = 1 together with e05 = 1 displays OVER, and
                ' e06 = 1 always displays ERROR.
                If e03 = 1 Then
                    gaugeContainer1.Labels("Label_ERR").Text = "UNDER"
                End If
                If e04 = 1 Then
                    gaugeContainer1.Labels("Label_ERR").Text = "NOT DEF"
                End If
                If e05 = 1 Then
                    gaugeContainer1.Labels("Label_ERR").Text = "OVER"
                End If
                If e06 = 1 Then
                    gaugeContainer1.Labels("Label_ERR").Text = "ERROR"
                End If
            End If

            ' Visualizza eventuali overflow
            gaugeContainer1.Labels("Label_Overflow").Visible = False

            ' stat 1 and 2 select the alarm text; every other value, including 0, leaves the label
            ' hidden.
            Select Case stat
                Case 1
                    gaugeContainer1.Labels("Label_Overflow").Text = "LOW ALARM"
                    gaugeContainer1.Labels("Label_Overflow").Visible = True
                Case 2
                    gaugeContainer1.Labels("Label_Overflow").Text = "HIGH ALARM"
                    gaugeContainer1.Labels("Label_Overflow").Visible = True
                Case Else
                    gaugeContainer1.Labels("Label_Overflow").Text = ""
                    gaugeContainer1.Labels("Label_Overflow").Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both labels start hidden, so nothing but the gauge shows until the first newData call.
    ''' </summary>
    Private Sub FormMonitor_Load(sender As Object, e As EventArgs) Handles Me.Load
        gaugeContainer1.Labels("Label_Overflow").Visible = False
        gaugeContainer1.Labels("Label_ERR").Visible = False
    End Sub
End Class
