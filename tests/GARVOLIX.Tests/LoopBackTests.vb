Public Class LoopBackTests
    Private Function OpenView(ByVal port As String) As RangeTest
        Dim window As Main = StartMain()
        UsePort(window, port)
        window.ToolStripMenuItem1.PerformClick()
        Return window.MdiChildren.OfType(Of RangeTest)().Single()
    End Function

    Private Function Counts(ByVal view As RangeTest) As String
        Return view.SentLabel.Text & ", " & view.ReceivedLabel.Text & ", " & view.ErrorsLabel.Text
    End Function

    <Fact>
    Public Sub EchoedPacketsAreReceivedAndTheRunStopsAtTheSetNumber()
        Run(Sub()
                Stop_At = True
                Stop_At_No = 5
                Dim view As RangeTest = OpenView(ModemPort)
                view.StartButton.PerformClick()
                Assert.False(view.StartButton.Enabled)
                Assert.True(WaitFor(Function() view.StartButton.Enabled))
                Assert.Equal("Sent : 5, Received : 5, Errors : 0", Counts(view))
                Assert.False(view.SerialPort1.IsOpen)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASilentPortStopsTheRunAtTheFirstErrorWhenAsked()
        Run(Sub()
                Stop_At = False
                Stop_On_Error = True
                Packet_Timeout = 200
                Try
                    Dim view As RangeTest = OpenView(SilentPort)
                    view.StartButton.PerformClick()
                    Assert.True(WaitFor(Function() view.StartButton.Enabled))
                    Assert.Equal("Sent : 1, Received : 0, Errors : 1", Counts(view))
                Finally
                    Stop_On_Error = False
                    Packet_Timeout = 1000
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearingASettingInTheDialogClearsItInModule1()
        Run(Sub()
                Stop_At = True
                Stop_On_Error = True
                Packet_Delay = True
                Dim view As RangeTest = OpenView(ModemPort)
                ' The view shows the dialog modally; a timer inside its loop answers it.
                Dim answer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler answer.Tick, Sub()
                                            If Settings_Form Is Nothing OrElse Not Settings_Form.Visible Then Exit Sub
                                            answer.Stop()
                                            Settings_Form.StopAtCheck.Checked = False
                                            Settings_Form.StopOnErrorCheck.Checked = False
                                            Settings_Form.PacketDelayCheck.Checked = False
                                            Settings_Form.OKButton.PerformClick()
                                        End Sub
                answer.Start()
                view.SettingsButton.PerformClick()
                Assert.Equal(New Boolean() {False, False, False}, New Boolean() {Stop_At, Stop_On_Error, Packet_Delay})
            End Sub)
    End Sub
End Class
