''' <summary>Groups and switches through FrmSettings, FrmGroup and FrmSwitch, as File > Settings opens them.</summary>
Public Class SettingsTests

    ''' <summary>
    ''' Returns an answer for the modal FrmGroup: it types the name and saves. When saving is
    ''' refused the dialog stays visible and is cancelled, so any message boxes that save and cancel
    ''' open need their own answers queued after this one.
    ''' </summary>
    Private Shared Function Group(ByVal name As String) As Action(Of Form)
        Return Sub(form)
                   Dim dialog As FrmGroup = CType(form, FrmGroup)
                   dialog.NameTextBox.Text = name
                   dialog.SaveButton.PerformClick()
                   If dialog.Visible Then dialog.CancelButton.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Returns an answer for the modal FrmSwitch. It works like Group, but with host, user and
    ''' password fields, and an optional group picked by its shown text.
    ''' </summary>
    Private Shared Function Switch(ByVal host As String, ByVal user As String, ByVal password As String, Optional ByVal group As String = Nothing) As Action(Of Form)
        Return Sub(form)
                   Dim dialog As FrmSwitch = CType(form, FrmSwitch)
                   dialog.TBxHostName.Text = host
                   dialog.TBxUserName.Text = user
                   dialog.TBxPassword.Text = password
                   ' Array.IndexOf gives -1 for a name that is not listed, and that clears the
                   ' selection instead of failing.
                   If group IsNot Nothing Then dialog.CBxGroups.SelectedIndex = Array.IndexOf(Shown(dialog.CBxGroups.Items), group)
                   dialog.BtnSave.PerformClick()
                   If dialog.Visible Then dialog.BtnCancel.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Selects a list entry by its shown text. A missing name gives index -1, so nothing is
    ''' selected.
    ''' </summary>
    Private Shared Sub Choose(ByVal list As ListBox, ByVal name As String)
        list.SelectedIndex = Array.IndexOf(Shown(list.Items), name)
    End Sub

    ''' <summary>
    ''' Looks up the GroupId of the switch with this host name through the SwitchGroup link. The
    ''' host is passed as the query's first value.
    ''' </summary>
    Private Shared Function GroupOf(ByVal host As String) As Object
        Return Scalar("SELECT GroupId FROM SwitchGroup JOIN Switch USING (SwitchId) WHERE HostName = @p0", host)
    End Function

    <Fact>
    Public Sub GroupsAreAddedRenamedAndRemovedAndTheRulesRefuse()
        FreshDatabase()
        Using settings As New FrmSettings
            settings.Show()
            ' A fresh database lists only these two entries, "All switches" first.
            Assert.Equal(New String() {"All switches", "Default"}, Shown(settings.LBxGroups.Items))

            Expect(Group("Core"))
            settings.BtnAddGroup.PerformClick()
            Expect(Group("Lab"))
            settings.BtnAddGroup.PerformClick()
            Assert.Equal(New String() {"All switches", "Default", "Core", "Lab"}, Shown(settings.LBxGroups.Items))

            ' A name that exists is refused, and the dialog is then cancelled.
            Expect(Group("Core"), Reply(DialogResult.OK), Reply(DialogResult.Yes))
            ' Answers run in order: the dialog saves and is refused, the OK answer takes the
            ' message box, then cancelling asks again and Yes confirms.
            settings.BtnAddGroup.PerformClick()
            Assert.Equal("Group ""Core"" already exists in the Database", Messages(0))
            ' The count stays at one, so the refused save wrote nothing.
            Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM Groups WHERE Name = 'Core'"))

            Choose(settings.LBxGroups, "Lab")
            Expect(Group("Core"), Reply(DialogResult.OK), Reply(DialogResult.Yes))
            ' Renaming to a name another group has is refused in the same way as adding one.
            settings.BtnEditGroup.PerformClick()
            Assert.Equal("Group ""Core"" already exists in the Database", Messages(0))
            Expect(Group("Edge"))
            settings.BtnEditGroup.PerformClick()
            Assert.Equal(New String() {"All switches", "Default", "Core", "Edge"}, Shown(settings.LBxGroups.Items))

            Choose(settings.LBxGroups, "Default")
            Expect(Reply(DialogResult.OK))
            ' The edit dialog never opens here. Only the refusal message box is queued and
            ' answered.
            settings.BtnEditGroup.PerformClick()
            Assert.Equal("You can not edit the default group.", Messages(0))
            Choose(settings.LBxGroups, "All switches")
            Expect(Reply(DialogResult.OK))
            settings.BtnRemGroup.PerformClick()
            ' Exactly one message box is answered, and no group dialog opens for "All switches".
            Assert.Single(Messages)

            ' Removing a group moves its switches to "Default".
            PortMonitor.Create("sw-edge", "u", "p", CInt(Scalar("SELECT GroupId FROM Groups WHERE Name = 'Edge'")))
            Choose(settings.LBxGroups, "Edge")
            Expect(Reply(DialogResult.Yes))
            settings.BtnRemGroup.PerformClick()
            Assert.Equal(New String() {"All switches", "Default", "Core"}, Shown(settings.LBxGroups.Items))
            ' 2 is the GroupId the tests take for "Default" in a fresh database, so the switch of
            ' "Edge" now belongs to "Default".
            Assert.Equal(2L, GroupOf("sw-edge"))
            ' Expect clears the queue, so this checks only the answers given since the last
            ' Expect.
            Assert.True(AllAnswered())
        End Using
    End Sub

    <Fact>
    Public Sub GroupNamesRefuseForbiddenCharactersAsTyped()
        FreshDatabase()
        Using dialog As New FrmGroup
            dialog.Show()
            ' Press returns True when the handler leaves the key unhandled, so "a" is accepted.
            Assert.True(Press(dialog.NameTextBox, "a"c))
            Expect(Reply(DialogResult.OK))
            ' The refused "*" is marked handled, and the message box it raises is answered by the
            ' Reply queued above.
            Assert.False(Press(dialog.NameTextBox, "*"c))
            Assert.StartsWith("The following characters are not allowed:", Messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchesAreAddedEditedMovedAndRemovedAndTheRulesRefuse()
        FreshDatabase()
        PortMonitor.AddGroup("Core")
        Using settings As New FrmSettings
            settings.Show()
            Choose(settings.LBxGroups, "Core")
            Expect(Switch("sw1", "admin", "secret"))
            settings.BtnAddSwitch.PerformClick()
            Assert.Equal(New String() {"sw1"}, Shown(settings.LBxSwitches.Items))
            Dim stored As String = CStr(Scalar("SELECT Password FROM Switch WHERE HostName = 'sw1'"))
            ' The typed password is not stored as typed, but Retrieve turns the stored value back
            ' into it.
            Assert.NotEqual("secret", stored)
            Assert.Equal("secret", PortMonitor.Retrieve(stored))

            ' From "All switches" a new switch goes to "Default".
            Choose(settings.LBxGroups, "All switches")
            Expect(Switch("sw2", "admin", "two"))
            settings.BtnAddSwitch.PerformClick()
            ' As in the group test, GroupId 2 is "Default".
            Assert.Equal(2L, GroupOf("sw2"))
            Assert.Equal(New String() {"sw1", "sw2"}, Shown(settings.LBxSwitches.Items))

            Expect(Switch("", "admin", "x"), Reply(DialogResult.OK), Reply(DialogResult.Yes))
            settings.BtnAddSwitch.PerformClick()
            ' Both texts are checked in order: the empty host is refused first, then cancelling
            ' asks about lost changes.
            Assert.Equal(New String() {Message.EmptyHostName, Message.AllChangesLost}, Messages.ToArray())
            Expect(Switch("sw1", "admin", "x"), Reply(DialogResult.OK), Reply(DialogResult.Yes))
            settings.BtnAddSwitch.PerformClick()
            Assert.Equal("A Switch with HostName sw1 already exists.", Messages(0))
            ' Neither refused add stored a row, so only sw1 and sw2 exist.
            Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM Switch"))

            ' Edit shows the password as typed, and moves the switch to another group.
            Choose(settings.LBxSwitches, "sw2")
            Dim shownPassword As String = Nothing
            ' Reads the password box before the shared answer overwrites it, to see what the edit
            ' dialog showed.
            Expect(Sub(form)
                       shownPassword = CType(form, FrmSwitch).TBxPassword.Text
                       Switch("sw2b", "root", "new", "Core")(form)
                   End Sub)
            settings.BtnEditSwitch.PerformClick()
            Assert.Equal("two", shownPassword)
            ' GroupId 3 is "Core", the first group added after the fresh database was made.
            Assert.Equal(3L, GroupOf("sw2b"))
            Choose(settings.LBxSwitches, "sw2b")
            Expect(Switch("sw1", "root", "new"), Reply(DialogResult.OK), Reply(DialogResult.Yes))
            settings.BtnEditSwitch.PerformClick()
            Assert.Equal("A Switch with HostName sw1 already exists.", Messages(0))

            Choose(settings.LBxGroups, "Core")
            Assert.Equal(New String() {"sw1", "sw2b"}, Shown(settings.LBxSwitches.Items))
            Choose(settings.LBxSwitches, "sw1")
            Expect(Reply(DialogResult.Yes))
            settings.BtnRemSwitch.PerformClick()
            Assert.Equal(New String() {"sw2b"}, Shown(settings.LBxSwitches.Items))
            ' Removing a switch leaves no SwitchGroup rows that point to a missing switch.
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM SwitchGroup WHERE SwitchId NOT IN (SELECT SwitchId FROM Switch)"))
            Assert.True(AllAnswered())
        End Using
    End Sub

    <Fact>
    Public Sub TheWindowKeepsItsPlaceAndReportsFolder()
        ' The returned folder exists on disk, so it serves as a real reports folder.
        Dim folder As String = FreshDatabase()
        Using settings As New FrmSettings
            settings.Show()
            Assert.Equal(New Point(100, 100), settings.Location)
            settings.TBxRepDir.Text = folder
            settings.Location = New Point(150, 60)
            ' Closing keeps the location and folder, which the next instance reads back.
            settings.Close()
        End Using
        Using settings As New FrmSettings
            settings.Show()
            Assert.Equal(folder, settings.TBxRepDir.Text)
            Assert.Equal(New Point(150, 60), settings.Location)
            ' A window closed past the top edge keeps its left, and an empty folder box browses from C:\.
            settings.Location = New Point(150, -40)
            settings.TBxRepDir.Text = ""
            Expect(Sub(dialog) dialog.DialogResult = DialogResult.Cancel)
            settings.BtnBrowseRepDir.PerformClick()
            Assert.True(AllAnswered())
            ' With the box empty, the browser was started at C:\ before it was cancelled.
            Assert.Equal("C:\", settings.FBrwsDSettings.SelectedPath)
            settings.Close()
        End Using
        Using settings As New FrmSettings
            settings.Show()
            Assert.Equal(150, settings.Left)
        End Using
    End Sub
End Class
