Imports System.Reflection

Public Class PCSettingsTests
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
                UsePort(window, SilentPort)
                pcsetti.ScanButton.PerformClick()
                Dim scan As frmautobaud = Global.GARVOLIX.My.MyProject.Forms.frmautobaud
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
                UsePort(window, ModemPort)
                pcsetti.ScanButton.PerformClick()
                Dim scan As frmautobaud = Global.GARVOLIX.My.MyProject.Forms.frmautobaud
                ' Mono never raises DataReceived: the handler is called once the reply waits.
                Dim received As MethodInfo = GetType(frmautobaud).GetMethod("sp_DataReceived", BindingFlags.NonPublic Or BindingFlags.Instance)
                For Each reply As String In New String() {"OK", "EXIT"}
                    Assert.True(WaitFor(Function() scan.sp.BytesToRead >= reply.Length + 1), reply)
                    received.Invoke(scan, New Object() {scan.sp, Nothing})
                Next
                Assert.Equal("Scan Sucessfull at 1200", scan.lblsts.Text)
                Assert.True(WaitFor(Function() window.ToolLabelBaudRate.Text = "   1200"))
                Assert.Equal("1200", pcsetti.BaudRate.Text)
                Assert.Equal("1200", myVar_baudrate)
                scan.Button2.PerformClick()
            End Sub)
    End Sub
End Class
