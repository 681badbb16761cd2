''' <summary>
''' Main MDI parent window that routes menu items and toolbar buttons to child forms and shows a
''' clock, baud rate and line settings in its status strip. Each opener method walks the MDI
''' children and closes them until it meets one whose caption matches the target, which ends the
''' call; if none matches, a fresh child is created. The two drop-down buttons pick a port or baud
''' rate by matching their item text against the pcsetti combo boxes, set ChangedByDropDown, then
''' ask Terminal_Form to reapply its settings and reopen SerialPort1. Shared values such as
''' myVar_baudrate, WindowName and ShowWarnings are declared outside this class and are read or set
''' here.
''' </summary>
Public Class Main
    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        Modem_Configuration()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End

    End Sub

    ''' <summary>
    ''' Opens the modem configuration child maximized and shows the status-strip progress bar, which
    ''' every other opener hides.
    ''' </summary>
    Private Sub Modem_Configuration()
        Try
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            ' MdiChildren returns an array, so closing forms inside the loop does not change the
            ' sequence being walked; children listed before a caption match are already closed
            ' when the match exits.
            For Each chldfrm As Form In Me.MdiChildren
                If chldfrm.Text = "Modem Configuration" Then Exit Sub
                chldfrm.Close()


            Next


            ' Reached only when no child carried the "Modem Configuration" caption, so every
            ' earlier child has been closed by now.
            Dim MODEMCONFIG As New MODEMCONFIGURATION
            MODEMCONFIG.WindowState = FormWindowState.Maximized
            ' Setting MdiParent before Show makes the form open inside this window's client area
            ' instead of as a separate top-level window.
            MODEMCONFIG.MdiParent = Me
            MODEMCONFIG.Show()
            ToolStripProgressBar1.Visible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Modem_Configuration, for a TERMINAL form matched by the caption "Terminal".
    ''' </summary>
    Private Sub Terminal_Settings()
        Try
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            For Each chldfrm As Form In Me.MdiChildren
                If chldfrm.Text = "Terminal" Then Exit Sub
                chldfrm.Close()
            Next


            Dim Tester As New TERMINAL
            Tester.WindowState = FormWindowState.Maximized
            Tester.MdiParent = Me
            Tester.Show()
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PCSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCSettingsToolStripMenuItem.Click
        PC_Settings()
    End Sub
    ''' <summary>
    ''' Also called from Main_Load, so this form is the first child at startup; unlike the other
    ''' openers it keeps its default WindowState rather than maximizing.
    ''' </summary>
    Private Sub PC_Settings()
        Try
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            For Each chldfrm As Form In Me.MdiChildren
                If chldfrm.Text = "PC Settings" Then Exit Sub
                chldfrm.Close()
            Next


            Dim pcsetti As New PCSETTINGS
            pcsetti.MdiParent = Me
            pcsetti.Show()
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Matches the caption "Loop Back Test" but creates a RangeTest form, then hands focus back to
    ''' this parent window after showing it.
    ''' </summary>
    Private Sub LoopBack_Tester()
        Try
            MenuStrip1.Enabled = True
            ToolStrip1.Enabled = True
            For Each chldfrm As Form In Me.MdiChildren
                If chldfrm.Text = "Loop Back Test" Then Exit Sub
                chldfrm.Close()
            Next


            Dim Tester As New RangeTest
            Tester.WindowState = FormWindowState.Maximized
            Tester.MdiParent = Me
            Tester.Show()
            Me.Focus()
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCSettingsToolStripButton.Click
        PC_Settings()
    End Sub

    Private Sub PCSettingsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PC_Settings()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalToolStripButton.Click
        Terminal_Settings()
    End Sub

    Private Sub DefaultToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem1.Click
        Terminal_Settings()

    End Sub

    ''' <summary>
    ''' Starts the clock timer, blanks both status labels until a baud rate is chosen, opens PC
    ''' Settings and hides the Options menu.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
        ToolLabelBaudRate.Text = ""
        ToolLabelOther.Text = ""
        PC_Settings()
        Me.BringToFront()
        OptionsToolStripMenuItem.Visible = False
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModemConfigurationToolStripButton.Click
        Modem_Configuration()
    End Sub

    Private Sub ModemConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Modem_Configuration()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Now is converted to text with the current culture's date and time format on every Timer1
        ' tick.
        TimeStripStatusLabel.Text = Now
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        ' Show(Me) makes About an owned form, so it stays above this window and closes with it.
        About.Show(Me)
    End Sub

    Private Sub AboutToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripButton.Click
        About.Show(Me)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        LoopBack_Tester()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoopBack_Tester()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        LoopBack_Tester()
    End Sub


    ''' <summary>
    ''' Handles a port chosen from the first drop-down button and immediately reopens the terminal's
    ''' port with it.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton1.DropDownItemClicked

        Dim itm As ToolStripMenuItem
        For Each itm In ToolStripDropDownButton1.DropDownItems
            ' False converts to CheckState.Unchecked, so each item starts unchecked before the
            ' clicked one is handled.
            itm.CheckState = False

        Next

        ' Only the entry whose text equals the clicked item's text keeps CheckOnClick; the rest
        ' lose it.
        For Each itm In ToolStripDropDownButton1.DropDownItems
            If e.ClickedItem.Text = itm.Text Then
                itm.CheckOnClick = True
            Else
                itm.CheckOnClick = False
            End If
        Next

        ' The pcsetti used here is not the local declared in PC_Settings, whose scope ends with
        ' that method.
        Dim i As Integer
        ' ChangedByDropDown is set only when the clicked text matches an entry in the port list.
        For i = 0 To pcsetti.Comport.Items.Count - 1
            If e.ClickedItem.Text = pcsetti.Comport.Items(i).ToString Then
                ' For example, a click on "COM3" when that text sits at index 2 selects index 2
                ' and stops the search.
                pcsetti.Comport.SelectedIndex = i
                ChangedByDropDown = True
                Exit For

            End If

        Next
        ' portSettings runs before openPort so the port opens with the newly selected values; the
        ' button caption then mirrors whether SerialPort1 actually ended up open.
        Try
            Terminal_Form.portSettings()
            Terminal_Form.openPort()
            If (Terminal_Form.SerialPort1.IsOpen = True) Then
                Terminal_Form.Button1.Text = "Close Port"

            Else
                Terminal_Form.Button1.Text = "Open Port"

            End If
        Catch ex As Exception
            ' Any exception from the terminal calls disables both of its rich text boxes.
            Terminal_Form.RichTextBox1.Enabled = False
            Terminal_Form.RichTextBox2.Enabled = False
        End Try

    End Sub
    ''' <summary>
    ''' Baud-rate counterpart of the port drop-down handler, which also refreshes the status-strip
    ''' labels.
    ''' </summary>
    Private Sub ToolStripDropDownButton2_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripDropDownButton2.DropDownItemClicked

        Dim itm As ToolStripMenuItem
        For Each itm In ToolStripDropDownButton2.DropDownItems
            itm.CheckState = False

        Next

        For Each itm In ToolStripDropDownButton2.DropDownItems
            If e.ClickedItem.Text = itm.Text Then
                itm.CheckOnClick = True
            Else
                itm.CheckOnClick = False
            End If
        Next

        Dim i As Integer
        For i = 0 To pcsetti.BaudRate.Items.Count - 1
            If e.ClickedItem.Text = pcsetti.BaudRate.Items(i).ToString Then
                pcsetti.BaudRate.SelectedIndex = i
                ' For example, "9600" shows as "   9600", and databits "8", parity "None",
                ' stopbits "One" and flowcontrol "None" give "8, None, One, None".
                myVar_baudrate = e.ClickedItem.Text
                ToolLabelBaudRate.Text = "   " + myVar_baudrate
                ToolLabelOther.Text = myVar_databits + ", " + myVar_parity + ", " + myVar_stopbits + ", " + myVar_flowcontrol
                ChangedByDropDown = True
                Exit For
            End If
        Next


        ' Same reopen sequence as the port handler, but a failure here leaves the terminal's text
        ' boxes as they were.
        Try
            Terminal_Form.portSettings()
            Terminal_Form.openPort()
            If (Terminal_Form.SerialPort1.IsOpen = True) Then
                Terminal_Form.Button1.Text = "Close Port"

            Else
                Terminal_Form.Button1.Text = "Open Port"

            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub PrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrToolStripMenuItem.Click
        ' Flips the menu check and keeps ShowWarnings equal to the new checked state.
        If PrToolStripMenuItem.Checked = True Then
            PrToolStripMenuItem.Checked = False
            ShowWarnings = False
        Else
            If PrToolStripMenuItem.Checked = False Then
                PrToolStripMenuItem.Checked = True
                ShowWarnings = True
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Opens the help file from the Support folder beside the executable, relying on
        ' BaseDirectory ending in a path separator.
        Call Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory + "Support\GARVOLIX Help.chm")
    End Sub

    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Call Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory + "Support\GARVOLIX Help.chm")
    End Sub


    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click
        MenuStrip1.Enabled = True
        ToolStrip1.Enabled = True
        ' Calls Save_Configuration on Module1's Modem_Configuration object, not this form's
        ' private Sub of the same name.
        Module1.Modem_Configuration.Save_Configuration()
    End Sub

    Private Sub LoadSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettingsToolStripMenuItem.Click
        MenuStrip1.Enabled = True
        ToolStrip1.Enabled = True
        Module1.Modem_Configuration.Load_Configuration()
    End Sub

    ''' <summary>
    ''' Launches a further, separate instance of GARVOLIX.exe from the application folder through
    ''' the shell.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            Dim newProcess As New Process
            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = AppDomain.CurrentDomain.BaseDirectory + "GARVOLIX.exe"
            startInfo.UseShellExecute = True
            newProcess.StartInfo = startInfo
            newProcess.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WindowNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowNameToolStripMenuItem.Click
        Try

            Dim wind As String = ""
            ' InputBox returns an empty string both on Cancel and on blank input, and either case
            ' falls back to "Untitled".
            wind = InputBox("Enter the name of the window", "GARVOLIX", "Untitled", 30, 30)
            If wind <> String.Empty Then
                WindowName = wind

            Else
                WindowName = "Untitled"

            End If
            ' For example, myVar_comport "COM3" and name "Lab" give "GARVOLIX (COM3) - Lab".
            Me.Text = "GARVOLIX (" + myVar_comport + ") - " + WindowName

        Catch ex As Exception
            ' An exception ends the handler with the window title left unchanged.
            Return

        End Try
    End Sub
End Class
