''' <summary>
''' A group of FrmMain's group list: Key is its name, shown in the list, and Value its id.
''' </summary>
Public Class ComboItem
    Public ReadOnly Key As String
    Public ReadOnly Value As Object

    Public Sub New(ByVal key As String, ByVal value As Object)
        Me.Key = key
        Me.Value = value
    End Sub

    Public Overrides Function ToString() As String
        Return Key
    End Function
End Class
