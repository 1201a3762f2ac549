''' <summary>
''' Dialog that adds a new group or renames an existing one, chosen by FormAction being "INSERT" or
''' "UPDATE". The caller sets FormAction, and ActiveItem for updates, before the form loads. Saving
''' and cancelling both go through Close; the TriggerClose flag tells FormClosing whether to ask for
''' cancel confirmation or to write through PortMonitor, and a failed write cancels the close so the
''' user can edit the name. Key presses in the name box are filtered to block the characters listed
''' in the warning message.
''' </summary>
Public Class FrmGroup
    Private _FormAction As String
    Private _ActiveItem As ListItem
    ''' <summary>
    ''' True means a close counts as a cancel and asks for confirmation; only the Save button clears
    ''' it, and only for one closing attempt.
    ''' </summary>
    Private TriggerClose As Boolean = True

#Region "Constructor"

    Private Sub FrmGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case Me.FormAction
            Case Is = "INSERT" 'new record
                Me.Text = "Adding New Group"
            Case Is = "UPDATE" 'existing record
                Me.Text = "Editing Existing Group"
                ' ActiveItem must already be set for UPDATE, since its name is read here.
                Me.NameTextBox.Text = _ActiveItem.Name
        End Select
    End Sub

    Private Sub FrmGroup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TriggerClose = True Then
            If MsgBox("Do you really want to cancel?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        Else
            Select Case Me.FormAction
                Case Is = "INSERT" 'new record
                    ' A failed add keeps the dialog open; the flag goes back to True so a later
                    ' close through the title bar asks before cancelling.
                    e.Cancel = Not (PortMonitor.AddGroup(Me.NameTextBox.Text))
                    TriggerClose = True
                Case Is = "UPDATE" 'existing record
                    ' UpdateGroup returning False is taken to mean the name already exists; only
                    ' that case keeps the form open.
                    If PortMonitor.UpdateGroup(CStr(Me.ActiveItem.ID), Me.NameTextBox.Text) = True Then
                    Else
                        MsgBox("Group """ & Me.NameTextBox.Text & """ already exists in the Database", MsgBoxStyle.Exclamation)
                        e.Cancel = True
                        TriggerClose = True
                    End If
            End Select
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Me.TriggerClose = False
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.TriggerClose = True
        Me.Close()
    End Sub
#End Region

#Region "Variables"

    Public Property FormAction() As String
        Get
            Return _FormAction
        End Get
        Set(ByVal value As String)
            _FormAction = value
        End Set
    End Property

    Public Property ActiveItem() As ListItem
        Get
            Return _ActiveItem
        End Get
        Set(ByVal value As ListItem)
            _ActiveItem = value
        End Set
    End Property
#End Region


    Private Sub TBxGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NameTextBox.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        Select Case KeyAscii
            Case 34 'double quote
                GoTo invalidchar
            Case 42 'asterisk
                GoTo invalidchar
            Case 47 'forward slash
                GoTo invalidchar
            Case 58 'colon
                GoTo invalidchar
            Case 60 'less than
                GoTo invalidchar
            Case 62 'greater than
                GoTo invalidchar
            Case 63 'question
                GoTo invalidchar
            Case 92 'backslash 
                GoTo invalidchar
            Case 124 'pipe
                GoTo invalidchar
        End Select
        GoTo checkkey

invalidchar:
        ' Zero marks the key as rejected for the check below; for example typing "?" (63) jumps
        ' here, shows the message and ends with Handled set.
        KeyAscii = 0

        'display
        MsgBox("The following characters are not allowed:" & vbCrLf & _
               "double quote" & vbCrLf & _
               "asterisk" & vbCrLf & _
               "forward slash" & vbCrLf & _
               "colon" & vbCrLf & _
               "less than sign" & vbCrLf & _
               "greater than sign" & vbCrLf & _
               "question mark" & vbCrLf & _
               "backslash" & vbCrLf & _
               "pipe sign", MsgBoxStyle.Exclamation)

checkkey:
        'check KeyAsc
        If KeyAscii = 0 Then
            ' Handled stops the text box from inserting the rejected character.
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub
End Class
