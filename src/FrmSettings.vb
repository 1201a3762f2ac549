''' <summary>
''' Lets the user choose the report output folder and manage groups and the switches in each group,
''' keeping the window position and report folder in PortMonitor settings. Load reads these settings
''' back, and close writes them. LBxGroups drives LBxSwitches: each new group selection refills the
''' switch list from that group's ID and renames the switches groupbox. Each add or edit opens
''' FrmGroup or FrmSwitch as a modal dialog with a FormAction string and the chosen ListItem, then
''' refreshes the affected list through PortMonitor once the dialog closes. The groups named
''' "Default" and "All switches" are refused for editing and removal.
''' </summary>
Public Class FrmSettings
    ''' <summary>
    ''' Runs on every close, including through CloseTSMI. A negative coordinate, such as Top = -8
    ''' when the window sits partly above the screen, is stored as "Default", so the next load keeps
    ''' the window's opening position. The report folder is saved as typed, whether or not the
    ''' folder exists.
    ''' </summary>
    Private Sub FrmSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.Top < 0 Then
            PortMonitor.UpdateSetting("Settings Window Top", "Default")
        Else
            PortMonitor.UpdateSetting("Settings Window Top", Me.Top)
        End If

        If Me.Left < 0 Then
            PortMonitor.UpdateSetting("Settings Window Left", "Default")
        Else
            PortMonitor.UpdateSetting("Settings Window Left", Me.Left)
        End If

        PortMonitor.UpdateSetting("ReportsPath", Me.TBxRepDir.Text)

    End Sub
    Private Sub FrmSettings_OnLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A position saved as "Default" leaves the window where it opens; a number goes through CInt.
        Dim SavedTop As String = PortMonitor.ReadSetting("Settings Window Top")
        Dim SavedLeft As String = PortMonitor.ReadSetting("Settings Window Left")
        If SavedTop <> "Default" Then Me.Top = CInt(SavedTop)
        If SavedLeft <> "Default" Then Me.Left = CInt(SavedLeft)
        Me.TBxRepDir.Text = PortMonitor.ReadSetting("ReportsPath")
        ' The tooltip holds the full path so it can be read even when the box is too narrow;
        ' Browse sets it again after a new folder is picked.
        Me.ToolTip.SetToolTip(TBxRepDir, TBxRepDir.Text)
        ' The group list is rebuilt only after the saved settings are applied, with the same
        ' argument of 1 used after adding or removing a group.
        PortMonitor.Populate(Me.LBxGroups, 1)

    End Sub
    ''' <summary>
    ''' Uses the same three guards as BtnEditGroup_Click, so double-clicking a group and pressing
    ''' Edit refuse the same groups.
    ''' </summary>
    Private Sub LBxGroups_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBxGroups.DoubleClick

        If Me.LBxGroups.SelectedItem Is Nothing Then
            MsgBox("You did not select a item to edit.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "Default" Then
            MsgBox("You can not edit the default group.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "All switches" Then
            MsgBox("The name ""All switches"" is reserved.  It can not be used again.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim GroupForm As New FrmGroup
        GroupForm.FormAction = "UPDATE"
        GroupForm.ActiveItem = CType(LBxGroups.SelectedItem, ListItem)
        GroupForm.StartPosition = FormStartPosition.CenterParent
        GroupForm.ShowDialog()
        ' The ID argument is read when this call starts, after the modal dialog has closed, so the
        ' list is rebuilt with the ID of the group that was just edited.
        PortMonitor.Populate(LBxGroups, CType(Me.LBxGroups.SelectedItem, ListItem).ID)

    End Sub
    Private Sub LBxGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBxGroups.SelectedIndexChanged

        ' VB evaluates this left to right as (SelectedItem Is Nothing) = False, so it is true only
        ' when a group is selected. When the selection is cleared, the switch list and caption
        ' keep their previous contents.
        If Me.LBxGroups.SelectedItem Is Nothing = False Then
            PortMonitor.Fill(Me.LBxSwitches, CType(LBxGroups.SelectedItem, ListItem).ID)
            Me.GBxSwitches.Text = "Switches in: " & CType(LBxGroups.SelectedItem, ListItem).Name
        End If

    End Sub
    Private Sub BtnBrowseRepDir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowseRepDir.Click

        ' A path that is empty, does not exist, or is not a folder, opens the dialog at C:\ instead.
        If System.IO.Directory.Exists(TBxRepDir.Text) Then
            FBrwsDSettings.SelectedPath = TBxRepDir.Text
        Else
            FBrwsDSettings.SelectedPath = "C:\"
        End If

        FBrwsDSettings.Description = "Select directory for report output"
        ' Cancelling leaves the text box and tooltip unchanged. A chosen path is only saved when
        ' the form closes.
        If (FBrwsDSettings.ShowDialog() = DialogResult.OK) Then
            TBxRepDir.Text = FBrwsDSettings.SelectedPath
            Me.ToolTip.SetToolTip(TBxRepDir, TBxRepDir.Text)
        End If

    End Sub
    Private Sub LBxSwitches_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBxSwitches.DoubleClick

        If Me.LBxSwitches.SelectedItem Is Nothing Then
            MsgBox("You did not select a item to edit.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim SwitchForm As New FrmSwitch
        SwitchForm.FormAction = "Update Switch"
        ' The switch dialog gets both the current group and the switch. The group can be the "All
        ' switches" entry here, unlike in BtnAddSwitch_Click, which swaps that entry for Default.
        SwitchForm.ActiveGroup = CType(Me.LBxGroups.SelectedItem, ListItem)
        SwitchForm.ActiveItem = CType(Me.LBxSwitches.SelectedItem, ListItem)
        SwitchForm.StartPosition = FormStartPosition.CenterParent
        SwitchForm.ShowDialog()
        PortMonitor.Fill(Me.LBxSwitches, CType(Me.LBxGroups.SelectedItem, ListItem).ID)

    End Sub
    Private Sub BtnEditGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEditGroup.Click

        If LBxGroups.SelectedItem Is Nothing Then
            MsgBox("You did not select a item to edit.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "Default" Then
            MsgBox("You can not edit the default group.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "All switches" Then
            MsgBox("The name ""All switches"" is reserved.  It can not be used again.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim GroupForm As New FrmGroup
        GroupForm.FormAction = "UPDATE"
        GroupForm.ActiveItem = CType(Me.LBxGroups.SelectedItem, ListItem)
        GroupForm.StartPosition = FormStartPosition.CenterParent
        GroupForm.ShowDialog()
        PortMonitor.Populate(LBxGroups, CType(Me.LBxGroups.SelectedItem, ListItem).ID)

    End Sub
    Private Sub BtnAddGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddGroup.Click

        ' With INSERT, no ActiveItem is set, so FrmGroup gets only the action.
        Dim GroupForm As New FrmGroup
        GroupForm.FormAction = "INSERT"
        GroupForm.StartPosition = FormStartPosition.CenterParent
        GroupForm.ShowDialog()
        PortMonitor.Populate(LBxGroups, 1)

    End Sub
    Private Sub BtnRemGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemGroup.Click

        If LBxGroups.SelectedItem Is Nothing Then
            ' Every message in this handler comes from StringResources by numeric key. The
            ' confirmation below joins one key's text, the group name and the texts of two more
            ' keys.
            MsgBox(StringResources.GetString(-1148904200), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "Default" Then
            MsgBox(StringResources.GetString(-1148904238), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf CType(LBxGroups.SelectedItem, ListItem).Name = "All switches" Then
            MsgBox(StringResources.GetString(-1148904152), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Answer As MsgBoxResult = MsgBox(StringResources.GetString(-1148904070) & CType(Me.LBxGroups.SelectedItem, ListItem).Name & StringResources.GetString(-1148904096) & StringResources.GetString(-1148904103), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        ' Only a Yes answer goes on to remove the group.
        If Answer = MsgBoxResult.No Then
            Exit Sub
        End If

        ' After removal, the list is rebuilt with 1 rather than with the removed group's ID.
        PortMonitor.RemoveGroup(CType(Me.LBxGroups.SelectedItem, ListItem).ID)
        PortMonitor.Populate(Me.LBxGroups, 1)

    End Sub
    Private Sub BtnAddSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddSwitch.Click

        Dim SwitchForm As New FrmSwitch
        SwitchForm.FormAction = "Create Switch"
        ' A ListItem named "All switches" is swapped for a new ListItem("Default", 2), so the
        ' switch dialog gets that group instead. Any other selection is passed through unchanged.
        If CType(Me.LBxGroups.SelectedItem, ListItem).Name = "All switches" Then
            'If all switches are selected, the default group is selected for the new switch
            SwitchForm.ActiveGroup = New ListItem("Default", 2)
        Else
            SwitchForm.ActiveGroup = CType(Me.LBxGroups.SelectedItem, ListItem)
        End If

        SwitchForm.StartPosition = FormStartPosition.CenterParent
        SwitchForm.ShowDialog()
        ' The refill uses the group that is still selected. After adding under "All switches", it
        ' therefore uses that entry's ID, not 2.
        PortMonitor.Fill(Me.LBxSwitches, CType(Me.LBxGroups.SelectedItem, ListItem).ID)

    End Sub
    Private Sub BtnEditSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEditSwitch.Click

        ' Mirrors LBxSwitches_DoubleClick: both open FrmSwitch with "Update Switch" and refill the
        ' list for the selected group afterwards.
        If LBxSwitches.SelectedItem Is Nothing Then
            MsgBox("You did not select a item to edit.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim SwitchForm As New FrmSwitch
        SwitchForm.FormAction = "Update Switch"
        SwitchForm.ActiveGroup = CType(LBxGroups.SelectedItem, ListItem)
        SwitchForm.ActiveItem = CType(LBxSwitches.SelectedItem, ListItem)
        SwitchForm.StartPosition = FormStartPosition.CenterParent
        SwitchForm.ShowDialog()
        PortMonitor.Fill(LBxSwitches, CType(LBxGroups.SelectedItem, ListItem).ID)

    End Sub
    Private Sub CloseTSMI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseTSMI.Click
        Me.Close()
    End Sub
    Private Sub BtnRemSwitch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemSwitch.Click

        If Me.LBxSwitches.SelectedItem Is Nothing Then
            MsgBox("You did not select a group to remove.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The switch name is read before removal, so the prompt can still show it.
        Dim Answer As MsgBoxResult = MsgBox("Remove switch: " & CType(Me.LBxSwitches.SelectedItem, ListItem).Name, MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        If Answer = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The switch is removed by its ID, then only the switch list is refilled for the group
        ' still selected. The group list is not rebuilt.
        PortMonitor.RemoveSwitch(CType(Me.LBxSwitches.SelectedItem, ListItem).ID)
        PortMonitor.Fill(Me.LBxSwitches, CType(Me.LBxGroups.SelectedItem, ListItem).ID)

    End Sub
End Class
