Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions

''' <summary>
''' The main window of the program. On load it works out the database and help file paths from the
''' executable's name and folder, checks that a required assembly can be loaded, and makes sure the
''' database file exists, offering to create it. It then opens the database through SqlRunner and
''' restores the saved window position, group and collector choices; FormClosing writes these back
''' and closes the database. ReportButton checks the selected group, clears the status, log and
''' session count, shows FrmStatus for that group, then logs the run and can launch a shell command.
''' The window title depends on CheckRegFrmMain, which compares a value built with EncryptFrmMain
''' and CreateKeyFrmMain against a stored setting.
''' </summary>
Public Class FrmMain

#Region "Initialization"
    ''' <summary>
    ''' The paths are set first because the database check below uses DatabaseFile and the help
    ''' provider uses HelpFile.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'INITIALIZE GLOBAL VARIABLES
        AppPaths.AppName = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
        ' The folder value, app name and suffix are joined by plain concatenation, with no
        ' separator inserted between them.
        AppPaths.DatabaseFile = AppPaths.GetRegSettingValue(Path.GetDirectoryName(Application.ExecutablePath)) & AppPaths.AppName & StringResources.GetString(-1148908446)
        AppPaths.HelpFile = AppPaths.GetRegSettingValue(Path.GetDirectoryName(Application.ExecutablePath)) & StringResources.GetString(-1148908456)

        'INITIALIZE CONTROL PROPERTIES
        RegisterMenuItem.Text = AppPaths.GetLangString(StringResources.GetString(-1148908478))   'TRANSLATE
        ' ContentsMenuItem_Click checks that this file exists before opening it.
        AppHelpProvider.HelpNamespace = AppPaths.HelpFile

        'CONFIRM THAT REQUIRED ASSEMBLIES EXIST
        Try 'TO LOAD SQLITE ASSEMBLY
            ' Assembly.Load throws if the assembly cannot be found, so the catch below ends the
            ' process with -1 before the database is touched.
            Assembly.Load(StringResources.GetString(-1148908371))
        Catch ex As Exception
            MsgBox(StringResources.GetString(-1148908338), MsgBoxStyle.Critical)
            Environment.Exit(-1)
        End Try

        'CONFIRM THAT DATABASE EXISTS
        Dim FileInfoMain As IO.FileInfo = New FileInfo(AppPaths.DatabaseFile)
        ' The create prompt appears only when the file is absent; an existing file is opened as it
        ' is.
        If Not FileInfoMain.Exists Then

            'ASK IF USER WOULD LIKE TO CREATE NEW DATABASE
            If MsgBox(StringResources.GetString(-1148908165) & AppPaths.DatabaseFile & StringResources.GetString(-1148908200), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                ' Answering No ends the process with -1.
                Environment.Exit(-1)

                'CREATE FILE BY COPYING SQLITE TEMPLATE FILE TO DB FILE NAME
            Else
                ' The database is opened only for the copy and closed again straight after; it is
                ' reopened below for the rest of the session.
                SqlRunner.OpenDatabase()
                AppPaths.FileCopy(AppPaths.DatabaseFile)
                SqlRunner.CloseDatabase()
            End If
        End If

        ' This connection stays open until FormClosing closes it.
        SqlRunner.OpenDatabase()
        AppPaths.SetGlobals()

        'RESTORE WINDOW POSITION
        Me.Top = CInt(AppPaths.GetSettingValue(StringResources.GetString(-1148908059)))
        Me.Left = CInt(AppPaths.GetSettingValue(StringResources.GetString(-1148908073)))

        ' The same title choice is made again after the registration dialog closes.
        If CheckRegFrmMain() Then Me.Text = StringResources.GetString(-1148908420) Else Me.Text = AppPaths.GetLangString(StringResources.GetString(-1148908090))
        GroupComboBox.Items.Clear()
        ' The default item is added before the groups, so the list has this entry even if
        ' PopulateComboGroups adds none. Its value is also the fallback that FormClosing saves
        ' when reading the selected group fails.
        Dim DefaultItem As New ComboItem(StringResources.GetString(-1148911083), StringResources.GetString(-1148911101))
        GroupComboBox.Items.Add(DefaultItem)
        AppPaths.PopulateComboGroups(GroupComboBox, AppPaths.GetSettingValue(StringResources.GetString(-1148910981)), 2)
        PortTypeComboBox.SelectedItem = AppPaths.GetSettingValue(StringResources.GetString(-1148911000))
        ' Focus goes to ReportButton, so Enter starts a report at once.
        Me.ReportButton.Select()
    End Sub
#End Region

#Region "Closing"
    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        'CONFIRM WINDOW POSITION IS WITHIN SCREEN BOUNDRIES
        If Me.Top < 0 Then AppPaths.SetSettingValue(StringResources.GetString(-1148908059), StringResources.GetString(-1148911016)) Else AppPaths.SetSettingValue(StringResources.GetString(-1148908059), CStr(Me.Top))
        If Me.Left < 0 Then AppPaths.SetSettingValue(StringResources.GetString(-1148908073), StringResources.GetString(-1148911016)) Else AppPaths.SetSettingValue(StringResources.GetString(-1148908073), CStr(Me.Left))

        'SAVE CURRENT GROUP SELECTION
        Try : AppPaths.SetSettingValue(StringResources.GetString(-1148910981), CStr(CType(GroupComboBox.SelectedItem, ComboItem).Value)) : Catch : AppPaths.SetSettingValue(StringResources.GetString(-1148910981), StringResources.GetString(-1148911101)) : End Try

        'SAVE LAST COLLECTOR USED
        AppPaths.SetSettingValue(StringResources.GetString(-1148911000), CStr(PortTypeComboBox.SelectedItem))

        ' The database is closed last, after all the setting writes above.
        SqlRunner.CloseDatabase()
    End Sub
#End Region

#Region "Menu Items"
    'SETTINGS MENU
    Private Sub SettingsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsMenuItem.Click

        'SAVE OUTSTANDING SETTINGS
        Dim SaveGroupID As Int32 = CInt(CType(GroupComboBox.SelectedItem, ComboItem).Value)
        ' Both selections are captured first because the group list is cleared and rebuilt after
        ' the settings dialog closes.
        Dim SaveCollector As String = CStr(PortTypeComboBox.SelectedItem)

        'ESTABLISH AND SHOW SETTINGS FORM
        Dim SettingsFrmMain As New FrmSettings
        SettingsFrmMain.StartPosition = FormStartPosition.CenterParent
        SettingsFrmMain.ShowDialog()

        'RESTORE OUTSTADING SETTINGS
        GroupComboBox.Items.Clear()
        Dim DefaultItem As New ComboItem(StringResources.GetString(-1148911083), StringResources.GetString(-1148911101))
        GroupComboBox.Items.Add(DefaultItem)
        ' The captured group ID is passed back as the item to select in the rebuilt list.
        AppPaths.PopulateComboGroups(GroupComboBox, CStr(SaveGroupID), 2)
        PortTypeComboBox.SelectedItem = SaveCollector
        Me.ReportButton.Select()
    End Sub

    'RUN REPORT
    Private Sub ReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click

        ' A group with zero switches shows a message with the group's key and stops. The next
        ' branch stops if the setting used later to view the report is empty.
        If AppPaths.GetNumberSwitches(CInt(CType(GroupComboBox.SelectedItem, ComboItem).Value)) = 0 Then
            MsgBox(StringResources.GetString(-1148911024) & CType(GroupComboBox.SelectedItem, ComboItem).Key, MsgBoxStyle.Information)
            Exit Sub
        ElseIf AppPaths.GetSettingValue(StringResources.GetString(-1148910916)).Length = 0 Then
            'ELSE IF DEFAULT REPORT IS NOT SET
            MsgBox(StringResources.GetString(-1148910935), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Status, log and session count are reset before the status form opens, so this run does
        ' not add to earlier results.
        AppPaths.ClearStatus()
        AppPaths.LogClearAll()
        TelnetSession.SetSessionCount(0)

        'DISPLAY STATUS FORM AND CONTINUATE
        Dim FrmStatusMain As New FrmStatus
        ' The group is handed over before ShowDialog. This handler resumes only after the status
        ' form closes.
        FrmStatusMain.Group = CType(GroupComboBox.SelectedItem, ComboItem)
        FrmStatusMain.StartPosition = FormStartPosition.CenterParent
        FrmStatusMain.ShowDialog()

        'SAVE REPORT INFO TO DB
        AppPaths.LogCreateInfo(CStr(CType(GroupComboBox.SelectedItem, ComboItem).Value), _
                            CType(GroupComboBox.SelectedItem, ComboItem).Key, _
                            CStr(PortTypeComboBox.SelectedItem))
        ' Run info is logged first, then the config, both for the collector that is selected now.
        AppPaths.LogCreateConfig(CStr(PortTypeComboBox.SelectedItem))

        'ASK FOR REPORT VIEW
        Dim myresult As MsgBoxResult = MsgBox(AppPaths.StringReport(CType(GroupComboBox.SelectedItem, ComboItem).Value), _
                                              MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                                              StringResources.GetString(-1148910857))

        'VIEW REPORT WHEN REQUESTED
        If myresult = MsgBoxResult.Yes Then
            ' The command is a fixed prefix plus the same setting checked at the top of this
            ' handler. Shell is called with Wait False, so the form does not wait for it.
            Dim app As String = StringResources.GetString(-1148910884) & AppPaths.GetSettingValue(StringResources.GetString(-1148910916))
            Shell(app, AppWinStyle.NormalFocus, False)
        End If

    End Sub

    'REPORT CONFIGURATION MENU
    Private Sub ReportSetupMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportSetupMenuItem.Click
        ' Each menu dialog is centred on this form and shown modally.
        Dim ReportSetupFrmMain As New FrmReport
        ReportSetupFrmMain.StartPosition = FormStartPosition.CenterParent
        ReportSetupFrmMain.ShowDialog()
    End Sub

    'BROWSE CONTACTS MENU
    Private Sub ConBrowseMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConBrowseMenuItem.Click
        Dim ConBrowseFrmMain As New FrmConBrowse
        ConBrowseFrmMain.StartPosition = FormStartPosition.CenterParent
        ConBrowseFrmMain.ShowDialog()
    End Sub

    'REGISTER MENU CLICK
    Private Sub RegisterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterMenuItem.Click
        Dim RegistrationFrmMain As New FrmRegister
        RegistrationFrmMain.StartPosition = FormStartPosition.CenterParent
        RegistrationFrmMain.ShowDialog()

        ' The title is recomputed because the registration dialog may have changed the stored
        ' values that CheckRegFrmMain reads.
        If CheckRegFrmMain() Then Me.Text = StringResources.GetString(-1148908420) Else Me.Text = AppPaths.GetLangString(StringResources.GetString(-1148908090))
    End Sub


    'ABOUT MENU CLICK
    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Dim AboutFrmMain As New FrmAbout
        AboutFrmMain.StartPosition = FormStartPosition.CenterParent
        AboutFrmMain.ShowDialog()
    End Sub

    'CONTENTS MENU CLICK
    Private Sub ContentsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsMenuItem.Click
        ' When the file is missing, the message shows only its file name, not the full path.
        If System.IO.File.Exists(AppPaths.HelpFile) Then
            Help.ShowHelp(Me, AppHelpProvider.HelpNamespace)
        Else
            MsgBox(StringResources.GetString(-1148910900) & Path.GetFileName(AppPaths.HelpFile) & StringResources.GetString(-1148910803), MsgBoxStyle.Exclamation)
        End If
    End Sub


    'EXIT MENU CLICK
    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        ' Close raises FormClosing, which saves the settings and closes the database.
        Me.Close()
    End Sub

    'OPEN REPORTS FOLDER
    Private Sub OpenReportsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenReportsMenuItem.Click
        ' This runs the same command as the report view step, without the group or switch checks.
        Dim app As String = StringResources.GetString(-1148910884) & AppPaths.GetSettingValue(StringResources.GetString(-1148910916))
        Shell(app, AppWinStyle.NormalFocus, False)
    End Sub
#End Region

    'CHECK IF REGKEY FOR MAIN FORM EXISTS
    Public Function CheckRegFrmMain() As Boolean

        'CONFIRM THAT REG KEY IS PRESENT
        If AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910840))).Length = 0 Then Return False

        'CONFIRM THAT USER KEY IS OF CORRECT FORMAT
        Dim objFormat As New Regex(StringResources.GetString(-1148910741))
        ' The function has already returned False if the first setting is empty. Here the second
        ' setting must match the stored pattern, or False is returned before any encryption.
        If Not objFormat.IsMatch(AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910754)))) Then Return False

        Try
            ' Mid is 1-based and returns from the start position to the end. If GetLength gives a
            ' 12-character string, the Base64 text is taken from character 8 on. A start below 1
            ' makes Mid throw, which the catch turns into False.
            Dim randText1 As String = Mid(EncryptFrmMain(AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910840)))), AppPaths.GetLength(AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910840)))).Length - 4)
            Dim randText2 As String = Mid(EncryptFrmMain(AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910754)))), AppPaths.GetLength(AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910754)))).Length - 4)
            Dim randText As String = randText1 & randText2

            ' One search string is replaced in the combined text, and then up to five leading
            ' characters of GetLength(randText) are appended, with the same search string replaced
            ' by a different one.
            randText = randText.Replace(StringResources.GetString(-1148910663), StringResources.GetString(-1148910671)) & Mid(AppPaths.GetLength(randText), 1, 5).Replace(StringResources.GetString(-1148910663), StringResources.GetString(-1148910679))

            'CONFIRM UNIQUE, LOCAL RU GUID EXISTS WITHIN DB
            If randText = AppPaths.GetSettingValue(AppPaths.GetLangString(StringResources.GetString(-1148910687))) Then
                ' Only an exact match with the third stored setting counts as registered.
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any failure in the steps above shows the message and is treated as unregistered.
            MsgBox(AppPaths.GetLangString(StringResources.GetString(-1148910720)) & StringResources.GetString(-1148911557) & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    'ENCRYPT / HASH METHOD USED BY CHECKREGFRMMAIN
    Public Function EncryptFrmMain(ByVal PlainText As String) As String

        ' The memory stream collects the ciphertext that the crypto stream writes into it.
        Dim mStream As New MemoryStream()

        'FIRST GET DES ALGORITHM
        Dim desObj As SymmetricAlgorithm = CreateKeyFrmMain()

        Dim encStream As New CryptoStream(mStream, _
                    desObj.CreateEncryptor(), CryptoStreamMode.Write)

        'UTILIZE STREAMWRITER TO WRITE PLAINTEXT TO CRYPTO
        Dim sWriter As New StreamWriter(encStream)
        ' WriteLine adds a line terminator, so the terminator is encrypted as well. Equal input,
        ' key and IV always give equal output, and CheckRegFrmMain's comparison depends on that.
        sWriter.WriteLine(PlainText)
        ' Closing the writer flushes the final padded block. ToArray must come after this, or the
        ' last block is missing.
        sWriter.Close()   'CLOSE STREAMWRITER
        encStream.Close()  'CLOSE CRYPTOSTREAM

        'READ ENCRYPTED BYTES FROM MEMORYSTREAM
        Dim buffer As Byte() = mStream.ToArray()
        mStream.Close()
        'CONVERT BYTES FROM MEMORYSTREAM INTO ASCII TEXT
        Dim asciiEnc As New System.Text.ASCIIEncoding()
        Dim outputString As String = asciiEnc.GetString(buffer)

        ' DES works in 8-byte blocks, so "ABC" plus CRLF is 5 bytes, padded to 8 bytes, which is
        ' 12 Base64 characters.
        Return Convert.ToBase64String(buffer)
    End Function

    'KEY METHOD USED BY ENCRYPTFRMMAIN
    Public Function CreateKeyFrmMain() As DESCryptoServiceProvider
        Dim desObj As DESCryptoServiceProvider
        desObj = New DESCryptoServiceProvider
        ' Both texts are decoded from StringResources and then copied into the byte arrays below.
        Dim keyText As String = AppPaths.DecodeKeyText(StringResources.GetString(-1148911569))
        Dim ivText As String = AppPaths.DecodeKeyText(StringResources.GetString(-1148911598))
        'HARD CODED START VALUES
        Dim HexValues() As Byte = {&H2A, &H2A, &H2A, &H2A, &H2A, &H2A, &H2A, &H2A}
        ' Both arrays have 8 bytes, the DES key and IV size. Bytes not overwritten below keep
        ' their starting value.
        Dim IvValues() As Byte = {&H2A, &H2A, &H2A, &H2A, &H2A, &H2A, &H2A, &H2A}
        'CONVERT CONSTANTS INTO CHAR VALUES, ADD EACH TO ARRAY OF BYTE
        Dim K, L As Integer
        Dim literalChar As Char

        K = 0
        For Each literalChar In keyText
            ' Each character's code fills the next position. More than 8 characters, or a code
            ' above 255, throws here.
            HexValues(K) = CByte(Asc(literalChar))
            K += 1
        Next
        L = 0
        For Each literalChar In ivText
            IvValues(L) = CByte(Asc(literalChar))
            L += 1
        Next
        desObj.Key = HexValues
        desObj.IV = IvValues
        ' The caller builds its encryptor from the Key and IV set here.
        Return desObj
    End Function

End Class
