Imports System.Text

''' <summary>
''' Registration: the setting names and texts of FrmRegister, the settings it keeps, and the
''' program's own registration check for FrmAbout. No key ships and none is made here.
''' </summary>
Module Registration
    ''' <summary>Settings that hold the registration.</summary>
    Public Enum SC
        Registration_Name
        Registration_Email
        Registration_Code
    End Enum

    ''' <summary>Texts that FrmRegister shows.</summary>
    Public Enum CSW
        RegThank
        RegFail
        Register
        Name
        Click_Here
        RegCmpFail
    End Enum

    ''' <summary>The name of the setting ("Registration Name"...).</summary>
    Public Function ReadApp(ByVal key As SC) As String
        Return key.ToString().Replace("_", " ")
    End Function

    Public Function ReadApp(ByVal key As CSW) As String
        Select Case key
            Case CSW.RegThank : Return "Thank you for registering!"
            Case CSW.RegFail : Return "The registration code does not fit the name and e-mail. The program is not registered."
            Case CSW.Register : Return "Register"
            Case CSW.Name : Return "Enter your name, e-mail and registration code:"
            Case CSW.Click_Here : Return "Buy a code here"
            Case Else : Return "The registration code could not be checked:"
        End Select
    End Function

    Public Function ReadSetting(ByVal key As String) As String
        Return GetSettingValue(key)
    End Function

    Public Sub WriteApp(ByVal key As String, ByVal value As String)
        SetSettingValue(key, value)
    End Sub

    ''' <summary>The text without the spaces around it.</summary>
    Public Function SafeString(ByVal text As String) As String
        Return Trim(text)
    End Function

    ''' <summary>The text in its stored form; PortMonitor.Retrieve reverses it.</summary>
    Public Function Encrypt(ByVal text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function

    ''' <summary>The program's own registration check, FrmRegister's.</summary>
    Public Function IsLicenced() As Boolean
        Using form As New FrmRegister
            Return form.CheckRegFrmRegister()
        End Using
    End Function

    Public Function ReadLicence(ByVal key As String) As String
        Return ReadSetting(key)
    End Function
End Module
