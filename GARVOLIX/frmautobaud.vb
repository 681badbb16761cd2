'Description        :   This form scans for the baud rate thru AT Commands.

Option Explicit On
''' <summary>
''' Finds the rate a device on myVar_comport answers at. For each of eight rates from lowest to
''' highest it opens the port, writes three "+" characters 20 ms apart, and waits for "OK". It then
''' sends "ATGEX" and waits for "EXIT". A 200 ms timeout with no reply moves the scan to the next
''' rate.
''' </summary>
Public Class frmautobaud
    ''' <summary>
    ''' These two flags tell sp_DataReceived which reply is expected: OK after the "+" burst, or
    ''' EXIT after ATGEX.
    ''' </summary>
    Dim WrittenPlusPlusCmd As Boolean
    Dim WrittenExitCmd As Boolean
    ''' <summary>
    ''' Index into BaudArray for the rate being tried, 0 to 7. The success handler also uses it as
    ''' the index in the settings BaudRate list.
    ''' </summary>
    Dim BaudPosition As Integer = 0
    ''' <summary>
    ''' Set when OK arrives, before EXIT confirms the rate.
    ''' </summary>
    Dim ScannedBaudRate As Integer
    ''' <summary>
    ''' The array has nine slots, 0 to 8, but only 0 to 7 are filled. BaudPosition stops at 7, so
    ''' slot 8 is never read.
    ''' </summary>
    Dim BaudArray(8) As Integer
    ''' <summary>
    ''' Number of "+" characters written in the current burst, 0 to 3.
    ''' </summary>
    Dim PlusPlusCount As Integer = 0

    Public Delegate Sub UpdateStatusLabel()
    Public Delegate Sub UpdateProgressBar()
    Public Delegate Sub UpdateBaudLabel()
    Public Delegate Sub EnablePlusPlusTimer()
    Public Delegate Sub EnableTimeoutTimer()
    Public Delegate Sub DisablePlusPlusTimer()
    Public Delegate Sub DisableTimeoutTimer()

    ''' <summary>
    ''' Runs after the success lambda has set SelectedIndex, because both are queued with
    ''' BeginInvoke in that order. So BaudRate.Text already holds the scanned rate when it is copied
    ''' here.
    ''' </summary>
    Private Sub UpdBaudLbl()
        myVar_baudrate = PCSettings_Module.BaudRate.Text
        Baud_Index = PCSettings_Module.BaudRate.SelectedIndex
        Main.ToolLabelBaudRate.Text = ""
        Main.ToolLabelBaudRate.Text = "   " + myVar_baudrate
        Main.ToolLabelOther.Text = myVar_databits + ", " + myVar_parity + ", " + myVar_stopbits + ", Flow : " + myVar_flowcontrol

    End Sub
    Private Sub UpdProgress()

        ' Each rate tried adds 10, and the guard stops adding once Value reaches Maximum.
        If ProgressBar1.Value <> ProgressBar1.Maximum Then
            ProgressBar1.Value += 10
        End If
    End Sub
    Private Sub UpdStsLbl()
        lblsts.Text = "Scanning - " + BaudArray(BaudPosition).ToString
    End Sub
    Private Sub EnableTT()
        ' The device must answer within 200 ms of the last "+" or the last reply.
        timeout.Interval = 200
        timeout.Enabled = True
    End Sub
    Private Sub DisableTT()
        timeout.Enabled = False
    End Sub
    Private Sub EnablePP()
        ' The three "+" characters go out one per tick, 20 ms apart.
        plusplustimer.Interval = 20
        plusplustimer.Enabled = True

    End Sub
    Private Sub DisablePP()
        plusplustimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Releases the port when the form goes away, so a later open of the same port can succeed.
    ''' </summary>
    Private Sub frmautobaud_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If sp.IsOpen = True Then
            sp.Close()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Disables Main's strips and the settings form, then starts the scan at once, without waiting
    ''' for the Scan button.
    ''' </summary>
    Private Sub frmautobaud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Main.ToolStrip1.Enabled = False
            Main.MenuStrip1.Enabled = False
            PCSettings_Module.Enabled = False

            LoadBaud()
            Open_Com_Port()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Listed in ascending order, which is the scan order. Each index is also used as the settings
    ''' list index, so the list must hold these rates in the same order.
    ''' </summary>
    Private Sub LoadBaud()
        BaudArray(0) = 1200
        BaudArray(1) = 2400
        BaudArray(2) = 4800
        BaudArray(3) = 9600
        BaudArray(4) = 19200
        BaudArray(5) = 38400
        BaudArray(6) = 57600
        BaudArray(7) = 115200

    End Sub
    ''' <summary>
    ''' Always restarts at index 0 (1200) on myVar_comport and then starts the "+" timer.
    ''' </summary>
    Private Sub Open_Com_Port()
        Try

            If sp.IsOpen = True Then
                sp.Close()
            End If
            sp.PortName = myVar_comport
            BaudPosition = 0
            sp.BaudRate = BaudArray(BaudPosition)
            sp.Open()
            ' BeginInvoke runs these three on the UI thread in the order they are queued.
            Me.BeginInvoke(New UpdateStatusLabel(AddressOf UpdStsLbl))
            Me.BeginInvoke(New UpdateProgressBar(AddressOf UpdProgress))
            Me.BeginInvoke(New EnablePlusPlusTimer(AddressOf EnablePP))

        Catch ex As Exception
            ' Any failure leaves the scan not started: it is shown, and the button offers Scan.
            btnscan.Text = "Scan"
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Close_Serial_Port()
        Try
            If sp.IsOpen = True Then
                sp.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Gives back control of Main and the settings form before closing. The Disposed handler closes
    ''' the port.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Main.ToolStrip1.Enabled = True
        Main.MenuStrip1.Enabled = True
        PCSettings_Module.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Example: ticks at about 20, 40 and 60 ms write "+", "+", "+". The third tick stops this
    ''' timer, resets the count, sets WrittenPlusPlusCmd and starts the 200 ms timeout.
    ''' </summary>
    Private Sub plusplustimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plusplustimer.Tick
        Try

            ' A tick that finds the count already at 3 ends the burst the same way, without
            ' writing a fourth "+".
            If PlusPlusCount = 3 Then
                Me.BeginInvoke(New DisablePlusPlusTimer(AddressOf DisablePP))
                PlusPlusCount = 0
                WrittenPlusPlusCmd = True

                Me.BeginInvoke(New EnableTimeoutTimer(AddressOf EnableTT))
                Exit Sub
            Else
                sp.Write("+")
                PlusPlusCount += 1
                If PlusPlusCount = 3 Then
                    Me.BeginInvoke(New DisablePlusPlusTimer(AddressOf DisablePP))
                    PlusPlusCount = 0
                    WrittenPlusPlusCmd = True
                    Me.BeginInvoke(New EnableTimeoutTimer(AddressOf EnableTT))
                End If
            End If
        Catch ex As Exception
            MsgBox("PLusPlus" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when no reply, or no full handshake, came within 200 ms of the third "+" or of the last
    ''' reply. The scan then moves to the next rate, or gives up after 115200.
    ''' </summary>
    Private Sub timeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timeout.Tick
        Try

            Me.BeginInvoke(New DisableTimeoutTimer(AddressOf DisableTT))
            ' Positions 0 to 6 step to the next rate. Example: a timeout at 3 (9600) moves to 4
            ' (19200). At 7 (115200) nothing is left to try.
            If BaudPosition < 7 Then
                BaudPosition += 1
                ' The port is closed and reopened so the new rate takes effect.
                If sp.IsOpen = True Then
                    sp.Close()
                End If
                sp.BaudRate = BaudArray(BaudPosition)
                sp.Open()
                Me.BeginInvoke(New UpdateStatusLabel(AddressOf UpdStsLbl))
                Me.BeginInvoke(New UpdateProgressBar(AddressOf UpdProgress))
                Me.BeginInvoke(New EnablePlusPlusTimer(AddressOf EnablePP))
            Else
                ' Failure leaves the port open at 115200 and the button back on Scan.
                Me.BeginInvoke(New DisablePlusPlusTimer(AddressOf DisablePP))
                lblsts.Text = "Auto Scan Failed"
                btnscan.Text = "Scan"
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            End If
        Catch ex As Exception
            MsgBox("timeout_Tick" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This handler runs off the UI thread, so the timers and the form's controls are changed
    ''' through BeginInvoke. Incoming data cancels the pending timeout; until "EXIT" confirms a rate,
    ''' the timeout starts again, so a missing or split reply moves the scan on.
    ''' </summary>
    Private Sub sp_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sp.DataReceived
        Try

            ' Both timers are stopped first, so no timeout or extra "+" fires while this reply is
            ' handled.
            Me.BeginInvoke(New DisableTimeoutTimer(AddressOf DisableTT))
            Me.BeginInvoke(New DisablePlusPlusTimer(AddressOf DisablePP))
            ' ReadExisting returns only what has arrived so far. A reply split across events is
            ' tested one piece at a time.
            Dim indata = sp.ReadExisting

            ' Each flag is cleared as soon as it is used. A reply without the expected text leaves
            ' both flags false, and the timeout restarted below moves the scan on.
            If WrittenPlusPlusCmd = True Then
                WrittenPlusPlusCmd = False
                If indata.Contains("OK") Then
                    ScannedBaudRate = BaudArray(BaudPosition)
                    ' The command ends with a carriage return.
                    sp.Write("ATGEX" + vbCr)
                    WrittenExitCmd = True
                End If
            ElseIf WrittenExitCmd = True Then
                WrittenExitCmd = False
                If indata.Contains("EXIT") = True Then
                    ' The rate is written to myVar_baudrate and selected in the settings list by
                    ' BaudPosition, the same index used in BaudArray.
                    Me.BeginInvoke(New MethodInvoker(Sub()
                        lblsts.Text = "Scan Sucessfull at " + BaudArray(BaudPosition).ToString
                        myVar_baudrate = ScannedBaudRate.ToString
                        PCSettings_Module.BaudRate.SelectedIndex = BaudPosition
                        btnscan.Text = "Scan"
                        ProgressBar1.Visible = False
                        ProgressBar1.Value = 0
                    End Sub))
                    Me.BeginInvoke(New UpdateBaudLabel(AddressOf UpdBaudLbl))
                    ' Leaving here skips the timeout restart, so the scan ends on this rate.
                    Exit Sub
                End If
            End If
            ' The timeout is restarted only while the button reads "Stop", so data arriving after
            ' Stop or after a finished scan does not resume scanning.
            If btnscan.Text = "Stop" Then Me.BeginInvoke(New EnableTimeoutTimer(AddressOf EnableTT))
        Catch ex As Exception
            MsgBox("sp_DataReceived" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The button's caption serves as the scan state: "Stop" means a scan is running, "Scan" means
    ''' idle.
    ''' </summary>
    Private Sub btnscan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnscan.Click
        Try

            ' Stopping halts both timers but leaves the port open.
            If btnscan.Text = "Stop" Then
                btnscan.Text = "Scan"
                Me.BeginInvoke(New DisablePlusPlusTimer(AddressOf DisablePP))
                Me.BeginInvoke(New DisableTimeoutTimer(AddressOf DisableTT))
                lblsts.Text = "Scan Stopped"
                ProgressBar1.Visible = False
                ProgressBar1.Value = 0
            ElseIf btnscan.Text = "Scan" Then
                ' All scan state is reset, so a flag or count left over from an aborted scan
                ' cannot misread the first reply.
                WrittenPlusPlusCmd = False
                WrittenExitCmd = False
                btnscan.Text = "Stop"
                BaudPosition = 0
                PlusPlusCount = 0
                lblsts.Text = ""
                ProgressBar1.Visible = True
                ProgressBar1.Value = 0

                If sp.IsOpen = True Then
                    sp.Close()
                End If
                sp.PortName = myVar_comport
                BaudPosition = 0
                sp.BaudRate = BaudArray(BaudPosition)
                sp.Open()
                Me.BeginInvoke(New UpdateStatusLabel(AddressOf UpdStsLbl))
                Me.BeginInvoke(New UpdateProgressBar(AddressOf UpdProgress))
                Me.BeginInvoke(New EnablePlusPlusTimer(AddressOf EnablePP))
                ' Main and the settings form stay disabled while the scan runs. In this form only
                ' Button2 enables them again.
                Main.ToolStrip1.Enabled = False
                Main.MenuStrip1.Enabled = False
                PCSettings_Module.Enabled = False
            End If
        Catch ex As Exception
            btnscan.Text = "Scan"
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
