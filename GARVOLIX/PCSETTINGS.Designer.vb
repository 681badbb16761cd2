<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCSETTINGS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Comport = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BaudRate = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DataBits = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Parity = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.StopBits = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.FlowControl = New System.Windows.Forms.ComboBox
        Me.ScanButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SerialRadio = New System.Windows.Forms.RadioButton
        Me.TCPRadio = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.IPAddress = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PortNumber = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Port"
        '
        'Comport
        '
        Me.Comport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comport.Location = New System.Drawing.Point(110, 12)
        Me.Comport.Name = "Comport"
        Me.Comport.Size = New System.Drawing.Size(130, 23)
        Me.Comport.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Baud Rate"
        '
        'BaudRate
        '
        Me.BaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BaudRate.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.BaudRate.Location = New System.Drawing.Point(110, 41)
        Me.BaudRate.Name = "BaudRate"
        Me.BaudRate.Size = New System.Drawing.Size(130, 23)
        Me.BaudRate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Data Bits"
        '
        'DataBits
        '
        Me.DataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataBits.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.DataBits.Location = New System.Drawing.Point(110, 70)
        Me.DataBits.Name = "DataBits"
        Me.DataBits.Size = New System.Drawing.Size(130, 23)
        Me.DataBits.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Parity"
        '
        'Parity
        '
        Me.Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Parity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.Parity.Location = New System.Drawing.Point(110, 99)
        Me.Parity.Name = "Parity"
        Me.Parity.Size = New System.Drawing.Size(130, 23)
        Me.Parity.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Stop Bits"
        '
        'StopBits
        '
        Me.StopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StopBits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.StopBits.Location = New System.Drawing.Point(110, 128)
        Me.StopBits.Name = "StopBits"
        Me.StopBits.Size = New System.Drawing.Size(130, 23)
        Me.StopBits.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Flow Control"
        '
        'FlowControl
        '
        Me.FlowControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowControl.Items.AddRange(New Object() {"None", "XOnXOff", "RequestToSend", "RequestToSendXOnXOff"})
        Me.FlowControl.Location = New System.Drawing.Point(110, 157)
        Me.FlowControl.Name = "FlowControl"
        Me.FlowControl.Size = New System.Drawing.Size(130, 23)
        Me.FlowControl.TabIndex = 5
        '
        'ScanButton
        '
        Me.ScanButton.Location = New System.Drawing.Point(250, 40)
        Me.ScanButton.Name = "ScanButton"
        Me.ScanButton.Size = New System.Drawing.Size(75, 25)
        Me.ScanButton.TabIndex = 6
        Me.ScanButton.Text = "Scan"
        Me.ScanButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SerialRadio)
        Me.GroupBox1.Controls.Add(Me.TCPRadio)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.IPAddress)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.PortNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 105)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Port Type"
        '
        'SerialRadio
        '
        Me.SerialRadio.Checked = True
        Me.SerialRadio.Location = New System.Drawing.Point(10, 18)
        Me.SerialRadio.Name = "SerialRadio"
        Me.SerialRadio.Size = New System.Drawing.Size(80, 22)
        Me.SerialRadio.TabIndex = 0
        Me.SerialRadio.TabStop = True
        Me.SerialRadio.Text = "Serial"
        '
        'TCPRadio
        '
        Me.TCPRadio.Location = New System.Drawing.Point(98, 18)
        Me.TCPRadio.Name = "TCPRadio"
        Me.TCPRadio.Size = New System.Drawing.Size(80, 22)
        Me.TCPRadio.TabIndex = 1
        Me.TCPRadio.Text = "TCP/IP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "IP Address"
        '
        'IPAddress
        '
        Me.IPAddress.Location = New System.Drawing.Point(98, 45)
        Me.IPAddress.Name = "IPAddress"
        Me.IPAddress.Size = New System.Drawing.Size(130, 23)
        Me.IPAddress.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Port Number"
        '
        'PortNumber
        '
        Me.PortNumber.Location = New System.Drawing.Point(98, 74)
        Me.PortNumber.Name = "PortNumber"
        Me.PortNumber.Size = New System.Drawing.Size(130, 23)
        Me.PortNumber.TabIndex = 3
        '
        'PCSETTINGS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 310)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Comport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BaudRate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataBits)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Parity)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StopBits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.FlowControl)
        Me.Controls.Add(Me.ScanButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "PCSETTINGS"
        Me.Text = "PC Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Comport As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Parity As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StopBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FlowControl As System.Windows.Forms.ComboBox
    Friend WithEvents ScanButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SerialRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TCPRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents IPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PortNumber As System.Windows.Forms.TextBox
End Class
