Imports System.IO, System.Net, System.Net.Sockets

Public NotInheritable Class TelnetSession
    Private Shared C As Integer = 0
    Private addr As String, login As String, passwd As String, s_count, succefull_c As Integer, UnSuccefull_c As Integer, login_c As Integer, sW_prmt As String, s_output As String, result As Integer, res_str As String, is_open As Boolean, sstamp As Long
    Private lst As New ArrayList
    Private Client As TcpClient
    Private sbr(255) As Byte
    Public Shared Sub SetSessionCount(ByVal val As Integer)
        TelnetSession.C = val
    End Sub
    Public Function IsRunning() As Boolean
        Return is_open
    End Function
    Public Sub New(ByVal sstamp As Long, ByVal address As String, ByVal settings As String, ByVal passwd As String)
        Me.sstamp = sstamp
        Me.addr = address
        Me.login = settings
        Me.passwd = passwd
        Me.s_count = 0
        Me.succefull_c = 0
        Me.UnSuccefull_c = 0
        Me.sW_prmt = String.Empty
        Me.login_c = 0
    End Sub
    Public Shared Function GetSessionCount() As Integer
        Return TelnetSession.C
    End Function
    Public Sub Connect()
        Try
            is_open = True
            Client = New TcpClient(Me.addr, 23)
            Client.ReceiveTimeout = 2000
            Client.SendTimeout = 2000
            Client.GetStream().BeginRead(sbr, 0, 255, New AsyncCallback(AddressOf conn_sync), Nothing)
        Catch ex As Exception
            result = 0
            is_open = False
            s_output = ex.Message
            Me.SaveSession()
            Threading.Interlocked.Increment(C)
        End Try
    End Sub
    Private Sub conn_sync(r As IAsyncResult)
        Try
            Dim readCount As Integer = Client.GetStream().EndRead(r)
            If readCount < 1 Then
                ParseOutput()
                ExtractSummary()
                Client.Close()
                If lst.Count > 0 Then
                    result = 1
                    ExecuteRecords()
                Else : result = 0
                End If
                Me.SaveSession()
                is_open = False
                Threading.Interlocked.Increment(C)
                Return
            End If
            Dim s As String = System.Text.Encoding.ASCII.GetString(sbr, 0, readCount)
            s_output += s
            Me.conn_sync(s)
            If login_c > 3 Then
                Me.SaveSession()
                Threading.Interlocked.Increment(C)
                Return
            End If
            Client.GetStream().BeginRead(sbr, 0, 255, New AsyncCallback(AddressOf conn_sync), Nothing)
        Catch ex As Exception
            MsgBox(Loc.GetReadStr & ex.Message)
            is_open = False
            result = 0
            Disconnect()
            Me.SaveSession()
            Threading.Interlocked.Increment(C)
        End Try
    End Sub
    Private Sub conn_sync(s As String)
        If InStr(s, "#", CompareMethod.Binary) And sW_prmt = String.Empty Then
            sW_prmt = Trim(System.Text.RegularExpressions.Regex.Replace(s, "[^\w\p{P}~`<>\^\*+=|\\(){}]", String.Empty))
            sW_prmt = Mid(sW_prmt, 1, InStr(sW_prmt, "#", CompareMethod.Binary) - 1)
        End If
        If InStr(s, ">", CompareMethod.Binary) And sW_prmt = String.Empty Then
            sW_prmt = Trim(System.Text.RegularExpressions.Regex.Replace(s, "[^\w\p{P}~`<>\^\*+=|\\(){}]", String.Empty))
            sW_prmt = Mid(sW_prmt, 1, InStr(sW_prmt, ">", CompareMethod.Binary) - 1)
        End If
        If InStr(s.ToUpper, "NAME:", CompareMethod.Binary) Then
            login_c += 1
            Me.WriteLine(login)
            If login_c > 3 Then
                s_output += "Превышен лимит попыток подключения с паролем: "
                Disconnect()
                is_open = False
                Return
            End If
            Return
        End If
        If InStr(s.ToUpper, "PASSWORD:", CompareMethod.Binary) Then
            Me.WriteLine(PortMonitor.Retrieve(passwd))
            Me.WriteLine("terminal length 0")
            Me.WriteLine("show logging")
            Me.WriteLine(vbLf)
            Me.WriteLine("show version | include reload")
            Me.WriteLine("show lldp neighbors detail")
            Return
        End If
    End Sub
    Private Sub WriteLine(s As String)
        Dim W As New StreamWriter(Client.GetStream())
        W.Write(s + vbLf)
        W.Flush()
        Return
    End Sub
    Public Sub ParseOutput()
        Dim lines() As String, line As String, FoundEnd As Boolean, buf As String = String.Empty
        FoundEnd = False
        lines = s_output.Split(vbCrLf)
        For Each line In lines
            If (InStr(line, "end-ap-dhcp-mapping", CompareMethod.Binary) Or InStr(line, "%ACCESS-6-RELOAD:", CompareMethod.Binary)) Then
                FoundEnd = True
                If buf.Length > 0 Then
                    If InStr(buf, "end-ap-dhcp-mapping", CompareMethod.Binary) Then
                        s_count += 1
                        succefull_c += 1
                    End If
                    If InStr(buf, "%ACCESS-6-RELOAD:", CompareMethod.Binary) Then
                        s_count += 1
                        UnSuccefull_c += 1
                    End If
                    lst.Add(New TrackRecord(sstamp, buf))
                End If
                buf = line
            ElseIf FoundEnd AndAlso Not (line = vbLf + sW_prmt + "#" Or line = vbLf + sW_prmt + ">") Then
                buf += line
            End If
            If FoundEnd And (line = vbLf + sW_prmt + "#" Or line = vbLf + sW_prmt + ">") Then
                If InStr(buf, "end-ap-dhcp-mapping", CompareMethod.Binary) Then
                    s_count += 1
                    succefull_c += 1
                End If
                If InStr(buf, "%ACCESS-6-RELOAD:", CompareMethod.Binary) Then
                    s_count += 1
                    UnSuccefull_c += 1
                End If
                lst.Add(New TrackRecord(sstamp, buf))
                Exit For
            End If
        Next
    End Sub
    Public Sub ExtractSummary()
        Dim lines() As String, line As String, StartFounded As Boolean
        StartFounded = False
        lines = s_output.Split(vbCrLf)
        For Each line In lines
            If InStr(line, "show version | include reload") Then
                StartFounded = True
            End If
            If StartFounded Then
                res_str += line
            End If
        Next
        If InStr(res_str, "#") Or res_str = Nothing Then
            res_str = "Ошибка получения версии ОС! НЕ найдено начало строки при отправке комманды! #"
        Else
            res_str = Mid(res_str, InStr(res_str, "show version | include reload") + Len("show version | include reload"))
            Dim sps() As String = res_str.Split(vbLf)
            res_str = String.Empty
            Dim i As Integer
            For i = 0 To sps.Length - 3
                res_str += sps(i) & vbCrLf
            Next
        End If
    End Sub
    Public Sub Disconnect()
        If Client IsNot Nothing AndAlso Client.Connected Then Client.Close()
        Return
    End Sub
    Public Sub ExecuteRecords()
        is_open = True
        Try
            Dim itm As TrackRecord
            For Each itm In lst
                Dim qr As New SqlRunner(itm.ToDelimited(), False)
                qr.Execute()
            Next
        Catch ex As Exception
            MsgBox(Loc.GetCmdChangeEx() & ex.Message)
        Finally
            is_open = False
        End Try
    End Sub
    Public Sub SaveSession()
        is_open = True
        Try
            Dim S_temp As String = Loc.GetInsertCmd() & sstamp & Loc.GetLogDevice() & print2sql(sW_prmt) & Loc.GetLogFirm() & print2sql(s_output) & Loc.GetLogFirm() & print2sql(res_str) & Loc.GetLogFirm() & result & Loc.GetLogTotlDevCmd() & s_count & Loc.GetLogOkTotal() & succefull_c & Loc.GetLogOkTotal() & UnSuccefull_c & Loc.GetLogOkTotal() & Now.Ticks & "');"
            Dim qr As New SqlRunner(S_temp, False)
            qr.Execute()
        Catch ex As Exception
            MsgBox(Loc.GetConSwOutEx() & ex.Message)
        Finally
            is_open = False
        End Try
    End Sub
End Class
