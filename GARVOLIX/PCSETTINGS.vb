Public Class PCSETTINGS
    ''' <summary>
    ''' True while Load puts Module1's settings into the controls, so that their change events do not
    ''' write half-restored values back.
    ''' </summary>
    Dim Loading As Boolean = True

    ''' <summary>
    ''' Registers the view in Module1, lists the ports and fills the status-bar drop-downs, then shows
    ''' the settings Module1 holds, or 8, None, 1, None. No rate is chosen until the user picks one,
    ''' so the status-bar labels stay empty until then.
    ''' </summary>
    Private Sub PCSETTINGS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pcsetti = Me
        Comport.Items.AddRange(SerialPort.GetPortNames())
        ' Main's drop-down handlers match the clicked item's text against these lists.
        Main.ToolStripDropDownButton1.DropDownItems.Clear()
        For Each port As String In Comport.Items
            Main.ToolStripDropDownButton1.DropDownItems.Add(New ToolStripMenuItem(port))
        Next
        Main.ToolStripDropDownButton2.DropDownItems.Clear()
        For Each rate As String In BaudRate.Items
            Main.ToolStripDropDownButton2.DropDownItems.Add(New ToolStripMenuItem(rate))
        Next
        Comport.SelectedItem = myVar_comport
        BaudRate.SelectedItem = myVar_baudrate
        DataBits.SelectedItem = If(myVar_databits, "8")
        Parity.SelectedItem = If(myVar_parity, "None")
        StopBits.SelectedItem = If(myVar_stopbits, "1")
        FlowControl.SelectedItem = If(myVar_flowcontrol, "None")
        TCPRadio.Checked = (Port_Type = "TCP/IP")
        IPAddress.Text = IP_Address
        If Port_Number > 0 Then PortNumber.Text = Port_Number
        Loading = False
        Setting_Changed(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes every setting to Module1, where the Terminal, Modem Configuration, the Loop Back Test and
    ''' the baud-rate scan read them, and shows them in the status bar once a rate is chosen.
    ''' </summary>
    Private Sub Setting_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comport.SelectedIndexChanged, BaudRate.SelectedIndexChanged, DataBits.SelectedIndexChanged, Parity.SelectedIndexChanged, StopBits.SelectedIndexChanged, FlowControl.SelectedIndexChanged, TCPRadio.CheckedChanged, IPAddress.TextChanged, PortNumber.TextChanged
        If Loading Then Exit Sub
        myVar_comport = Comport.Text
        myVar_baudrate = BaudRate.Text
        myVar_databits = DataBits.Text
        myVar_parity = Parity.Text
        myVar_stopbits = StopBits.Text
        myVar_flowcontrol = FlowControl.Text
        Port_Type = If(TCPRadio.Checked, "TCP/IP", "Serial")
        IP_Address = IPAddress.Text
        Port_Number = Val(PortNumber.Text)
        If BaudRate.SelectedIndex >= 0 Then
            Main.ToolLabelBaudRate.Text = "   " + myVar_baudrate
            Main.ToolLabelOther.Text = myVar_databits + ", " + myVar_parity + ", " + myVar_stopbits + ", " + myVar_flowcontrol
        End If
    End Sub

    Private Sub ScanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanButton.Click
        frmautobaud.Show()
    End Sub
End Class
