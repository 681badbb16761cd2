Imports System.Reflection

Public Class PCSettingsTests
    ' Mono never raises DataReceived: the tests call the scan's handler once the reply waits.
    Private ReadOnly Received As MethodInfo = GetType(frmautobaud).GetMethod("sp_DataReceived", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>
    ''' Chooses the port in PC Settings and opens the scan dialog from there, as a user does.
    ''' </summary>
    Private Function StartScan(ByVal window As Main, ByVal port As String) As frmautobaud
        UsePort(window, port)
        pcsetti.ScanButton.PerformClick()
        Return Global.GARVOLIX.My.MyProject.Forms.frmautobaud
    End Function

    <Fact>
    Public Sub ChoicesGoToModule1AndTheStatusBar()
        Run(Sub()
                Dim window As Main = StartMain()
                Assert.Contains(ModemPort, pcsetti.Comport.Items.Cast(Of String)())
                pcsetti.Comport.SelectedItem = ModemPort
                pcsetti.BaudRate.SelectedItem = "19200"
                pcsetti.DataBits.SelectedItem = "7"
                pcsetti.Parity.SelectedItem = "Even"
                pcsetti.StopBits.SelectedItem = "2"
                pcsetti.FlowControl.SelectedItem = "None"
                Assert.Equal(New String() {ModemPort, "19200", "7", "Even", "2", "None"}, New String() {myVar_comport, myVar_baudrate, myVar_databits, myVar_parity, myVar_stopbits, myVar_flowcontrol})
                Assert.Equal("   19200", window.ToolLabelBaudRate.Text)
                Assert.Equal("7, Even, 2, None", window.ToolLabelOther.Text)
                pcsetti.TCPRadio.Checked = True
                pcsetti.IPAddress.Text = "127.0.0.1"
                pcsetti.PortNumber.Text = "4001"
                Assert.Equal("TCP/IP", Port_Type)
                Assert.Equal("127.0.0.1", IP_Address)
                Assert.Equal(4001, Port_Number)
                pcsetti.SerialRadio.Checked = True
                Assert.Equal("Serial", Port_Type)
            End Sub)
    End Sub

    <Fact>
    Public Sub StatusBarDropDownsListPortsAndRatesAndChooseInTheView()
        Run(Sub()
                Dim window As Main = StartMain()
                Assert.Contains(ModemPort, window.ToolStripDropDownButton1.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                Dim rates As ToolStripItem() = window.ToolStripDropDownButton2.DropDownItems.Cast(Of ToolStripItem)().ToArray()
                Assert.Equal(pcsetti.BaudRate.Items.Cast(Of String)(), rates.Select(Function(i) i.Text))
                rates.First(Function(i) i.Text = "38400").PerformClick()
                Assert.Equal("38400", pcsetti.BaudRate.Text)
                Assert.Equal("   38400", window.ToolLabelBaudRate.Text)
                window.ToolStripDropDownButton1.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = ModemPort).PerformClick()
                Assert.Equal(ModemPort, pcsetti.Comport.Text)
                Assert.Equal(ModemPort, myVar_comport)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScanOnASilentPortStepsThroughEveryRateAndFails()
        Run(Sub()
                Dim window As Main = StartMain()
                Dim scan As frmautobaud = StartScan(window, SilentPort)
                Assert.False(window.MenuStrip1.Enabled)
                Dim seen As New List(Of String)
                Assert.True(WaitFor(Function()
                                        If Not seen.Contains(scan.lblsts.Text) Then seen.Add(scan.lblsts.Text)
                                        Return scan.lblsts.Text = "Auto Scan Failed"
                                    End Function, 20000))
                Assert.Equal(New String() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"},
                             seen.Where(Function(s) s.StartsWith("Scanning - ")).Select(Function(s) s.Substring(11)))
                scan.Button2.PerformClick()
                Assert.True(window.MenuStrip1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ScanOnTheModemFindsItsRate()
        Run(Sub()
                Dim window As Main = StartMain()
                Dim scan As frmautobaud = StartScan(window, ModemPort)
                ' The handler runs on a thread of its own, as SerialPort raises it, with
                ' cross-thread calls checked.
                Control.CheckForIllegalCrossThreadCalls = True
                Try
                    For Each reply As String In New String() {"OK", "EXIT"}
                        Assert.True(WaitFor(Function() scan.sp.BytesToRead >= reply.Length + 1), reply)
                        Dim failure As Exception = Nothing
                        Dim handler As New Thread(Sub()
                                                      Try
                                                          Received.Invoke(scan, New Object() {scan.sp, Nothing})
                                                      Catch ex As Exception
                                                          failure = ex.InnerException
                                                      End Try
                                                  End Sub) With {.IsBackground = True}
                        handler.Start()
                        Assert.True(WaitFor(Function() Not handler.IsAlive), reply)
                        Assert.Null(failure)
                    Next
                    Assert.True(WaitFor(Function() window.ToolLabelBaudRate.Text = "   1200"))
                Finally
                    Control.CheckForIllegalCrossThreadCalls = False
                End Try
                Assert.Equal("Scan Sucessfull at 1200", scan.lblsts.Text)
                Assert.Equal("Scan", scan.btnscan.Text)
                Assert.Equal("1200", pcsetti.BaudRate.Text)
                Assert.Equal("1200", myVar_baudrate)
                scan.Button2.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ScanMovesOnWhenNoEXITFollowsTheOK()
        Run(Sub()
                Dim window As Main = StartMain()
                Dim scan As frmautobaud = StartScan(window, ModemPort)
                Assert.True(WaitFor(Function() scan.sp.BytesToRead >= 3))
                Received.Invoke(scan, New Object() {scan.sp, Nothing})
                ' The modem's EXIT is never handled: the scan goes on through the other rates.
                Assert.True(WaitFor(Function() scan.lblsts.Text = "Auto Scan Failed", 20000))
                ' Their "+++" left the stand-in in command mode: a CR ends the "+" it holds, and ATGEX
                ' returns it to data mode.
                Dim reply As String = ""
                scan.sp.Write(vbCr & "ATGEX" & vbCr)
                Assert.True(WaitFor(Function()
                                        If scan.sp.BytesToRead > 0 Then reply &= scan.sp.ReadExisting()
                                        Return reply.Contains("ERROR" & vbCr & "EXIT" & vbCr)
                                    End Function))
                scan.Button2.PerformClick()
            End Sub)
    End Sub
End Class
