''' <summary>
''' Texts of FrmSwitch's messages.
''' </summary>
Public NotInheritable Class Message
    Public Const AllChangesLost As String = "All changes will be lost. Do you really want to close?"
    Public Const EmptyHostName As String = "The Host Name can not be empty."
End Class
