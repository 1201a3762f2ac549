Imports System.Data.SQLite
Imports System.IO

Module AppPaths
    Public AppName As String
    Public DatabaseFile As String
    Public HelpFile As String
    Public NotInheritable Class EmptyMarker
    End Class

    ''' <summary>Ticks at the start of the last run (ClearStatus): its t_InCidents rows are the later ones.</summary>
    Private RunStart As Long

#Region "Database and settings"
    ''' <summary>The folder saved for the program (SetGlobals saves it), else defaultFolder; it ends with a separator.</summary>
    Public Function GetRegSettingValue(ByVal defaultFolder As String) As String
        Return GetSetting(AppName, "Settings", "Folder", defaultFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
    End Function

    ''' <summary>Saves the folder of the open database for the program's next start.</summary>
    Public Sub SetGlobals()
        SaveSetting(AppName, "Settings", "Folder", Path.GetDirectoryName(DatabaseFile))
    End Sub

    ''' <summary>Makes a new database at target from the template swtchwctl.sql that ships beside the program.</summary>
    Public Sub FileCopy(ByVal target As String)
        Dim template As String = Path.Combine(Path.GetDirectoryName(GetType(SqlRunner).Assembly.Location), "swtchwctl.sql")
        Using db As New SQLiteConnection("Data Source=" & target)
            db.Open()
            Using cmd As New SQLiteCommand(File.ReadAllText(template), db)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A command on the open database with @p0, @p1... bound to values.</summary>
    Friend Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As SQLiteCommand
        Query = New SQLiteCommand(sql, New SqlRunner(sql, False).GetConnection())
        For i As Integer = 0 To values.Length - 1
            Query.Parameters.AddWithValue("@p" & i, values(i))
        Next
    End Function

    ''' <summary>The value kept under key in the database; empty text when there is none.</summary>
    Public Function GetSettingValue(ByVal key As String) As String
        Return Convert.ToString(Query("SELECT Value FROM Settings WHERE Name = @p0", key).ExecuteScalar())
    End Function

    Public Sub SetSettingValue(ByVal key As String, ByVal value As String)
        Query("INSERT OR REPLACE INTO Settings (Name, Value) VALUES (@p0, @p1)", key, value).ExecuteNonQuery()
    End Sub

    Public Function GetValue(ByVal key As String) As String
        Return GetSettingValue(key)
    End Function

    Public Sub SetValue(ByVal key As String, ByVal value As String)
        SetSettingValue(key, value)
    End Sub

    ''' <summary>The text in the user's language: no translation ships, so the text as it is.</summary>
    Public Function GetLangString(ByVal text As String) As String
        Return text
    End Function

    ''' <summary>The text as it may stand inside a quoted SQL literal.</summary>
    Public Function print2sql(ByVal text As String) As String
        Return Replace(text, "'", "''")
    End Function
#End Region

#Region "Registration"
    Public Function GetLength(ByVal text As String) As String
        Return SafeString(text)
    End Function

    ''' <summary>STAND-IN: the key text is hidden and no decoder ships, so it comes back undecoded.</summary>
    Public Function DecodeKeyText(ByVal hidden As String) As String
        Return hidden
    End Function
#End Region

#Region "Groups"
    ''' <summary>Adds the groups from firstId on as ComboItems and selects the one whose id is selectId, else the first item.</summary>
    Public Sub PopulateComboGroups(ByVal combo As ComboBox, ByVal selectId As String, ByVal firstId As Integer)
        For Each group As ListItem In PortMonitor.Groups(firstId)
            combo.Items.Add(New ComboItem(group.Name, group.ID))
            If CStr(group.ID) = selectId Then combo.SelectedIndex = combo.Items.Count - 1
        Next
        If combo.SelectedIndex < 0 AndAlso combo.Items.Count > 0 Then combo.SelectedIndex = 0
    End Sub

    Public Function GetNumberSwitches(ByVal groupId As Integer) As Integer
        Return CInt(Query("SELECT COUNT(*) FROM Switch WHERE " & PortMonitor.InGroup, groupId).ExecuteScalar())
    End Function
#End Region

#Region "Collection run"
    ''' <summary>Starts a run: the ports and the report count the sessions saved from now on.</summary>
    Public Sub ClearStatus()
        RunStart = Now.Ticks
    End Sub

    ''' <summary>Removes the report files of the last run.</summary>
    Public Sub LogClearAll()
        File.Delete(ReportFile(".txt"))
        File.Delete(ReportFile(".csv"))
    End Sub

    ''' <summary>Opens one telnet session to each switch of the group (1: all switches).</summary>
    Public Sub LoadStatus(ByVal groupId As Integer)
        Dim sessions As New List(Of TelnetSession)
        Using reader As SQLiteDataReader = Query("SELECT SwitchId, HostName, UserName, Password FROM Switch WHERE " & PortMonitor.InGroup, groupId).ExecuteReader()
            While reader.Read()
                sessions.Add(New TelnetSession(reader.GetInt64(0), reader.GetString(1), reader.GetString(2), reader.GetString(3)))
            End While
        End Using
        For Each session As TelnetSession In sessions
            session.Connect()
        Next
    End Sub

    ''' <summary>The ports (interface blocks) of the sessions saved in this run.</summary>
    Public Function GetPortCount() As Integer
        Dim count As SQLiteCommand = Query("SELECT IFNULL(SUM(int_Total), 0) FROM t_InCidents WHERE int_Ticks >= @p0", RunStart)
        ' The status window asks while the sessions save: one at a time on the shared connection.
        SyncLock count.Connection
            Return CInt(count.ExecuteScalar())
        End SyncLock
    End Function

    ''' <summary>Text between start and finish of line, each a 1-based position or a marker: the text
    ''' begins after a start marker and ends before a finish marker. Empty when a marker is missing.</summary>
    Public Function TextBetween(ByVal line As String, ByVal start As Object, ByVal finish As Object) As String
        Dim first, last As Integer
        If TypeOf start Is String Then
            first = InStr(line, CStr(start))
            If first = 0 Then Return String.Empty
            first += Len(CStr(start))
        Else
            first = CInt(start)
        End If
        If TypeOf finish Is String Then
            last = InStr(first, line, CStr(finish)) - 1
            If last < 0 Then Return String.Empty
        Else
            last = CInt(finish)
        End If
        Return Mid(line, first, Math.Max(last - first + 1, 0))
    End Function

    ''' <summary>The number between start and finish, as TextBetween takes them.</summary>
    Public Function NumberBetween(ByVal line As String, ByVal start As Object, ByVal finish As Object) As Long
        Return CLng(Val(TextBetween(line, start, finish)))
    End Function
#End Region

#Region "Report"
    Private Function ReportFile(ByVal extension As String) As String
        Return Path.Combine(GetSettingValue("ReportsPath"), "Report" & extension)
    End Function

    ''' <summary>Starts the report of the run: the group, the collector and the report template.</summary>
    Public Sub LogCreateInfo(ByVal groupId As String, ByVal groupName As String, ByVal collector As String)
        Dim text As String = "Report of " & groupName & " (group " & groupId & "), " & collector & ", " & Now.ToString() & vbCrLf & "Template:" & vbCrLf
        Using reader As SQLiteDataReader = Query("SELECT Name, Value FROM Settings WHERE Name LIKE 'Report-%' ORDER BY Name").ExecuteReader()
            While reader.Read()
                text &= "  " & reader.GetString(0) & " = " & Convert.ToString(reader(1)) & vbCrLf
            End While
        End Using
        File.WriteAllText(ReportFile(".txt"), text)
    End Sub

    ''' <summary>Adds each switch of the run with its counts to the report, and to a CSV file when the template asks.</summary>
    Public Sub LogCreateConfig(ByVal collector As String)
        Dim text As String = "Switches (" & collector & "): host, prompt, result, total, ok, failed" & vbCrLf
        Dim csv As String = "Host;Prompt;Result;Total;Ok;Failed" & vbCrLf
        Using reader As SQLiteDataReader = Query("SELECT HostName, str_Prompt, int_Result, int_Total, int_Ok, int_Failed FROM t_InCidents " &
                                                 "LEFT JOIN Switch ON SwitchId = fk_int_AutoID_Switches WHERE int_Ticks >= @p0 ORDER BY HostName", RunStart).ExecuteReader()
            While reader.Read()
                Dim values(5) As String
                For i As Integer = 0 To 5
                    values(i) = Convert.ToString(reader(i))
                Next
                text &= "  " & String.Join(", ", values) & vbCrLf
                csv &= String.Join(";", values) & vbCrLf
            End While
        End Using
        File.AppendAllText(ReportFile(".txt"), text)
        If GetSettingValue("Report-ChkBxExportCSV") = "True" Then File.WriteAllText(ReportFile(".csv"), csv)
    End Sub

    ''' <summary>The summary of the run over the group.</summary>
    Public Function StringReport(ByVal groupId As Integer) As String
        Using reader As SQLiteDataReader = Query("SELECT COUNT(*), IFNULL(SUM(int_Result), 0), IFNULL(SUM(int_Ok), 0), IFNULL(SUM(int_Failed), 0) " &
                                                 "FROM t_InCidents WHERE int_Ticks >= @p0", RunStart).ExecuteReader()
            reader.Read()
            Return "Switches in the group: " & GetNumberSwitches(groupId) & ", sessions: " & reader(0) & ", with records: " & reader(1) & vbCrLf &
                   "Records ok: " & reader(2) & ", failed: " & reader(3) & vbCrLf & "Report: " & ReportFile(".txt") & vbCrLf & vbCrLf & "View the report?"
        End Using
    End Function
#End Region
End Module
