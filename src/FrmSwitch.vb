' Dialog for adding or editing a switch's host name, user name, password and group. The caller
' sets FormAction first, along with ActiveGroup for a new switch or ActiveItem for an existing
' one, because Load reads them. Save and Cancel both just close the form, and FormClosing uses
' bolCanClose to tell them apart: it asks before discarding, or saves through PortMonitor and
' keeps the dialog open if saving fails.
Imports System.Data.SQLite

Public Class FrmSwitch
    Private strFormAction As String
    Private itmActiveItem As ListItem
    Private itmActiveGroup As ListItem
    ''' <summary>
    ''' True means the next close discards changes and must be confirmed. Only Save sets it False,
    ''' and each failed save sets it back so a later title-bar close asks again.
    ''' </summary>
    Private bolCanClose As Boolean
    
#Region "Properties"
    Public Property FormAction() As String
        Get
            Return strFormAction
        End Get
        Set(ByVal value As String)
            strFormAction = value
        End Set
    End Property

    Public Property ActiveItem() As ListItem
        Get
            Return itmActiveItem
        End Get
        Set(ByVal value As ListItem)
            itmActiveItem = value
        End Set
    End Property

    Public Property ActiveGroup() As ListItem
        Get
            Return itmActiveGroup
        End Get
        Set(ByVal value As ListItem)
            itmActiveGroup = value
        End Set
    End Property
#End Region

    Sub New()
        bolCanClose = True
        InitializeComponent()
    End Sub

    Private Sub FrmSwitch_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If bolCanClose = True Then
            Dim mbrAnswer As MsgBoxResult = MsgBox(Message.AllChangesLost, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If mbrAnswer = MsgBoxResult.No Then
                e.Cancel = True
            End If

        Else
            ' An empty host name stops the save and keeps the dialog open.
            If TBxHostName.Text.Length < 1 Then
                MsgBox(Message.EmptyHostName, MsgBoxStyle.Exclamation)
                e.Cancel = True
                bolCanClose = True
                Exit Sub
            End If

            Select Case FormAction
                Case "Create Switch"
                    ' The dialog stays open when Create returns False.
                    e.Cancel = Not (PortMonitor.Create(TBxHostName.Text, TBxUserName.Text, TBxPassword.Text, CType(CBxGroups.SelectedItem, ListItem).ID))
                    bolCanClose = True
                Case "Update Switch"
                    ' A False result from Update is reported as a duplicate host name.
                    If PortMonitor.Update(ActiveItem.ID, TBxHostName.Text, TBxUserName.Text, TBxPassword.Text, CType(CBxGroups.SelectedItem, ListItem).ID) = False Then
                        MsgBox("A Switch with HostName " & TBxHostName.Text & " already exists.", MsgBoxStyle.Exclamation)
                        e.Cancel = True
                        bolCanClose = True
                    End If
            End Select
        End If
    End Sub

    Private Sub FrmSwitch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case FormAction
            Case "Create Switch"
                Text = "Add New Switch"
                ' A new switch starts in the group the caller passed as ActiveGroup.
                PortMonitor.PopulateList(CBxGroups, ActiveGroup.ID, 2)
            Case "Update Switch"
                Text = "Update Switch"
                LoadSwitch(ActiveItem.ID)
        End Select
    End Sub

    Private Sub Cancel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        bolCanClose = True
        Me.Close()
    End Sub

    Private Sub Add(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        bolCanClose = False
        Me.Close()
    End Sub

#Region "Routines"
    ''' <summary>
    ''' Reads the switch row joined to its group. The stored password goes through
    ''' PortMonitor.Retrieve before it is shown, and the group list is filled using the row's
    ''' GroupId. If several rows match, the last one read wins.
    ''' </summary>
    Private Sub LoadSwitch(ByVal IntRecordId As String)
        Dim strProp As String = "SELECT HostName, UserName, Password, GroupId from Switch INNER JOIN SwitchGroup USING (SwitchId) " & _
                                "WHERE SwitchId = " & IntRecordId & ""
        Dim dbdProp As New SqlRunner(strProp, True)
        dbdProp.Execute()

        If dbdProp.WasSuccessful Then
            If dbdProp.GetReader().HasRows Then
                While dbdProp.GetReader().Read
                    TBxHostName.Text = dbdProp.GetReader()("HostName")
                    TBxUserName.Text = dbdProp.GetReader()("UserName")
                    TBxPassword.Text = PortMonitor.Retrieve(dbdProp.GetReader()("Password"))
                    PortMonitor.PopulateList(CBxGroups, dbdProp.GetReader()("GroupId"), 2)
                End While
            End If
        Else
            MsgBox("Failed to open database --- " & dbdProp.GetErrorMessage, MsgBoxStyle.Critical)
        End If
    End Sub

#End Region

    '' Do not allows these characters to be put into the box.
    Private Sub CheckForBadCharacters(ByVal Sender As Object, ByVal e As KeyPressEventArgs) Handles TBxHostName.KeyPress
        ' The listed codes are the ASCII codes of the characters named in the message. For
        ' example, typing '?' gives 63, which is set to 0, so Handled becomes True and the key
        ' never reaches the box.
        Dim intAsk = Asc(e.KeyChar)

        Select Case intAsk
            Case 42, 34, 92, 47, 124, 60, 62, 58, 63
                intAsk = 0
                MsgBox("Host Names cannot contain any of the following: <>|\*?/"":")
        End Select

        If intAsk = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

End Class
