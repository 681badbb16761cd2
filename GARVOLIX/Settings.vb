Public Class Settings
    ''' <summary>
    ''' Registers the dialog as Settings_Form and shows the loop-back settings Module1 holds.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Settings_Form = Me
        StopAtCheck.Checked = myVar_StopAt
        StopAtNumber.Value = Stop_At_No
        StopOnErrorCheck.Checked = myVar_StopOnError
        PacketDelayCheck.Checked = myVar_PacketDelay
        DelayNumber.Value = SleepTime
        TimeoutNumber.Value = Packet_Timeout
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        myVar_StopAt = StopAtCheck.Checked
        Stop_At_No = StopAtNumber.Value
        myVar_StopOnError = StopOnErrorCheck.Checked
        myVar_PacketDelay = PacketDelayCheck.Checked
        SleepTime = DelayNumber.Value
        Packet_Timeout = TimeoutNumber.Value
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
