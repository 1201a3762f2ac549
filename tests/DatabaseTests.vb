''' <summary>The database file, its template and the settings store (FrmMain_Load's calls in its order).</summary>
Public Class DatabaseTests

    ''' <summary>
    ''' The database is closed first, and AppName gets a fresh Guid so that no setting or file from
    ''' an earlier run can be found under the new name. The assert below requires that the computed
    ''' DatabaseFile does not exist yet.
    ''' </summary>
    <Fact>
    Public Sub FirstStartMakesTheDatabaseFromTheTemplateAndOpensIt()
        SqlRunner.CloseDatabase()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "switchwatch-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppPaths.AppName = "SwitchWatch" & Guid.NewGuid().ToString("N")
        ' The path starts with the value GetRegSettingValue returns for the new folder. The last
        ' assert expects that value to have been stored for the next start.
        AppPaths.DatabaseFile = AppPaths.GetRegSettingValue(folder) & AppPaths.AppName & StringResources.GetString(-1148908446)
        Assert.False(File.Exists(AppPaths.DatabaseFile))

        ' FrmMain_Load's steps run in order. The first open happens while no file exists, FileCopy
        ' then writes the template to DatabaseFile, and the close and reopen make the connection
        ' use the copied file before SetGlobals runs.
        SqlRunner.OpenDatabase()
        AppPaths.FileCopy(AppPaths.DatabaseFile)
        SqlRunner.CloseDatabase()
        SqlRunner.OpenDatabase()
        AppPaths.SetGlobals()

        Assert.Equal(folder, Path.GetDirectoryName(AppPaths.DatabaseFile))
        Dim query As New SqlRunner("SELECT Name FROM Groups ORDER BY GroupId", True)
        query.Execute()
        Assert.True(query.WasSuccessful(), query.GetErrorMessage())
        Dim names As New List(Of String)
        While query.GetReader().Read()
            names.Add(CStr(query.GetReader()(0)))
        End While
        ' The template holds exactly two groups. "All switches" has id 1, which
        ' PortMonitor.InGroup treats as every switch, and "Default" has id 2, where RemoveGroup
        ' moves switches.
        Assert.Equal(New String() {"All switches", "Default"}, names.ToArray())
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM t_InCidents"))
        ' The folder is saved for the program's next start.
        Assert.Equal(folder & Path.DirectorySeparatorChar, AppPaths.GetRegSettingValue("elsewhere"))
    End Sub

    ''' <summary>
    ''' Each value is written through one writer and read back through a different reader, so all of
    ''' these calls must share one store. A key that was never written reads back empty instead of
    ''' failing.
    ''' </summary>
    <Fact>
    Public Sub SettingsKeptUnderOneNameReadBackUnderEveryOtherAfterReopening()
        FreshDatabase()
        AppPaths.SetSettingValue("ReportsPath", "/tmp/one")
        PortMonitor.UpdateSetting("Report-NUDIdle", "42")
        AppPaths.SetValue("Report-CBxIdle", "ns")
        WriteApp("Registration Name", "Ann")
        ' The close and reopen show the values reached the database file and were not only held by
        ' the open connection.
        SqlRunner.CloseDatabase()
        SqlRunner.OpenDatabase()

        Assert.Equal("/tmp/one", PortMonitor.ReadSetting("ReportsPath"))
        Assert.Equal("42", ReadSetting("Report-NUDIdle"))
        Assert.Equal("ns", AppPaths.GetSettingValue("Report-CBxIdle"))
        Assert.Equal("Ann", AppPaths.GetValue("Registration Name"))
        Assert.Equal("", AppPaths.GetSettingValue("No such key"))
    End Sub

    <Fact>
    Public Sub WithoutTheDatabaseFileSqlRunnerFailsWithItsMessage()
        SqlRunner.CloseDatabase()
        ' This random file name in the temp folder is never created. OpenDatabase does not throw
        ' on it; the failure only shows once Execute runs.
        AppPaths.DatabaseFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
        SqlRunner.OpenDatabase()
        Dim query As New SqlRunner("SELECT 1", True)
        query.Execute()
        Assert.False(query.WasSuccessful())
        Assert.Equal(Loc.GetDbEx() & "Невозможно найти БД!!", query.GetErrorMessage())
        Assert.Equal("-1", query.GetErrorCode())
    End Sub
End Class
