Public Class RangeTest
    Dim Sent, Received, Errors As Integer

    ''' <summary>
    ''' Opens the port chosen in PC Settings and sends a packet on each tick of TestTimer, every
    ''' SleepTime ms while Packet_Delay is on.
    ''' </summary>
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        Try
            Apply_PortSettings(SerialPort1)
            SerialPort1.ReadTimeout = Packet_Timeout
            SerialPort1.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Loop Back Test")
            Exit Sub
        End Try
        Sent = 0
        Received = 0
        Errors = 0
        Show_Counts()
        TestTimer.Interval = If(Packet_Delay AndAlso SleepTime > 0, SleepTime, 1)
        TestTimer.Enabled = True
        StartButton.Enabled = False
        StopButton.Enabled = True
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        Stop_Test()
    End Sub

    Private Sub Stop_Test()
        TestTimer.Enabled = False
        SerialPort1.Close()
        StartButton.Enabled = True
        StopButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Sends one numbered packet and waits up to Packet_Timeout ms for it to come back: the same
    ''' packet counts as received, anything else or nothing as an error. The run stops after
    ''' Stop_At_No packets while Stop_At is on, and at the first error while Stop_On_Error is on.
    ''' </summary>
    Private Sub TestTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestTimer.Tick
        Dim packet As String = "LOOP BACK TEST PACKET " & (Sent + 1).ToString("00000")
        Try
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(packet & vbCr)
            Sent += 1
            If SerialPort1.ReadTo(vbCr) = packet Then Received += 1 Else Errors += 1
        Catch ex As Exception
            Errors += 1
        End Try
        Show_Counts()
        If (Stop_At AndAlso Sent >= Stop_At_No) OrElse (Stop_On_Error AndAlso Errors > 0) Then Stop_Test()
    End Sub

    Private Sub Show_Counts()
        SentLabel.Text = "Sent : " & Sent
        ReceivedLabel.Text = "Received : " & Received
        ErrorsLabel.Text = "Errors : " & Errors
    End Sub

    Private Sub SettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsButton.Click
        Using dialog As New Settings
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub RangeTest_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Stop_Test()
    End Sub
End Class
