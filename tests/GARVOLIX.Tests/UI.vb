Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' Runs every test on one long-lived thread that owns all the forms, as the program's UI thread does.
''' tests/run starts the modem stand-in on ModemPort and a port where nothing answers on SilentPort.
''' </summary>
Module UI
    Public Const ModemPort As String = "/dev/ttyUSB0"
    Public Const SilentPort As String = "/dev/ttyUSB9"
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Runner As Thread = StartRunner()

    Private Function StartRunner() As Thread
        Dim worker As New Thread(Sub()
                                     For Each job As Action In Work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Return worker
    End Function

    Public Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         ' Forms left undisposed fault in their finalizers under Mono when the
                         ' runner unloads the test domain.
                         Global.GARVOLIX.My.MyProject.Forms.Main = Nothing
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(60000) Then Throw New TimeoutException("the test's UI work did not end")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' A new main window as the program makes it: Main's default instance, My.Application's main form.
    ''' </summary>
    Public Function StartMain() As Main
        Global.GARVOLIX.My.MyProject.Forms.Main = Nothing
        Dim window As Main = Global.GARVOLIX.My.MyProject.Forms.Main
        window.Show()
        Return window
    End Function

    ''' <summary>
    ''' Chooses a serial port at 9600, 8, None, 1, None in PC Settings, as a user does.
    ''' </summary>
    Public Sub UsePort(ByVal window As Main, ByVal port As String)
        window.PCSettingsToolStripMenuItem.PerformClick()
        pcsetti.SerialRadio.Checked = True
        pcsetti.Comport.SelectedItem = port
        pcsetti.BaudRate.SelectedItem = "9600"
        pcsetti.DataBits.SelectedItem = "8"
        pcsetti.Parity.SelectedItem = "None"
        pcsetti.StopBits.SelectedItem = "1"
        pcsetti.FlowControl.SelectedItem = "None"
        Assert.Equal(port, myVar_comport)
    End Sub

    ''' <summary>
    ''' Pumps the UI thread's messages until the condition holds or the time is up.
    ''' </summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If clock.ElapsedMilliseconds > ms Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return True
    End Function

    Public Sub TypeKeys(ByVal box As Control, ByVal text As String)
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Char In text
            onKeyPress.Invoke(box, New Object() {New KeyPressEventArgs(key)})
        Next
    End Sub
End Module
