Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Drives the Terminal window end to end, over a serial port and over TCP. The tests share
''' program-wide globals, so each TCP test restores Port_Type in its Finally block.
''' </summary>
Public Class TerminalTests
    ''' <summary>
    ''' Opens the Terminal with PC Settings' TCP/IP port type aimed at the listener.
    ''' </summary>
    Private Function OpenTcpTerminal(ByVal listener As TcpListener) As TERMINAL
        ' StartMain discards the previous default Main instance, so every test starts from a
        ' freshly shown window.
        Dim window As Main = StartMain()
        pcsetti.TCPRadio.Checked = True
        pcsetti.IPAddress.Text = "127.0.0.1"
        ' The listener was bound to port 0, so its local endpoint reports the port the system
        ' actually chose.
        pcsetti.PortNumber.Text = CType(listener.LocalEndpoint, IPEndPoint).Port
        window.DefaultToolStripMenuItem1.PerformClick()
        ' The menu click shows the default TERMINAL instance, which is the form the tests then
        ' drive.
        Return Terminal_Form
    End Function

    <Fact>
    Public Sub SerialRoundTripShowsTextAndHex()
        ' Run executes the body on the single STA runner thread that owns the forms, and rethrows
        ' any failure on the test's own thread.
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
                ' Port 0 asks the system for any free loopback port.
                Dim listener As New TcpListener(IPAddress.Loopback, 0)
                listener.Start()
                Dim log As String = Path.GetTempFileName()
                Try
                    Dim term As TERMINAL = OpenTcpTerminal(listener)
                    Dim shownOn As Thread = Nothing
                    ' Records which thread updates the hex pane. The later Assert.Same requires
                    ' that thread to be the runner thread, so received data must reach the
                    ' controls on the UI thread.
                    AddHandler term.RichTextBox2.TextChanged, Sub() shownOn = Thread.CurrentThread
                    myVar_logFname = log
                    FileLogging = True
                    term.Button1.PerformClick()
                    ' Blocks the runner thread until the terminal's connection attempt reaches the
                    ' listener.
                    Dim peer As TcpClient = listener.AcceptTcpClient()
                    ' The host speaks as soon as the connection is made.
                    peer.GetStream().Write(New Byte() {72, 105, 252, 33, 13, 10}, 0, 6)
                    ' WaitFor pumps messages, which lets the connection and receive work posted to
                    ' the UI thread run.
                    Assert.True(WaitFor(Function() term.Button1.Text = "Close Port"))
                    Assert.StartsWith("Connected", term.TCPIPLabel.Text)
                    Assert.True(WaitFor(Function() term.ToolStripStatusLabel4.Text = "Rx : 6 Bytes"))
                    Assert.Contains("Hi.!", term.RichTextBox1.Text)
                    Assert.Contains("48 69 FC 21 0D", term.RichTextBox2.Text)
                    Assert.Same(Thread.CurrentThread, shownOn)
                    Assert.Contains("Hi.!", File.ReadAllText(log))
                    ' A quick run of small chunks shows each byte once and in order.
                    Dim burst As String = ""
                    For i As Integer = 100 To 199
                        peer.GetStream().Write(System.Text.Encoding.ASCII.GetBytes(i & ";"), 0, 4)
                        burst &= i & ";"
                        Thread.Sleep(1)
                    Next
                    ' The expected count is 406: 6 bytes from the greeting plus 100 chunks of four
                    ' bytes each. Each chunk is three digits and a semicolon, for values 100
                    ' through 199. The current label text is reported if the wait fails.
                    Assert.True(WaitFor(Function() term.ToolStripStatusLabel4.Text = "Rx : 406 Bytes"), term.ToolStripStatusLabel4.Text)
                    ' EndsWith fails if any chunk was dropped, repeated or reordered at the end of
                    ' the text pane.
                    Assert.EndsWith(burst, term.RichTextBox1.Text)
                    TypeKeys(term.RichTextBox1, "x")
                    ' ReadByte blocks until the typed key has been sent to the peer.
                    Assert.Equal(AscW("x"c), peer.GetStream().ReadByte())
                    term.Button1.PerformClick()
                    Assert.True(WaitFor(Function() term.Button1.Text = "Open Port"))
                    Assert.Equal("Disconnected", term.TCPIPLabel.Text)
                Finally
                    ' These globals outlive the test, because Run only resets Main. Without this,
                    ' later tests would start in TCP mode or with logging still on.
                    FileLogging = False
                    Port_Type = "Serial"
                    listener.Stop()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ARemoteCloseOrResetShowsDisconnected()
        Run(Sub()
                Dim listener As New TcpListener(IPAddress.Loopback, 0)
                listener.Start()
                Try
                    Dim term As TERMINAL = OpenTcpTerminal(listener)
                    ' The same terminal is reopened twice: first the peer closes normally, then it
                    ' resets the connection.
                    For Each reset As Boolean In New Boolean() {False, True}
                        term.Button1.PerformClick()
                        Dim peer As TcpClient = listener.AcceptTcpClient()
                        Assert.True(WaitFor(Function() term.Button1.Text = "Close Port"))
                        ' A zero-timeout linger makes Close abort the connection with a reset
                        ' instead of a normal shutdown.
                        If reset Then peer.Client.LingerState = New LingerOption(True, 0)
                        peer.Client.Close()
                        Assert.True(WaitFor(Function() term.Button1.Text = "Open Port"), If(reset, "reset", "close"))
                        Assert.Equal("Disconnected", term.TCPIPLabel.Text)
                    Next
                Finally
                    Port_Type = "Serial"
                    listener.Stop()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RefusedConnectionRaisesTcpConnectedWithStatusFalse()
        Run(Sub()
                ' Starting and then stopping a probe listener yields a loopback port where nothing
                ' listens, so the connection attempt is refused.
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
                ' Tcp_Connected is expected even when the connection fails, with ConnectionStatus
                ' left False.
                Assert.True(WaitFor(Function() raised))
                Assert.False(link.ConnectionStatus)
            End Sub)
    End Sub
End Class
