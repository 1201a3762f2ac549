Imports System.Data.SQLite

''' <summary>
''' Groups and switches in the database, the lists that show them, and the settings store under
''' the names FrmSettings uses.
''' </summary>
Public NotInheritable Class PortMonitor
    ''' <summary>The switches of group @p0; group 1 ("All switches") holds every switch.</summary>
    Friend Const InGroup As String = "(@p0 = 1 OR SwitchId IN (SELECT SwitchId FROM SwitchGroup WHERE GroupId = @p0))"

#Region "Lists"
    Friend Shared Function Groups(ByVal firstId As Integer) As List(Of ListItem)
        Return Items(Query("SELECT GroupId, Name FROM Groups WHERE GroupId >= @p0 ORDER BY GroupId", firstId))
    End Function

    Private Shared Function Items(ByVal cmd As SQLiteCommand) As List(Of ListItem)
        Items = New List(Of ListItem)
        Using reader As SQLiteDataReader = cmd.ExecuteReader()
            While reader.Read()
                Items.Add(New ListItem(reader.GetString(1), reader.GetInt32(0)))
            End While
        End Using
    End Function

    ''' <summary>Shows rows in the list and selects the one whose id is selectId.</summary>
    Private Shared Sub Show(ByVal list As ListControl, ByVal shown As IList, ByVal rows As List(Of ListItem), ByVal selectId As Integer)
        shown.Clear()
        For Each row As ListItem In rows
            shown.Add(row)
            If row.ID = selectId Then list.SelectedIndex = shown.Count - 1
        Next
    End Sub

    ''' <summary>Every group.</summary>
    Public Shared Sub Populate(ByVal list As ListBox, ByVal selectId As Integer)
        Show(list, list.Items, Groups(1), selectId)
    End Sub

    ''' <summary>The groups from firstId on.</summary>
    Public Shared Sub PopulateList(ByVal list As ComboBox, ByVal selectId As Integer, ByVal firstId As Integer)
        Show(list, list.Items, Groups(firstId), selectId)
    End Sub

    ''' <summary>The switches of a group.</summary>
    Public Shared Sub Fill(ByVal list As ListBox, ByVal groupId As Integer)
        Show(list, list.Items, Items(Query("SELECT SwitchId, HostName FROM Switch WHERE " & InGroup & " ORDER BY HostName", groupId)), -1)
    End Sub

    ''' <summary>Every switch.</summary>
    Public Shared Sub LoadSwitches(ByVal list As ComboBox)
        Show(list, list.Items, Items(Query("SELECT SwitchId, HostName FROM Switch ORDER BY HostName")), -1)
    End Sub

    ''' <summary>A conversation with each line break as the text box needs it.</summary>
    Public Shared Function CRAdjust(ByVal text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(text, "\r*\n|\r", vbCrLf)
    End Function
#End Region

#Region "Changes"
    Private Shared Function Taken(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Return CInt(Query(sql, values).ExecuteScalar()) > 0
    End Function

    ''' <summary>False, after saying so, when the name is taken.</summary>
    Public Shared Function AddGroup(ByVal name As String) As Boolean
        If Taken("SELECT COUNT(*) FROM Groups WHERE Name = @p0", name) Then
            MsgBox("Group """ & name & """ already exists in the Database", MsgBoxStyle.Exclamation)
            Return False
        End If
        Query("INSERT INTO Groups (Name) VALUES (@p0)", name).ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>False when another group has the name.</summary>
    Public Shared Function UpdateGroup(ByVal id As String, ByVal name As String) As Boolean
        If Taken("SELECT COUNT(*) FROM Groups WHERE Name = @p0 AND GroupId <> @p1", name, id) Then Return False
        Query("UPDATE Groups SET Name = @p0 WHERE GroupId = @p1", name, id).ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>Removes the group; its switches go to "Default".</summary>
    Public Shared Sub RemoveGroup(ByVal id As Integer)
        Query("UPDATE SwitchGroup SET GroupId = 2 WHERE GroupId = @p0; DELETE FROM Groups WHERE GroupId = @p0", id).ExecuteNonQuery()
    End Sub

    ''' <summary>False, after saying so, when the host name is taken. The password is stored encrypted.</summary>
    Public Shared Function Create(ByVal host As String, ByVal user As String, ByVal password As String, ByVal groupId As Integer) As Boolean
        If Taken("SELECT COUNT(*) FROM Switch WHERE HostName = @p0", host) Then
            MsgBox("A Switch with HostName " & host & " already exists.", MsgBoxStyle.Exclamation)
            Return False
        End If
        Query("INSERT INTO Switch (HostName, UserName, Password) VALUES (@p0, @p1, @p2); " &
              "INSERT INTO SwitchGroup (SwitchId, GroupId) VALUES (last_insert_rowid(), @p3)", host, user, Encrypt(password), groupId).ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>False when another switch has the host name.</summary>
    Public Shared Function Update(ByVal id As Integer, ByVal host As String, ByVal user As String, ByVal password As String, ByVal groupId As Integer) As Boolean
        If Taken("SELECT COUNT(*) FROM Switch WHERE HostName = @p0 AND SwitchId <> @p1", host, id) Then Return False
        Query("UPDATE Switch SET HostName = @p1, UserName = @p2, Password = @p3 WHERE SwitchId = @p0; " &
              "INSERT OR REPLACE INTO SwitchGroup (SwitchId, GroupId) VALUES (@p0, @p4)", id, host, user, Encrypt(password), groupId).ExecuteNonQuery()
        Return True
    End Function

    Public Shared Sub RemoveSwitch(ByVal id As Integer)
        Query("DELETE FROM SwitchGroup WHERE SwitchId = @p0; DELETE FROM Switch WHERE SwitchId = @p0", id).ExecuteNonQuery()
    End Sub

    ''' <summary>The password as typed, from its stored form (the reverse of Encrypt).</summary>
    Public Shared Function Retrieve(ByVal stored As String) As String
        Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(stored))
    End Function
#End Region

#Region "Settings"
    Public Shared Function ReadSetting(ByVal key As String) As String
        Return GetSettingValue(key)
    End Function

    Public Shared Sub UpdateSetting(ByVal key As String, ByVal value As String)
        SetSettingValue(key, value)
    End Sub
#End Region
End Class
