Public Class ModemConfigurationTests
    Private Function OpenView(ByVal window As Main, ByVal port As String) As MODEMCONFIGURATION
        UsePort(window, port)
        window.DefaultToolStripMenuItem.PerformClick()
        Assert.Equal("Modem Configuration", ModemConfig.Text)
        Return ModemConfig
    End Function

    Private Function Values(ByVal view As MODEMCONFIGURATION) As String()
        Return view.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub ReadFillsTheModemsFactoryValues()
        Run(Sub()
                Dim window As Main = StartMain()
                Dim view As MODEMCONFIGURATION = OpenView(window, ModemPort)
                Assert.True(window.ToolStripProgressBar1.Visible)
                view.ReadButton.PerformClick()
                Assert.Equal(New String() {"1", "12", "100", "20", "9600"}, Values(view))
                Assert.Equal(window.ToolStripProgressBar1.Maximum, window.ToolStripProgressBar1.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub WrittenValuesAreReadBack()
        Run(Sub()
                Dim view As MODEMCONFIGURATION = OpenView(StartMain(), ModemPort)
                view.ReadButton.PerformClick()
                Dim channel As DataGridViewCell = view.DataGridView1.Rows(1).Cells(1)
                Try
                    channel.Value = "7"
                    view.WriteButton.PerformClick()
                    channel.Value = ""
                    view.ReadButton.PerformClick()
                    Assert.Equal("7", channel.Value)
                Finally
                    channel.Value = "12"
                    view.WriteButton.PerformClick()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedMTMFileLoadsBack()
        Run(Sub()
                Dim view As MODEMCONFIGURATION = OpenView(StartMain(), ModemPort)
                Dim file As String = Path.GetTempFileName()
                For i As Integer = 0 To view.DataGridView1.Rows.Count - 1
                    view.DataGridView1.Rows(i).Cells(1).Value = "v" & i
                Next
                Dim saved As String() = Values(view)
                view.Save_MTM(file)
                For Each row As DataGridViewRow In view.DataGridView1.Rows
                    row.Cells(1).Value = ""
                Next
                view.Load_MTM(file)
                Assert.Equal(saved, Values(view))
            End Sub)
    End Sub

    <Fact>
    Public Sub SilentModemLeavesTheValuesAndWarnsOnlyWhenAsked()
        Run(Sub()
                Dim window As Main = StartMain()
                Dim view As MODEMCONFIGURATION = OpenView(window, SilentPort)
                Assert.True(window.PrToolStripMenuItem.Checked)
                Assert.True(ShowWarnings)
                window.PrToolStripMenuItem.PerformClick()
                Try
                    Assert.False(ShowWarnings)
                    view.DataGridView1.Rows(0).Cells(1).Value = "kept"
                    view.ReadButton.PerformClick()
                    Assert.Equal("kept", view.DataGridView1.Rows(0).Cells(1).Value)
                Finally
                    ShowWarnings = True
                End Try
            End Sub)
    End Sub
End Class
