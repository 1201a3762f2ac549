''' <summary>
''' STAND-IN for the program's hidden string table, which is not part of this source. It decodes
''' nothing: GetString returns a marker, "#" and the id's own digits, which is not the hidden text.
''' The same id gives the same marker and different ids give different markers, so code that
''' stores and reads back under one id still meets itself.
''' </summary>
Public NotInheritable Class StringResources

    Public Shared Function GetString(ByVal id As Integer) As String
        Return "#" & CStr(id)
    End Function
End Class
