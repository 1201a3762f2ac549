''' <summary>
''' Shows the stored incident conversation for a switch chosen from a combo box, and keeps the
''' conversation box stretched with the form. Load records the starting height and fills the
''' selector through PortMonitor. Each selection queries on that switch's ID and writes the result
''' into the text box. Resize uses the saved height to change the box by the same amount as the
''' form.
''' </summary>
Public Class FrmConBrowse
    ''' <summary>
    ''' Form height at the last resize; it is zero until Load runs, which lets Resize skip its
    ''' adjustment.
    ''' </summary>
    Private SaveHeight As Integer

    Private Sub CloseMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseMenuItem.Click
        Me.Close()
    End Sub

    Private Sub FrmConBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set load variables
        SaveHeight = Me.Height
        'load combo box
        PortMonitor.LoadSwitches(Me.SwitchSelector)
    End Sub

    Private Sub SwitchSelector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchSelector.SelectedIndexChanged
        'procedure definitions
        Dim SQL As String
        Dim Query As SqlRunner

        'build SQL to extract historic conversation for particular switch
        SQL = "SELECT str_Conversation FROM t_InCidents WHERE fk_int_AutoID_Switches = " & CType(Me.SwitchSelector.SelectedItem, ListItem).ID

        'execute SQL
        Query = New SqlRunner(SQL, True)
        Query.Execute()

        'cycle through results; a switch without incidents shows none
        Me.TBxConversation.Text = String.Empty
        If Query.WasSuccessful() = True Then
            If Query.GetReader().HasRows = True Then
                ' Each row replaces the text rather than appending, so the box ends with the last
                ' row read.
                While Query.GetReader().Read = True
                    Me.TBxConversation.Text = PortMonitor.CRAdjust(CStr(Query.GetReader()("str_Conversation")))
                End While
            End If
        Else
            MsgBox("Database SELECT FAILED - " & Query.GetErrorMessage(), MsgBoxStyle.Critical)
        End If

        'focus
        Me.TBxConversation.Focus()
        Me.TBxConversation.SelectionStart = 0
        Me.TBxConversation.SelectionLength = 0
    End Sub

    Private Sub FrmConBrowse_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'make sure correct sizing is applied
        If SaveHeight > 0 Then
            ' Adds the change in form height, so a form going from 400 to 450 makes the box 50
            ' taller.
            Me.TBxConversation.Height = Me.TBxConversation.Height + (Me.Height - SaveHeight)
            Me.Refresh()
        End If
        SaveHeight = Me.Height
    End Sub
End Class
