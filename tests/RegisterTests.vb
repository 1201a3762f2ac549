''' <summary>Help > Register and Help > About: the program's own registration check stays in force.</summary>
Public Class RegisterTests

    ''' <summary>
    ''' The registration code is refused, but the entries must still be saved.
    ''' </summary>
    <Fact>
    Public Sub RegisterSavesTheEntriesAndTheCheckRefusesTheCode()
        FreshDatabase()
        Using main As New FrmMain
            ' Expect receives the steps in the order the dialogs open: filling and submitting
            ' FrmRegister, then an OK for each of the two message boxes.
            Expect(Sub(form)
                       Dim register As FrmRegister = CType(form, FrmRegister)
                       register.TBxName.Text = "Ann Lee"
                       register.TBxEmail.Text = "ann@example.com"
                       register.TBxCode.Text = "ABCD-1234-EFGH"
                       register.BtnReg.PerformClick()
                   End Sub, Reply(DialogResult.OK), Reply(DialogResult.OK))
            main.RegisterMenuItem.PerformClick()
            ' A refused code gives two messages in turn: first one beginning with the RegCmpFail
            ' text, then the RegFail text. The main window's title stays the same.
            Assert.StartsWith(ReadApp(CSW.RegCmpFail), Messages(0))
            Assert.Equal(ReadApp(CSW.RegFail), Messages(1))
            Assert.Equal(StringResources.GetString(-1148908090), main.Text)
        End Using
        ' A new FrmRegister shows the stored entries again, and the Register button is still
        ' enabled and still labelled Register.
        Assert.Equal("ann@example.com", ReadSetting("Registration Email"))

        Expect(Reply(DialogResult.OK))
        Using register As New FrmRegister
            register.Show()
            Assert.Equal(New String() {"Ann Lee", "ann@example.com", "ABCD-1234-EFGH"}, New String() {register.TBxName.Text, register.TBxEmail.Text, register.TBxCode.Text})
            Assert.True(register.BtnReg.Enabled)
            Assert.Equal(ReadApp(CSW.Register), register.BtnReg.Text)
        End Using
    End Sub

    ''' <summary>
    ''' An e-mail with no "@" fails before the code is checked, so exactly one message, RegFail,
    ''' appears.
    ''' </summary>
    <Fact>
    Public Sub AnEmailOutsideThePatternIsRefusedBeforeTheCode()
        FreshDatabase()
        Using register As New FrmRegister
            register.Show()
            register.TBxName.Text = "Ann Lee"
            register.TBxEmail.Text = "ann at example"
            Expect(Reply(DialogResult.OK))
            register.BtnReg.PerformClick()
            Assert.Equal(New String() {ReadApp(CSW.RegFail)}, Messages.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' On a fresh database About shows the not-registered text and a version line.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsTheVersionAndThatTheProgramIsNotRegistered()
        FreshDatabase()
        Using about As New FrmAbout
            about.Show()
            Assert.Equal("На данный момент программа НЕ зарегистрированна!", about.LblReg.Text)
            Assert.StartsWith("Версия: ", about.LblVersion.Text)
        End Using
    End Sub
End Class
