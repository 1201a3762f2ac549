Module AppPaths
    Public DataFolder As String
    Public ScratchFolder As String
    Public StateFolder As String
    Public NotInheritable Class EmptyMarker
    End Class
End Module
