Imports System.Net
Imports System.Net.Sockets

Public Class TerminalTests
    <Fact>
    Public Sub SerialRoundTripShowsTextAndHex()
        Run(Sub()
                Dim window As Main = StartMain()
                UsePort(window, ModemPort)
                window.DefaultToolStripMenuItem1.PerformClick()
                Dim term As TERMINAL = Terminal_Form
                Assert.Equal("Terminal", term.Text)
                term.Button1.PerformClick()
                Assert.Equal("Close Port", term.Button1.Text)
                TypeKeys(term.RichTextBox1, "AT")
                Assert.True(WaitFor(Function() term.RichTextBox2.Text.Contains("41 54")))
                Assert.Contains("AT", term.RichTextBox1.Text)
                Assert.Equal("Rx : 2 Bytes", term.ToolStripStatusLabel4.Text)
                term.Button1.PerformClick()
                Assert.Equal("Open Port", term.Button1.Text)
                Assert.False(term.SerialPort1.IsOpen)
            End Sub)
    End Sub

    <Fact>
    Public Sub TcpRoundTripShowsTextHexCountAndLog()
        Run(Sub()
                Dim listener As New TcpListener(IPAddress.Loopback, 0)
                listener.Start()
                Dim log As String = Path.GetTempFileName()
                Try
                    Dim window As Main = StartMain()
                    pcsetti.TCPRadio.Checked = True
                    pcsetti.IPAddress.Text = "127.0.0.1"
                    pcsetti.PortNumber.Text = CType(listener.LocalEndpoint, IPEndPoint).Port
                    window.DefaultToolStripMenuItem1.PerformClick()
                    Dim term As TERMINAL = Terminal_Form
                    myVar_logFname = log
                    FileLogging = True
                    term.Button1.PerformClick()
                    Dim peer As TcpClient = listener.AcceptTcpClient()
                    Assert.True(WaitFor(Function() term.Button1.Text = "Close Port"))
                    Assert.StartsWith("Connected", term.TCPIPLabel.Text)
                    peer.GetStream().Write(New Byte() {72, 105, 13, 10}, 0, 4)
                    Assert.True(WaitFor(Function() term.ToolStripStatusLabel4.Text = "Rx : 4 Bytes"))
                    Assert.Contains("Hi", term.RichTextBox1.Text)
                    Assert.Contains("48 69 0D", term.RichTextBox2.Text)
                    Assert.Contains("Hi", File.ReadAllText(log))
                    TypeKeys(term.RichTextBox1, "x")
                    Assert.Equal(AscW("x"c), peer.GetStream().ReadByte())
                    term.Button1.PerformClick()
                    Assert.True(WaitFor(Function() term.Button1.Text = "Open Port"))
                    Assert.Equal("Disconnected", term.TCPIPLabel.Text)
                Finally
                    FileLogging = False
                    Port_Type = "Serial"
                    listener.Stop()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RefusedConnectionRaisesTcpConnectedWithStatusFalse()
        Run(Sub()
                Dim probe As New TcpListener(IPAddress.Loopback, 0)
                probe.Start()
                Port_Number = CType(probe.LocalEndpoint, IPEndPoint).Port
                probe.Stop()
                IP_Address = "127.0.0.1"
                ShownMessage = True
                Dim link As New tcpip
                Dim raised As Boolean = False
                AddHandler link.Tcp_Connected, Sub() raised = True
                link.Open_TCPIP("Connect")
                Assert.True(WaitFor(Function() raised))
                Assert.False(link.ConnectionStatus)
            End Sub)
    End Sub
End Class
