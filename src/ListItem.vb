''' <summary>
''' A name with its record id, as the group and switch lists hold them; a list shows the name.
''' </summary>
Public Class ListItem
    Public ReadOnly Name As String
    Public ReadOnly ID As Integer

    Public Sub New(ByVal name As String, ByVal id As Integer)
        Me.Name = name
        Me.ID = id
    End Sub

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
