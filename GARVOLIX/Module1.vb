''' <summary>
''' Holds program-wide state in public module fields: serial-port settings kept as text, shared form
''' and settings objects, version strings, and many Boolean flags. Almost every property is a plain
''' pass-through that reads or writes one of those fields, so going through the property or the
''' field touches the same storage. Apply_PortSettings is the one routine with logic. It reads the
''' myVar_ serial settings, converts each text value to the type a SerialPort needs, and applies it
''' to the port passed in. It leaves that port closed, so the caller must open it afterwards.
''' </summary>
Module Module1

    'global Variables
    Public WindowName As String = "Untitled"
    ''' <summary>
    ''' The serial settings are stored as strings and only converted in Apply_PortSettings. Baud
    ''' rate and data bits must be numeric text, parity and flow control must be member names of the
    ''' Parity and Handshake enums, and stop bits is matched against "1.5" and "2".
    ''' </summary>
    Public com_port, baud_rate, data_bits, flow_control, parityy, stop_bits As String
    Public PCSettings_Module As PCSETTINGS
    Public Modem_Configuration As MODEMCONFIGURATION
    Public Serial_Data, serial_str As String
    Public serial_response As String
    Public Command_status As Boolean
    ''' <summary>
    ''' These version strings are separate from the Boolean hw_Version and sw_Version below, even
    ''' though those Booleans are exposed through properties named HardwareVersion and
    ''' SoftwareVersion.
    ''' </summary>
    Public Firmware_Version, Hardware_Version As String
    Public modem_command_status As Boolean
    ''' <summary>
    ''' Module fields are initialised when the module is first used, so these two instances are
    ''' created then and shared. TerminalForm can later be replaced through Terminal_Form.
    ''' </summary>
    Public Main_Form As New Main
    Public TerminalForm As New TERMINAL
    Public writing, reading As Boolean
    Public itisfromReadButton As Boolean
    Public itisfromWriteButton As Boolean
    Public itisfromRestoreButton As Boolean
    Public IssuedWriteCmd As Boolean
    Public TimeOutInBetween As Boolean
    Public ParameterWrite As Boolean
    Public IssuedExitCmd As Boolean
    Public loopBackTestReceiver As Boolean
    Public LoopBackSettings As Settings
    Public Stop_At, Stop_On_Error, Packet_Delay As Boolean
    ''' <summary>
    ''' These defaults apply until other code assigns new values. Their type is Double, so
    ''' fractional values are kept.
    ''' </summary>
    Public Packet_Timeout As Double = 1000
    Public Stop_At_No As Double = 100
    Public CaptureFileName, LogFileName As String
    Public hw_Version, sw_Version, rd_Utility, rd_Series, FileLog As Boolean
    Public ChangedByDropDown As Boolean
    ''' <summary>
    ''' The integer Temp fields are read and written through the Temp properties that follow.
    ''' </summary>
    Public TempBaud, TempDB, TempSB, TempHS, TempPTY As Integer
    Public TempCom, Read_HW_Ver, Read_FW_Ver, Read_Utility, Read_Series As String
    Public ShowComboandText As Boolean
    Public Baud_Index As String
    Public ProgressMax As Integer
    Public EnteredCmdMode As Boolean
    Public ConfigCmdMode As Boolean
    Public PPCount As Integer
    Public HexByte As Double
    Public ffrows, ffcols As Integer
    ''' <summary>
    ''' ShowWarnings starts True and SleepTime starts at 100, and both can be changed by other code.
    ''' </summary>
    Public ShowWarnings As Boolean = True
    Public SleepTime As Integer = 100
    Public IP_Address As String
    Public Port_Number As Integer
    Public Port_Type As String
    Public ShownMessage As Boolean
    Public LoadSettings As Boolean
    Public afterrestore As Boolean
    Public DiscoverNet, FirmwareType, MyAddress, DisNetVal As Boolean
    Public WroteExit As Boolean
    Public NotMeash As Boolean
    Public LSeries As Boolean
    Public LLSeries As Boolean
    Public AutoScanPortName As String
    ''' <summary>
    ''' Each property below simply returns or stores the field named in its body, with no
    ''' validation.
    ''' </summary>
    Public Property SetEnteredCmdMode() As Boolean
        Get
            Return EnteredCmdMode
        End Get
        Set(ByVal Value As Boolean)
            EnteredCmdMode = Value
        End Set
    End Property
    Public Property ReadHWVer() As String
        Get
            Return Read_HW_Ver
        End Get
        Set(ByVal Value As String)
            Read_HW_Ver = Value
        End Set
    End Property
    Public Property ReadFWVer() As String
        Get
            Return Read_FW_Ver
        End Get
        Set(ByVal Value As String)
            Read_FW_Ver = Value
        End Set
    End Property
    Public Property ReadUtility() As String
        Get
            Return Read_Utility
        End Get
        Set(ByVal Value As String)
            Read_Utility = Value
        End Set
    End Property
    Public Property ReadSeries() As String
        Get
            Return Read_Series
        End Get
        Set(ByVal Value As String)
            Read_Series = Value
        End Set
    End Property
    Public Property TempComport() As String
        Get
            Return TempCom
        End Get
        Set(ByVal Value As String)
            TempCom = Value
        End Set
    End Property
    Public Property TempBaudRate() As Integer
        Get
            Return TempBaud
        End Get
        Set(ByVal Value As Integer)
            TempBaud = Value
        End Set
    End Property
    Public Property TempDataBits() As Integer
        Get
            Return TempDB
        End Get
        Set(ByVal Value As Integer)
            TempDB = Value
        End Set
    End Property
    Public Property TempStopBit() As Integer
        Get
            Return TempSB
        End Get
        Set(ByVal Value As Integer)
            TempSB = Value
        End Set
    End Property
    Public Property TempHandShake() As Integer
        Get
            Return TempHS
        End Get
        Set(ByVal Value As Integer)
            TempHS = Value
        End Set
    End Property
    Public Property TempParity() As Integer
        Get
            Return TempPTY
        End Get
        Set(ByVal Value As Integer)
            TempPTY = Value
        End Set
    End Property
    Public Property ChangeByDropDown() As Boolean
        Get
            Return ChangedByDropDown
        End Get
        Set(ByVal Value As Boolean)
            ChangedByDropDown = Value
        End Set
    End Property
    Public Property FileLogging() As Boolean
        Get
            Return FileLog
        End Get
        Set(ByVal Value As Boolean)
            FileLog = Value
        End Set
    End Property
    ''' <summary>
    ''' HardwareVersion and SoftwareVersion wrap the Boolean hw_Version and sw_Version fields, not
    ''' the version strings. For the text, use myVar_Hardwareversion and myVar_Firmwareversion.
    ''' </summary>
    Public Property HardwareVersion() As Boolean
        Get
            Return hw_Version
        End Get
        Set(ByVal Value As Boolean)
            hw_Version = Value
        End Set
    End Property
    Public Property SoftwareVersion() As Boolean
        Get
            Return sw_Version
        End Get
        Set(ByVal Value As Boolean)
            sw_Version = Value
        End Set
    End Property
    Public Property myVar_logFname() As String
        Get
            Return LogFileName
        End Get
        Set(ByVal Value As String)
            LogFileName = Value
        End Set
    End Property
    Public Property myVar_StopAt() As Boolean
        Get
            Return Stop_At
        End Get
        Set(ByVal Value As Boolean)
            Stop_At = Value
        End Set
    End Property

    ''' <summary>
    ''' This property is typed Object but backed by a Boolean. The setter converts through late
    ''' binding, so 0 becomes False, any other number becomes True, and "True" or "False" text is
    ''' parsed. A value that cannot be converted throws InvalidCastException. The getter returns the
    ''' Boolean boxed as Object.
    ''' </summary>
    Public Property PMeterWrite() As Object
        Get
            Return ParameterWrite
        End Get
        Set(ByVal Value As Object)
            ParameterWrite = Value
        End Set
    End Property

    Public Property myVar_StopOnError() As Boolean
        Get
            Return Stop_On_Error
        End Get
        Set(ByVal Value As Boolean)
            Stop_On_Error = Value
        End Set
    End Property

    Public Property myVar_PacketDelay() As Boolean
        Get
            Return Packet_Delay
        End Get
        Set(ByVal Value As Boolean)
            Packet_Delay = Value
        End Set
    End Property
    Public Property myVar_Firmwareversion() As String
        Get
            Return Firmware_Version
        End Get
        Set(ByVal Value As String)
            Firmware_Version = Value
        End Set
    End Property

    Public Property myVar_Hardwareversion() As String
        Get
            Return Hardware_Version
        End Get
        Set(ByVal Value As String)
            Hardware_Version = Value
        End Set
    End Property

    Public Property myVar_commandstatus() As Boolean
        Get
            Return Command_status
        End Get
        Set(ByVal Value As Boolean)
            Command_status = Value
        End Set
    End Property

    Public Property myVar_SerialData() As String
        Get
            Return Serial_Data
        End Get
        Set(ByVal Value As String)
            Serial_Data = Value
        End Set
    End Property

    Public Property myVar_SerialString() As String
        Get
            Return serial_str
        End Get
        Set(ByVal Value As String)
            serial_str = Value
        End Set
    End Property

    Public Property myVar_comport() As String
        Get
            Return com_port
        End Get
        Set(ByVal Value As String)
            com_port = Value
        End Set
    End Property

    Public Property myVar_baudrate() As String
        Get
            Return baud_rate
        End Get
        Set(ByVal Value As String)
            baud_rate = Value
        End Set
    End Property

    Public Property myVar_databits() As String
        Get
            Return data_bits
        End Get
        Set(ByVal Value As String)
            data_bits = Value
        End Set
    End Property

    Public Property myVar_flowcontrol() As String
        Get
            Return flow_control
        End Get
        Set(ByVal Value As String)
            flow_control = Value
        End Set
    End Property

    Public Property myVar_parity() As String
        Get
            Return parityy
        End Get
        Set(ByVal Value As String)
            parityy = Value
        End Set
    End Property

    Public Property myVar_stopbits() As String
        Get
            Return stop_bits
        End Get
        Set(ByVal Value As String)
            stop_bits = Value
        End Set
    End Property

    ''' <summary>
    ''' These settings, modem and terminal properties hand out and store object references
    ''' unchanged. Setting one to Nothing clears the shared field for every caller.
    ''' </summary>
    Public Property pcsetti() As PCSETTINGS
        Get
            Return PCSettings_Module
        End Get
        Set(ByVal Value As PCSETTINGS)
            PCSettings_Module = Value
        End Set
    End Property
    Public Property ModemConfig() As MODEMCONFIGURATION
        Get
            Return Modem_Configuration
        End Get
        Set(ByVal Value As MODEMCONFIGURATION)
            Modem_Configuration = Value
        End Set
    End Property

    Public Property Terminal_Form() As TERMINAL
        Get
            Return TerminalForm
        End Get
        Set(ByVal Value As TERMINAL)
            TerminalForm = Value
        End Set
    End Property
    Public Property itisreadbutton() As Boolean
        Get
            Return itisfromReadButton
        End Get
        Set(ByVal Value As Boolean)
            itisfromReadButton = Value
        End Set
    End Property

    Public Property InbetweenTimeout() As Boolean
        Get
            Return TimeOutInBetween

        End Get
        Set(ByVal Value As Boolean)
            TimeOutInBetween = Value
        End Set
    End Property

    Public Property itiswritebutton() As Boolean
        Get
            Return itisfromWriteButton
        End Get
        Set(ByVal Value As Boolean)
            itisfromWriteButton = Value
        End Set
    End Property
    Public Property issuedExitCommand() As Boolean
        Get
            Return IssuedExitCmd
        End Get
        Set(ByVal Value As Boolean)
            IssuedExitCmd = Value
        End Set
    End Property


    Public Property GetIssuedWriteCmdProperty() As Boolean
        Get
            Return IssuedWriteCmd
        End Get
        Set(ByVal Value As Boolean)
            IssuedWriteCmd = Value
        End Set
    End Property

    Public Property itsrestorebutton() As Boolean
        Get
            Return itisfromRestoreButton
        End Get
        Set(ByVal Value As Boolean)
            itisfromRestoreButton = Value
        End Set
    End Property

    Public Property Settings_Form() As Settings
        Get
            Return LoopBackSettings
        End Get
        Set(ByVal Value As Settings)
            LoopBackSettings = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the serial settings chosen in PC Settings to a port, closing it first if it is open.
    ''' </summary>
    Public Sub Apply_PortSettings(ByVal port As System.IO.Ports.SerialPort)
        ' SerialPort refuses a PortName change while the port is open, so the port is closed
        ' first. It is not reopened here.
        If port.IsOpen Then port.Close()
        port.PortName = myVar_comport
        ' The string is converted to Integer implicitly. Non-numeric text throws
        ' InvalidCastException, and SerialPort rejects a baud rate that is not positive.
        port.BaudRate = myVar_baudrate
        ' The same implicit conversion applies here. SerialPort accepts only 5 to 8 data bits and
        ' throws ArgumentOutOfRangeException otherwise.
        port.DataBits = myVar_databits
        ' Enum.Parse matches the text case-sensitively against Parity names such as "None", "Odd"
        ' or "Even". A numeric string such as "2" is also accepted, and any other text throws
        ' ArgumentException.
        port.Parity = [Enum].Parse(GetType(System.IO.Ports.Parity), myVar_parity)
        ' Handshake names are parsed the same way, for example "None", "XOnXOff", "RequestToSend"
        ' or "RequestToSendXOnXOff".
        port.Handshake = [Enum].Parse(GetType(System.IO.Ports.Handshake), myVar_flowcontrol)
        ' There is no case for zero stop bits. For example, "1.5" gives OnePointFive and "2" gives
        ' Two, while "1", "1.0", an empty string or Nothing all fall through to One.
        Select Case myVar_stopbits
            Case "1.5" : port.StopBits = System.IO.Ports.StopBits.OnePointFive
            Case "2" : port.StopBits = System.IO.Ports.StopBits.Two
            Case Else : port.StopBits = System.IO.Ports.StopBits.One
        End Select
    End Sub

End Module
