' Runs a TCP client link for the Terminal form. A connect request starts an asynchronous connect,
' and its callback marks the link up and queues a read into the shared ClientStreamBuffer. Each
' completed read hands the buffer to the form's thread, where it is shown as text and as hex,
' optionally appended to the log file, and cleared before the next read is queued.
' ConnectionStatus is the flag that every path sets or tests, and Tcp_Connected is raised after
' each change. A form timer marks the link down when no network is available.
Imports System.net.sockets


Public Class tcpip

    Public Client As New TcpClient
    ''' <summary>
    ''' A VB array declaration gives an upper bound, so ClientStreamBuffer holds 204801 bytes while
    ''' reads ask for at most 204800, and the last byte is never written by a read.
    ''' </summary>
    Public _ReadBufferSize As Integer = 204800
    Public ClientStreamBuffer(_ReadBufferSize) As Byte
    Dim Conver As New System.Text.ASCIIEncoding
    Dim wrs As String = ""
    Dim wrb() As Byte
    Dim Asy_Res As IAsyncResult
    ''' <summary>
    ''' Set True only after EndConnect succeeds and False on every disconnect or failure; the reader
    ''' queues no further read while it is False.
    ''' </summary>
    Public ConnectionStatus As Boolean
    ''' <summary>
    ''' Raised for both connect and disconnect, so handlers must read ConnectionStatus to tell
    ''' which. From ConnectionResponse it is raised on the thread that completes the connect, not on
    ''' the UI thread.
    ''' </summary>
    Public Event Tcp_Connected()
    Const SB_BOTTOM As Integer = 7
    Const WM_VSCROLL As Integer = 277
    ''' <summary>
    ''' Used with WM_VSCROLL and SB_BOTTOM to scroll a RichTextBox to its end after text is
    ''' appended.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" _
                    (ByVal hwnd As IntPtr, ByVal wMsg As Integer, _
                    ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Const SB_LINEUP As Integer = 0
    Const SB_LINEDOWN As Integer = 1
    Public receiveCount1 As Long
    Private WithEvents tim As New System.Windows.Forms.Timer
    Dim obj As Object
    Dim evt As EventArgs
    Public WithEvents timer1 As New System.Windows.Forms.Timer
    Dim FW As StreamWriter
    Dim rt As New RichTextBox

    ''' <summary>
    ''' Takes "Connect" or "Disconnect"; any other string does nothing.
    ''' </summary>
    Public Sub Open_TCPIP(ByVal conS As String)

        Try

            If conS = "Connect" Then
                ' A fresh TcpClient is made for each connect, since a closed one cannot be reused.
                Client = Nothing
                Client = New TcpClient
                ' Returns at once, and the outcome arrives in ConnectionResponse.
                Asy_Res = Client.BeginConnect(IP_Address, Port_Number, New AsyncCallback(AddressOf ConnectionResponse), Client)
            ElseIf conS = "Disconnect" Then
                If ConnectionStatus Then
                    Client.GetStream.Close()
                    Client.Close()
                    ConnectionStatus = False
                    RaiseEvent Tcp_Connected()
                ElseIf ConnectionStatus = False Then
                    ConnectionStatus = False
                    RaiseEvent Tcp_Connected()
                End If
            End If

        Catch ex As Exception
            ' A connect that cannot start, or a link already gone, ends disconnected, and the view
            ' is told so.
            ConnectionStatus = False
            RaiseEvent Tcp_Connected()
            Exit Sub
        End Try
    End Sub

    Private Sub ConnectionResponse(ByVal Ar As IAsyncResult)

        Try
            With Client

                .EndConnect(Ar)
                ' Connected before the first read is queued, so data sent at once is read.
                ConnectionStatus = True
                .GetStream.BeginRead(ClientStreamBuffer, 0, _ReadBufferSize, AddressOf ClientStreamReader, Nothing)
            End With
            RaiseEvent Tcp_Connected()
            ShownMessage = False
        Catch ex As Exception
            ConnectionStatus = False
            RaiseEvent Tcp_Connected()
            ' A box appears only for the first failure after a success, because ShownMessage stays
            ' True until ConnectionResponse succeeds. A null-reference message, as when
            ' timer1_Tick has cleared Client meanwhile, shows no box but still sets ShownMessage.
            If Not ShownMessage Then
                If ex.Message.Contains("A connection attempt failed because the connected party did not properly respond after a period of time, or established connection failed because connected host has failed to respond") Then

                    MsgBox("Unable to connect to the host " & IP_Address.ToString & ":" & Port_Number.ToString, MsgBoxStyle.Critical)
                ElseIf ex.Message.Contains("No connection could be made because the target machine actively refused it") Then

                    MsgBox("Unable to connect to the host " & IP_Address.ToString & ":" & Port_Number.ToString, MsgBoxStyle.Critical)

                ElseIf ex.Message = "Object reference not set to an instance of an object." Then
                Else

                    MsgBox("Unable to connect to the host " & IP_Address.ToString & ":" & Port_Number.ToString, MsgBoxStyle.Critical)
                End If
                ShownMessage = True
            End If
        End Try
    End Sub

    Private Sub ClientStreamReader(ByVal Ar As IAsyncResult)

        Try

            If ConnectionStatus Then
                Dim BytesRead As Integer = Client.GetStream.EndRead(Ar)

                ' Zero bytes means the remote side closed: the link is closed and no further read is queued.
                If BytesRead < 1 Then

                    Open_TCPIP("Disconnect")
                    Exit Sub

                End If
                Client.GetStream.Flush()
                ' Shown on the Terminal's thread; the next read fills the buffer only once it is
                ' shown and cleared.
                TerminalForm.Invoke(New MethodInvoker(AddressOf Show_Received))
                Client.GetStream.BeginRead(ClientStreamBuffer, 0, _ReadBufferSize, AddressOf ClientStreamReader, Nothing)

            End If

        Catch ex As Exception
            ' A failed read ends the link, as a disconnect does.
            If ConnectionStatus Then Open_TCPIP("Disconnect")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows what ClientStreamBuffer holds in the Terminal's text and hex panes and appends it to the
    ''' log while FileLog is on, then clears the buffer. The Terminal's serial reads come here too.
    ''' </summary>
    Public Sub Show_Received()
        Try
            If FileLog = True Then
                ' The writer is opened in append mode on each call and closed in Finally, so the
                ' log file is not held open between reads.
                FW = New StreamWriter(LogFileName, True)
            End If
            TerminalForm.RichTextBox1.SelectionColor = Color.Green
            TerminalForm.RichTextBox1.AppendText(Converttostring(ClientStreamBuffer))
            If FileLog = True Then

                FW.Write(Converttostring(ClientStreamBuffer))
            End If
            TerminalForm.RichTextBox2.SelectionColor = Color.Green
            TerminalForm.RichTextBox2.AppendText(Convert_To_Byte(ClientStreamBuffer))
            SendMessage(TerminalForm.RichTextBox1.Handle, WM_VSCROLL, SB_BOTTOM, 0)
            SendMessage(TerminalForm.RichTextBox2.Handle, WM_VSCROLL, SB_BOTTOM, 0)
            ' Both converters walk the whole buffer and skip zero bytes, so without clearing, the
            ' tail of a longer earlier read would be shown again.
            Array.Clear(ClientStreamBuffer, 0, ClientStreamBuffer.Length)

        Catch ex As Exception
        Finally
            If FileLog = True AndAlso FW IsNot Nothing Then FW.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Each byte from 32 to 127 becomes two hex digits and a space, 13 becomes "0D " and a line
    ''' break, 10 becomes "0A " and 252 becomes "FC ". Every other byte is dropped, including the
    ''' zeros left by clearing. Bytes "A", 13, 10 give "41 0D ", a new line, then "0A ".
    ''' receiveCount1 counts only the bytes shown.
    ''' </summary>
    Private Function Convert_To_Byte(ByVal d() As Byte) As String
        Try

            Dim val As String = ""
            For j As Integer = 0 To ClientStreamBuffer.Length - 1

                If d(j) >= 32 And d(j) <= 127 Then
                    val = val & (Hex(d(j)) & " ")
                    receiveCount1 += 1
                ElseIf d(j) = 13 Then
                    val = val & "0D " & vbNewLine
                    receiveCount1 += 1
                ElseIf d(j) = 10 Then
                    val = val & "0A "
                    receiveCount1 += 1
                ElseIf d(j) = 252 Then
                    val = val & "FC "
                    receiveCount1 += 1
                End If
            Next
            ' A running total for the life of this object; nothing here resets it.
            TerminalForm.ToolStripStatusLabel4.Text = "Rx : " & receiveCount1.ToString & " Bytes"

            Return val

        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Uses the same filter as the hex view: 32 to 127 as characters, 13 as a line break and 252 as
    ''' ".". Byte 10 is dropped, so a CR LF pair gives one line break; "Hi", 13, 10 gives "Hi" and
    ''' one new line.
    ''' </summary>
    Private Function Converttostring(ByVal dd() As Byte) As String
        Try
            Dim val As String = ""
            For j As Integer = 0 To ClientStreamBuffer.Length - 1

                If dd(j) >= 32 And dd(j) <= 127 Then
                    val = val & Chr(dd(j))

                ElseIf dd(j) = 13 Then
                    val = val & vbNewLine
                ElseIf dd(j) = 252 Then

                    val = val & "."
                End If

            Next j
            Return val
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Restores the status label to the form's green color and stops itself, so it fires once each
    ''' time it is enabled.
    ''' </summary>
    Private Sub tim_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tim.Tick
        TerminalForm.ToolStripStatusLabel1.BackColor = TerminalForm.GREEN_COLOR
        tim.Enabled = False
    End Sub
    ''' <summary>
    ''' When no network is available, it marks the link down and drops the client, so the next
    ''' connect must go through Open_TCPIP to get a new one. Tcp_Connected is not raised here; only
    ''' the label changes.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer1.Tick

        If My.Computer.Network.IsAvailable Then
        Else
            ConnectionStatus = False
            If Client IsNot Nothing Then Client.Close()
            Client = Nothing
            TerminalForm.TCPIPLabel.Text = "Cable is unplugged"
        End If

    End Sub
End Class
