''' <summary>The start: My.Application's main form with its resources.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainFormBuildsWithItsIconAndMenuImages()
        ' The form is only constructed and never shown, so these checks cover what construction
        ' alone sets up.
        Using main As New FrmMain
            Assert.NotNull(main.Icon)
            Assert.NotNull(main.SettingsMenuItem.Image)
            Assert.NotNull(main.MainPictureBox.Image)
            Assert.Equal(3, main.PortTypeComboBox.Items.Count)
        End Using
    End Sub
End Class
