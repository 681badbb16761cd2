' Stand-in for a radio modem whose far end loops data back, so that GARVOLIX can be tried and
' tested without a device. It talks on its standard input and output; stubs/modem joins it to a
' pseudo-terminal (a serial port) and to a TCP port on 127.0.0.1.
'  - Data mode: every byte is sent back, except "+++", which is answered "OK" and enters command mode.
'  - Command mode: commands end with CR. "ATGEX" answers "EXIT" and returns to data mode; "AT" + name
'    answers the parameter's value; "AT" + name + "=" + value stores it and answers "OK"; an unknown
'    name answers "ERROR". The factory values are read from the file named by the first argument.
Module ModemStub

    Dim Values As New Dictionary(Of String, String)

    Sub Main(ByVal args() As String)
        For Each line As String In File.ReadAllLines(args(0))
            Dim eq As Integer = line.IndexOf("="c)
            If eq > 0 Then Values(line.Substring(0, eq)) = line.Substring(eq + 1)
        Next
        Dim input As Stream = Console.OpenStandardInput()
        Dim output As Stream = Console.OpenStandardOutput()
        Dim commandMode As Boolean = False
        Dim pluses As Integer = 0
        Dim command As New StringBuilder
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Exit Do
            If commandMode Then
                If b = 13 Then
                    Dim reply As String = Answer(command.ToString)
                    commandMode = (reply <> "EXIT")
                    Send(output, reply & vbCr)
                    command.Clear()
                ElseIf b <> 10 Then
                    command.Append(ChrW(b))
                End If
            ElseIf b = AscW("+"c) Then
                ' A "+" is held until it is known whether it starts "+++".
                pluses += 1
                If pluses = 3 Then
                    pluses = 0
                    commandMode = True
                    Send(output, "OK" & vbCr)
                End If
            Else
                Send(output, New String("+"c, pluses) & ChrW(b))
                pluses = 0
            End If
        Loop
    End Sub

    Function Answer(ByVal command As String) As String
        command = command.Trim()
        If command = "ATGEX" Then Return "EXIT"
        If Not command.StartsWith("AT") Then Return "ERROR"
        Dim name As String = command.Substring(2)
        Dim eq As Integer = name.IndexOf("="c)
        If eq >= 0 Then
            If Not Values.ContainsKey(name.Substring(0, eq)) Then Return "ERROR"
            Values(name.Substring(0, eq)) = name.Substring(eq + 1)
            Return "OK"
        End If
        If Values.ContainsKey(name) Then Return Values(name)
        Return "ERROR"
    End Function

    Sub Send(ByVal output As Stream, ByVal text As String)
        Dim data() As Byte = Encoding.GetEncoding("ISO-8859-1").GetBytes(text)
        output.Write(data, 0, data.Length)
        output.Flush()
    End Sub
End Module
