Imports System.IO, System.Net, System.Net.Sockets

''' <summary>
''' Drives one Telnet session to a switch: OnRead collects each chunk into output and passes it to
''' Reply, and when the device closes the link the output becomes TrackRecord rows plus one saved
''' session row.
''' </summary>
Public NotInheritable Class TelnetSession
    ''' <summary>
    ''' Counts finished sessions; every ending path in Connect and OnRead increments it once with
    ''' Interlocked, since reads complete on pool threads.
    ''' </summary>
    Private Shared SessionCount As Integer = 0
    Private hostName As String, userName As String, password As String, recordCount, okCount As Integer, failedCount As Integer, loginPrompts As Integer, prompt As String, output As String, result As Integer, version As String, running As Boolean, switchId As Long
    Private records As New ArrayList
    Private Client As TcpClient
    Private buffer(255) As Byte
    Public Shared Sub SetSessionCount(ByVal val As Integer)
        TelnetSession.SessionCount = val
    End Sub
    Public Function IsRunning() As Boolean
        Return running
    End Function
    Public Sub New(ByVal switchId As Long, ByVal hostName As String, ByVal userName As String, ByVal password As String)
        Me.switchId = switchId
        Me.hostName = hostName
        Me.userName = userName
        Me.password = password
        Me.recordCount = 0
        Me.okCount = 0
        Me.failedCount = 0
        Me.prompt = String.Empty
        Me.loginPrompts = 0
    End Sub
    Public Shared Function GetSessionCount() As Integer
        Return TelnetSession.SessionCount
    End Function
    Public Sub Connect()
        Try
            running = True
            ' Port 23 is the standard Telnet port; a failed connect is saved at once with result 0
            ' and the exception message as output.
            Client = New TcpClient(Me.hostName, 23)
            Client.ReceiveTimeout = 2000
            Client.SendTimeout = 2000
            Client.GetStream().BeginRead(buffer, 0, 255, New AsyncCallback(AddressOf OnRead), Nothing)
        Catch ex As Exception
            result = 0
            running = False
            output = ex.Message
            Me.SaveSession()
            Threading.Interlocked.Increment(SessionCount)
        End Try
    End Sub
    Private Sub OnRead(r As IAsyncResult)
        Try
            Dim readCount As Integer = Client.GetStream().EndRead(r)
            ' A zero-byte read means the device closed the connection, so output is complete and
            ' is parsed now; result becomes 1 only when ParseOutput found a record.
            If readCount < 1 Then
                ParseOutput()
                ExtractSummary()
                Client.Close()
                If records.Count > 0 Then
                    result = 1
                    ExecuteRecords()
                Else : result = 0
                End If
                Me.SaveSession()
                running = False
                Threading.Interlocked.Increment(SessionCount)
                Return
            End If
            Dim s As String = System.Text.Encoding.ASCII.GetString(buffer, 0, readCount)
            output += s
            Me.Reply(s)
            ' Reply has already disconnected after too many login prompts, so the session is saved
            ' without issuing another read.
            If loginPrompts > 3 Then
                Me.SaveSession()
                Threading.Interlocked.Increment(SessionCount)
                Return
            End If
            Client.GetStream().BeginRead(buffer, 0, 255, New AsyncCallback(AddressOf OnRead), Nothing)
        Catch ex As Exception
            MsgBox(Loc.GetReadStr & ex.Message)
            running = False
            result = 0
            Disconnect()
            Me.SaveSession()
            Threading.Interlocked.Increment(SessionCount)
        End Try
    End Sub
    Private Sub Reply(s As String)
        ' The first chunk with # (or >) fixes the prompt: spaces and control characters are
        ' stripped and the text from the marker on is cut, so CR LF SW1# yields SW1.
        If InStr(s, "#", CompareMethod.Binary) And prompt = String.Empty Then
            prompt = Trim(System.Text.RegularExpressions.Regex.Replace(s, "[^\w\p{P}~`<>\^\*+=|\\(){}]", String.Empty))
            prompt = Mid(prompt, 1, InStr(prompt, "#", CompareMethod.Binary) - 1)
        End If
        If InStr(s, ">", CompareMethod.Binary) And prompt = String.Empty Then
            prompt = Trim(System.Text.RegularExpressions.Regex.Replace(s, "[^\w\p{P}~`<>\^\*+=|\\(){}]", String.Empty))
            prompt = Mid(prompt, 1, InStr(prompt, ">", CompareMethod.Binary) - 1)
        End If
        ' Each chunk containing NAME:, in any case, sends the user name again; a fourth such
        ' prompt adds a note to output and disconnects.
        If InStr(s.ToUpper, "NAME:", CompareMethod.Binary) Then
            loginPrompts += 1
            Me.WriteLine(userName)
            If loginPrompts > 3 Then
                output += "Превышен лимит попыток подключения с паролем: "
                Disconnect()
                running = False
                Return
            End If
            Return
        End If
        If InStr(s.ToUpper, "PASSWORD:", CompareMethod.Binary) Then
            ' After the password, commands are sent in order: the log that ParseOutput scans comes
            ' from show logging, and the line holding show version | include reload marks where
            ' ExtractSummary starts collecting.
            Me.WriteLine(PortMonitor.Retrieve(password))
            Me.WriteLine("terminal length 0")
            Me.WriteLine("show logging")
            Me.WriteLine(vbLf)
            Me.WriteLine("show version | include reload")
            Me.WriteLine("show lldp neighbors detail")
            Return
        End If
    End Sub
    Private Sub WriteLine(s As String)
        ' A fresh writer per call is only flushed, never disposed, since disposing a StreamWriter
        ' closes the underlying network stream.
        Dim writer As New StreamWriter(Client.GetStream())
        writer.Write(s + vbLf)
        writer.Flush()
        Return
    End Sub
    ''' <summary>
    ''' Splits output into blocks: a line with either marker starts a new block and stores the
    ''' previous one, later lines are joined on without separators, and the prompt line stores the
    ''' last block and stops the scan.
    ''' </summary>
    Public Sub ParseOutput()
        Dim lines() As String, line As String, FoundEnd As Boolean, buf As String = String.Empty
        FoundEnd = False
        lines = output.Split(vbCrLf)
        For Each line In lines
            If (InStr(line, "end-ap-dhcp-mapping", CompareMethod.Binary) Or InStr(line, "%ACCESS-6-RELOAD:", CompareMethod.Binary)) Then
                FoundEnd = True
                If buf.Length > 0 Then
                    ' A block with both markers counts twice in recordCount.
                    If InStr(buf, "end-ap-dhcp-mapping", CompareMethod.Binary) Then
                        recordCount += 1
                        okCount += 1
                    End If
                    If InStr(buf, "%ACCESS-6-RELOAD:", CompareMethod.Binary) Then
                        recordCount += 1
                        failedCount += 1
                    End If
                    records.Add(New TrackRecord(switchId, buf))
                End If
                buf = line
            ElseIf FoundEnd AndAlso Not (line = vbLf + prompt + "#" Or line = vbLf + prompt + ">") Then
                buf += line
            End If
            ' Example: A end-ap-dhcp-mapping, x, B %ACCESS-6-RELOAD:, y, prompt line gives two
            ' records, okCount 1, failedCount 1; without a prompt line the last block is not
            ' stored.
            If FoundEnd And (line = vbLf + prompt + "#" Or line = vbLf + prompt + ">") Then
                If InStr(buf, "end-ap-dhcp-mapping", CompareMethod.Binary) Then
                    recordCount += 1
                    okCount += 1
                End If
                If InStr(buf, "%ACCESS-6-RELOAD:", CompareMethod.Binary) Then
                    recordCount += 1
                    failedCount += 1
                End If
                records.Add(New TrackRecord(switchId, buf))
                Exit For
            End If
        Next
    End Sub
    Public Sub ExtractSummary()
        Dim lines() As String, line As String, StartFound As Boolean
        StartFound = False
        lines = output.Split(vbCrLf)
        For Each line In lines
            If InStr(line, "show version | include reload") Then
                StartFound = True
            End If
            If StartFound Then
                version += line
            End If
        Next
        ' Any # in the collected text, or nothing collected, replaces version with an error text.
        If InStr(version, "#") Or version = Nothing Then
            version = "Ошибка получения версии ОС! НЕ найдено начало строки при отправке комманды! #"
        Else
            ' Keeps text after the command echo, splits on LF and drops the last two pieces:
            ' pieces a, b, c, d leave a and b; fewer than three leave version empty.
            version = Mid(version, InStr(version, "show version | include reload") + Len("show version | include reload"))
            Dim versionLines() As String = version.Split(vbLf)
            version = String.Empty
            Dim i As Integer
            For i = 0 To versionLines.Length - 3
                version += versionLines(i) & vbCrLf
            Next
        End If
    End Sub
    Public Sub Disconnect()
        If Client IsNot Nothing AndAlso Client.Connected Then Client.Close()
        Return
    End Sub
    ''' <summary>
    ''' Runs each record's ToDelimited text as a non-query; per-record failures stay inside each
    ''' SqlRunner and are not checked here.
    ''' </summary>
    Public Sub ExecuteRecords()
        running = True
        Try
            Dim record As TrackRecord
            For Each record In records
                Dim runner As New SqlRunner(record.ToDelimited(), False)
                runner.Execute()
            Next
        Catch ex As Exception
            MsgBox(Loc.GetCmdChangeEx() & ex.Message)
        Finally
            running = False
        End Try
    End Sub
    Public Sub SaveSession()
        running = True
        Try
            ' Values are concatenated between Loc separators, with the three text fields passed
            ' through print2sql and the current time in ticks last.
            Dim sql As String = Loc.GetInsertCmd() & switchId & Loc.NextValue & print2sql(prompt) & Loc.NextValue & print2sql(output) & Loc.NextValue & print2sql(version) & Loc.NextValue & result & Loc.NextValue & recordCount & Loc.NextValue & okCount & Loc.NextValue & failedCount & Loc.NextValue & Now.Ticks & "');"
            Dim runner As New SqlRunner(sql, False)
            runner.Execute()
        Catch ex As Exception
            MsgBox(Loc.GetConSwOutEx() & ex.Message)
        Finally
            running = False
        End Try
    End Sub
End Class
