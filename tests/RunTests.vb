Imports System.Diagnostics

''' <summary>
''' A collection run over the switch stand-in (stubs/SwitchStub), made as FrmMain's Report button
''' makes it, once for the tests of this class: then the conversation browser and the report of
''' the run.
''' </summary>
Public Class RunFixture
    Implements IDisposable
    ''' <summary>
    ''' This folder comes from FreshDatabase. It receives the switch logs now and the report files
    ''' in TheReportOfTheRunIsWrittenIntoTheReportsFolder.
    ''' </summary>
    Public ReadOnly Folder As String
    ''' <summary>
    ''' AddGroup below must give "Lab" the id 3, the first free one after the template's groups 1
    ''' and 2.
    ''' </summary>
    Public ReadOnly Group As New ComboItem("Lab", 3)

    Public Sub New()
        Folder = FreshDatabase()
        Dim log1 As String = Path.Combine(Folder, "sw1.log")
        ' SW1 and SW2 share this log. "show logging" returns all six lines, and "| include reload"
        ' returns the two lines that hold "reload": the ap2 line and the last one.
        File.WriteAllLines(log1, New String() {
            "*Mar  1 00:01:00: %SYS-5-CONFIG_I: Configured from console by admin's terminal",
            "*Mar  1 00:02:00: %DHCP-6-MAP: end-ap-dhcp-mapping ap1 done",
            "  pool ap1",
            "*Mar  1 00:03:00: %ACCESS-6-RELOAD: ap2 reload requested",
            "*Mar  1 00:04:00: %DHCP-6-MAP: end-ap-dhcp-mapping ap3 done",
            "System returned to ROM by reload"})
        Dim stub As New ProcessStartInfo("mono", "SwitchStub.exe 127.0.0.1 SW1 admin secret " & log1 & " 127.0.0.2 SW2 admin secret " & log1)
        stub.UseShellExecute = False
        stub.RedirectStandardOutput = True
        stub.RedirectStandardInput = True
        Switches = Process.Start(stub)
        ' SwitchStub prints one "listens" line after each listener starts. Reading two lines waits
        ' until both addresses accept connections.
        Switches.StandardOutput.ReadLine()
        Switches.StandardOutput.ReadLine()

        PortMonitor.AddGroup("Lab")
        PortMonitor.Create("127.0.0.1", "admin", "secret", 3)
        PortMonitor.Create("127.0.0.2", "admin", "wrong", 3)
        PortMonitor.Create("127.0.0.3", "admin", "secret", 3)
        PortMonitor.Create("127.0.0.4", "admin", "secret", 2)

        ' FrmMain's Report button, in its order.
        Assert.Equal(3, AppPaths.GetNumberSwitches(CInt(Group.Value)))
        ' Status, logs and the session count are reset before FrmStatus opens, in the same order
        ' FrmMain's Report button uses. The tests read what the run left once ShowDialog returns.
        AppPaths.ClearStatus()
        AppPaths.LogClearAll()
        TelnetSession.SetSessionCount(0)
        Using status As New FrmStatus
            status.Group = Group
            status.StartPosition = FormStartPosition.CenterParent
            status.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' This is the SwitchStub process. Dispose kills it rather than closing its input.
    ''' </summary>
    Private ReadOnly Switches As Process

    Public Sub Dispose() Implements IDisposable.Dispose
        Switches.Kill()
    End Sub
End Class

''' <summary>
''' xUnit builds one RunFixture for every test of this class, so the run happens once and each test
''' reads its results.
''' </summary>
Public Class RunTests
    Implements IClassFixture(Of RunFixture)
    Private ReadOnly Run As RunFixture

    Public Sub New(ByVal run As RunFixture)
        Me.Run = run
    End Sub

    ''' <summary>
    ''' Returns one switch's session row, with its columns in SELECT order. It fails when the host
    ''' has no row or has two. SQLite gives back integers as Long, which is why the tests compare
    ''' against 1L and 0L.
    ''' </summary>
    Private Shared Function Row(ByVal host As String) As Object()
        Using reader = AppPaths.Query("SELECT str_Prompt, int_Result, int_Total, int_Ok, int_Failed, str_Conversation FROM t_InCidents " &
                                      "JOIN Switch ON SwitchId = fk_int_AutoID_Switches WHERE HostName = @p0", host).ExecuteReader()
            Assert.True(reader.Read(), host & " has no session")
            Dim values(5) As Object
            reader.GetValues(values)
            Assert.False(reader.Read(), host & " has two sessions")
            Return values
        End Using
    End Function

    <Fact>
    Public Sub EverySwitchOfTheGroupEndsWithItsConversationAndCountsSaved()
        Assert.Equal(3, TelnetSession.GetSessionCount())
        Assert.Equal(3L, Scalar("SELECT COUNT(*) FROM t_InCidents"))

        Dim good As Object() = Row("127.0.0.1")
        Assert.Equal("SW1", good(0))
        ' SW1's counts are result 1, total 3, ok 2 and failed 1.
        Assert.Equal(New Object() {1L, 3L, 2L, 1L}, New Object() {good(1), good(2), good(3), good(4)})
        Assert.Contains("SW1#show logging", CStr(good(5)))
        Assert.Contains("by admin's terminal", CStr(good(5)))

        ' A refused password and an address where nothing answers end too, with nothing counted.
        Dim refused As Object() = Row("127.0.0.2")
        Assert.Equal(New Object() {0L, 0L}, New Object() {refused(1), refused(2)})
        Assert.Contains("% Login invalid", CStr(refused(5)))
        Dim silent As Object() = Row("127.0.0.3")
        Assert.Equal(New Object() {0L, 0L}, New Object() {silent(1), silent(2)})
        ' GetPortCount is expected to be 3 after the run.
        Assert.Equal(3, AppPaths.GetPortCount())
    End Sub

    <Fact>
    Public Sub TheBrowserShowsTheChosenSwitchsConversationLineByLine()
        Using browser As New FrmConBrowse
            browser.Show()
            Assert.Equal(New String() {"127.0.0.1", "127.0.0.2", "127.0.0.3", "127.0.0.4"}, Shown(browser.SwitchSelector.Items))
            browser.SwitchSelector.SelectedIndex = 0
            Dim lines As String() = browser.TBxConversation.Lines
            ' SwitchStub writes "SW1#" with no line break and then echoes the command, so the
            ' prompt and the command end up on one line.
            Assert.Contains("SW1#show version | include reload", lines)
            Assert.Contains("System returned to ROM by reload", lines)
            browser.SwitchSelector.SelectedIndex = 1
            Assert.Contains("% Login invalid", browser.TBxConversation.Lines)
            ' A switch with no conversation shows none, not the last one shown.
            browser.SwitchSelector.SelectedIndex = 3
            Assert.Equal("", browser.TBxConversation.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheReportOfTheRunIsWrittenIntoTheReportsFolder()
        ' These settings send the report into the run's folder and turn on CSV export.
        AppPaths.SetSettingValue("ReportsPath", Run.Folder)
        AppPaths.SetSettingValue("Report-ChkBxExportCSV", "True")
        ' The group id is passed as text. The report's first line joins it with the group name and
        ' the device type: "Report of Lab (group 3), Cisco Nexus".
        AppPaths.LogCreateInfo(CStr(Run.Group.Value), Run.Group.Key, "Cisco Nexus")
        AppPaths.LogCreateConfig("Cisco Nexus")
        Dim summary As String = AppPaths.StringReport(CInt(Run.Group.Value))

        Dim report As String = File.ReadAllText(Path.Combine(Run.Folder, "Report.txt"))
        Assert.StartsWith("Report of Lab (group 3), Cisco Nexus", report)
        Assert.Contains("Report-CheckBoxIdle = True", report)
        ' The text report separates host, prompt and counts with ", ", and the CSV file separates
        ' them with ";".
        Assert.Contains("127.0.0.1, SW1, 1, 3, 2, 1", report)
        Assert.Contains("127.0.0.1;SW1;1;3;2;1", File.ReadAllLines(Path.Combine(Run.Folder, "Report.csv")))
        ' The summary counts 3 switches and 3 sessions, with only SW1 having records. Its 2 ok and
        ' 1 failed match SW1's row.
        Assert.StartsWith("Switches in the group: 3, sessions: 3, with records: 1" & vbCrLf & "Records ok: 2, failed: 1", summary)

        ' The next run starts without the last run's report.
        AppPaths.LogClearAll()
        ' LogClearAll deletes the report file.
        Assert.False(File.Exists(Path.Combine(Run.Folder, "Report.txt")))
    End Sub

    <Fact>
    Public Sub TextBetweenPositionsAndMarkersAndTheNumbersInIt()
        Dim line As String = "  MTU 1500 bytes, BW 100000 Kbit, DLY 10 usec,"
        ' Positions are 1-based and include both ends. Characters 3 to 10 of the line are "MTU
        ' 1500".
        Assert.Equal("MTU 1500", AppPaths.TextBetween(line, 3, 10))
        ' The marker form returns the text between the end of the first marker and the start of
        ' the second. If either marker is missing, it returns an empty string.
        Assert.Equal("1500", AppPaths.TextBetween(line, "MTU ", " bytes"))
        Assert.Equal(" DLY 10 usec,", AppPaths.TextBetween(line, "Kbit,", line.Length))
        Assert.Equal("", AppPaths.TextBetween(line, "MRU ", " bytes"))
        Assert.Equal("", AppPaths.TextBetween(line, "MTU ", " octets"))
        ' NumberBetween turns the same text into a Long, and gives 0 when a marker is missing.
        ' From position 1 the text "     5" parses to 5.
        Assert.Equal(100000L, AppPaths.NumberBetween(line, "BW ", " Kbit"))
        Assert.Equal(0L, AppPaths.NumberBetween(line, "BW ", " Mbit"))
        Assert.Equal(5L, AppPaths.NumberBetween("     5 packets input, 320 bytes", 1, " packets"))
    End Sub
End Class

''' <summary>A telnet session with a device that asks for the user name again and again.</summary>
Public Class SessionTests
    ''' <summary>
    ''' The device answers every line it receives with another "Username:" prompt. The session must
    ''' still end, save a row holding the limit message, and be counted.
    ''' </summary>
    <Fact>
    Public Sub ASessionThatGivesUpAfterFourLoginPromptsIsSavedAndCounted()
        FreshDatabase()
        PortMonitor.Create("127.0.0.5", "admin", "secret", 2)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Parse("127.0.0.5"), 23)
        listener.Start()
        ' The device asks for the user name after every line it is sent, until the line closes.
        Dim device As New Threading.Thread(Sub()
                                               Try
                                                   Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                                                       Dim reader As New StreamReader(client.GetStream())
                                                       Dim writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True}
                                                       Do
                                                           writer.Write(vbCrLf & "Username: ")
                                                       Loop While reader.ReadLine() IsNot Nothing
                                                   End Using
                                               Catch ex As Exception
                                               End Try
                                           End Sub)
        device.Start()
        TelnetSession.SetSessionCount(0)
        ' LoadStatus(2) runs the collection over group 2, whose only switch is 127.0.0.5. The loop
        ' checks every 100 ms, for up to ten seconds, until the session is counted.
        AppPaths.LoadStatus(2)
        Dim deadline As Date = Now.AddSeconds(10)
        While TelnetSession.GetSessionCount() = 0 AndAlso Now < deadline
            Threading.Thread.Sleep(100)
        End While
        listener.Stop()
        Assert.Equal(1, TelnetSession.GetSessionCount())
        Assert.Contains("Превышен лимит попыток", CStr(Scalar("SELECT str_Conversation FROM t_InCidents")))
    End Sub
End Class
