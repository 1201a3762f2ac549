' STAND-IN for network switches, which are devices: it speaks a switch's telnet dialogue on port
' 23 of loopback addresses, so that TelnetSession can log in to it on this machine.
' Arguments, five for each switch: address host-name user password log-file, e.g.
'   mono SwitchStub.exe 127.0.0.1 SW1 admin secret sw1.log 127.0.0.2 SW2 admin secret sw2.log
' It asks for the user name and password (three tries, then it closes the line), prompts with
' "<host name>#", echoes each command and answers it from the log: "show logging" with the whole
' log, "... | include WORD" with the log's lines that hold WORD, any other command with nothing.
' When no command comes for a second it closes the line. It runs until its input ends.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module SwitchStub
    Sub Main(ByVal args() As String)
        For i As Integer = 0 To args.Length - 5 Step 5
            Dim listener As New TcpListener(IPAddress.Parse(args(i)), 23)
            Dim host As String = args(i + 1), user As String = args(i + 2), password As String = args(i + 3)
            Dim log() As String = File.ReadAllLines(args(i + 4))
            listener.Start()
            Dim server As New Thread(Sub()
                                         Do
                                             Dim client As TcpClient = listener.AcceptTcpClient()
                                             Dim session As New Thread(Sub() Talk(client, host, user, password, log))
                                             session.Start()
                                         Loop
                                     End Sub)
            server.Start()
            Console.WriteLine("Switch " & host & " listens on " & args(i) & ":23")
        Next
        ' The switches are off when the program that started them closes their input.
        Console.In.ReadToEnd()
        Environment.Exit(0)
    End Sub

    Private Sub Talk(ByVal client As TcpClient, ByVal host As String, ByVal user As String, ByVal password As String, ByVal log() As String)
        Try
            Dialogue(client, host, user, password, log)
        Catch ex As IOException
            ' The caller closed the line.
        End Try
        ' The line is closed as a switch closes it: the caller reads its end, and what the caller
        ' still sends is read, so that the line is not reset under it.
        Try
            client.Client.Shutdown(SocketShutdown.Send)
            client.ReceiveTimeout = 1000
            Dim rest(255) As Byte
            While client.GetStream().Read(rest, 0, rest.Length) > 0
            End While
        Catch ex As Exception
        End Try
        client.Close()
    End Sub

    Private Sub Dialogue(ByVal client As TcpClient, ByVal host As String, ByVal user As String, ByVal password As String, ByVal log() As String)
        Dim reader As New StreamReader(client.GetStream(), Text.Encoding.ASCII)
        Dim writer As New StreamWriter(client.GetStream(), Text.Encoding.ASCII) With {.AutoFlush = True}
        writer.Write(vbCrLf & "User Access Verification" & vbCrLf)
        For tries As Integer = 1 To 4
            If tries = 4 Then Return
            writer.Write(vbCrLf & "Username: ")
            Dim name As String = reader.ReadLine()
            writer.Write("Password: ")
            Dim typed As String = reader.ReadLine()
            If name Is Nothing OrElse typed Is Nothing Then Return
            If name = user AndAlso typed = password Then Exit For
            writer.Write(vbCrLf & "% Login invalid" & vbCrLf)
        Next
        writer.Write(vbCrLf & host & "#")
        client.ReceiveTimeout = 1000
        Try
            Dim command As String = reader.ReadLine()
            While command IsNot Nothing
                writer.Write(command & vbCrLf)
                For Each line As String In Answer(command, log)
                    writer.Write(line & vbCrLf)
                Next
                writer.Write(host & "#")
                command = reader.ReadLine()
            End While
        Catch ex As IOException
            ' No command for a second: the session is over.
        End Try
    End Sub

    Private Function Answer(ByVal command As String, ByVal log() As String) As IEnumerable(Of String)
        If command.Trim() = "show logging" Then Return log
        Dim filter As Integer = command.IndexOf("| include ")
        If filter < 0 Then Return New String() {}
        Dim word As String = command.Substring(filter + 10).Trim()
        Return Array.FindAll(log, Function(line) line.Contains(word))
    End Function
End Module
