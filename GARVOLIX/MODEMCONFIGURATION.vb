Public Class MODEMCONFIGURATION
    ''' <summary>
    ''' The modem's parameters, each read as "AT" + name and written as "AT" + name + "=" + value.
    ''' </summary>
    Dim Parameters() As String = {"ADDRESS", "CHANNEL", "NETID", "POWER", "AIRRATE"}

    Private Sub MODEMCONFIGURATION_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ModemConfig = Me
        For Each name As String In Parameters
            DataGridView1.Rows.Add(name, "")
        Next
    End Sub

    Private Sub ReadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadButton.Click
        Talk_To_Modem(False)
    End Sub

    Private Sub WriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WriteButton.Click
        Talk_To_Modem(True)
    End Sub

    ''' <summary>
    ''' Sends a command and returns the reply up to its CR. The reply is read with a timeout, not
    ''' through DataReceived, which Mono never raises; a silent modem gives TimeoutException.
    ''' </summary>
    Private Function Modem_Command(ByVal command As String) As String
        SerialPort1.Write(command)
        Return SerialPort1.ReadTo(vbCr)
    End Function

    ''' <summary>
    ''' Reads every parameter into the grid, or writes the grid's values, on the port chosen in PC
    ''' Settings: "+++" answered "OK" enters command mode, "AT" + name reads a value, "AT" + name + "="
    ''' + value writes one (answered "OK"), and "ATGEX" answered "EXIT" leaves command mode. The
    ''' status-bar progress bar follows the parameters. A value changes only where the modem answers;
    ''' a silent modem or an ERROR gives a warning box while Show Warnings is on.
    ''' </summary>
    Private Sub Talk_To_Modem(ByVal writeValues As Boolean)
        Dim problem As String = ""
        Main.ToolStripProgressBar1.Maximum = Parameters.Length
        Main.ToolStripProgressBar1.Value = 0
        Try
            Apply_PortSettings(SerialPort1)
            SerialPort1.Open()
            SerialPort1.DiscardInBuffer()
            If Modem_Command("+++").Contains("OK") Then
                For i As Integer = 0 To Parameters.Length - 1
                    Dim cell As DataGridViewCell = DataGridView1.Rows(i).Cells(1)
                    If writeValues Then
                        If Not Modem_Command("AT" & Parameters(i) & "=" & cell.Value & vbCr).Contains("OK") Then
                            problem = "The modem did not accept " & Parameters(i)
                        End If
                    Else
                        Dim reply As String = Modem_Command("AT" & Parameters(i) & vbCr)
                        If reply.Contains("ERROR") Then problem = "The modem answered ERROR to " & Parameters(i) Else cell.Value = reply
                    End If
                    Main.ToolStripProgressBar1.Value = i + 1
                    Main.StatusStrip1.Refresh()
                Next
                If Not Modem_Command("ATGEX" & vbCr).Contains("EXIT") Then problem = "The modem did not leave command mode"
            Else
                problem = "The modem did not answer +++"
            End If
        Catch ex As Exception
            problem = "The modem did not answer on " & myVar_comport & ": " & ex.Message
        End Try
        SerialPort1.Close()
        If problem <> "" AndAlso ShowWarnings Then MsgBox(problem, MsgBoxStyle.Exclamation, "Modem Configuration")
    End Sub

    ''' <summary>
    ''' Options > Save Settings: the grid goes to an .MTM file chosen in a save dialog.
    ''' </summary>
    Public Sub Save_Configuration()
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then Save_MTM(SaveFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Options > Load Settings: the grid is filled from an .MTM file chosen with Main's open dialog.
    ''' </summary>
    Public Sub Load_Configuration()
        If Main.OpenFileDialog1.ShowDialog() = DialogResult.OK Then Load_MTM(Main.OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' An .MTM file is plain text, a "name=value" line for each parameter.
    ''' </summary>
    Friend Sub Save_MTM(ByVal fileName As String)
        Dim lines As New List(Of String)
        For Each row As DataGridViewRow In DataGridView1.Rows
            lines.Add(row.Cells(0).Value & "=" & row.Cells(1).Value)
        Next
        File.WriteAllLines(fileName, lines)
    End Sub

    Friend Sub Load_MTM(ByVal fileName As String)
        For Each line As String In File.ReadAllLines(fileName)
            Dim i As Integer = Array.IndexOf(Parameters, line.Split("="c)(0))
            If i >= 0 Then DataGridView1.Rows(i).Cells(1).Value = line.Substring(line.IndexOf("="c) + 1)
        Next
    End Sub
End Class
