Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.IO

''' <summary>
''' Stores the registration name, email and code the user enters, and checks them by deriving an
''' expected code from the name and email and comparing it with the stored code. The derivation
''' encrypts each value with DES, Base64-encodes the result, keeps a tail of each and appends a
''' five-character suffix. The DES key and IV come from CreateKeyFrmRegister, and the form always
''' reads values back from settings rather than from its text boxes.
''' </summary>
Public Class FrmRegister
    Private Sub BtnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReg.Click
        ' The values are saved before the check because CheckRegFrmRegister reads only from
        ' settings, not from the text boxes.
        WriteApp(ReadApp(SC.Registration_Name), TBxName.Text)
        WriteApp(ReadApp(SC.Registration_Email), TBxEmail.Text)
        WriteApp(ReadApp(SC.Registration_Code), TBxCode.Text)

        If CheckRegFrmRegister() Then
            MsgBox(ReadApp(CSW.RegThank), MsgBoxStyle.Information)
        Else
            MsgBox(ReadApp(CSW.RegFail), MsgBoxStyle.Exclamation)
        End If
        Me.Close()
    End Sub
    Private Sub FrmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BtnReg.Text = ReadApp(CSW.Register)
        LblReg.Text = ReadApp(CSW.Name)
        LkLblReg.Text = ReadApp(CSW.Click_Here)
        TBxName.Text = ReadSetting(ReadApp(SC.Registration_Name))
        TBxEmail.Text = ReadSetting(ReadApp(SC.Registration_Email))
        TBxCode.Text = ReadSetting(ReadApp(SC.Registration_Code))
        ' The link covers the first 15 characters of the label, and its LinkData is the address
        ' opened on click.
        LkLblReg.Links.Add(0, 15, "http://www.vendor-site.example/buy-it/")
        ' Registering is disabled once the saved values already pass the check.
        BtnReg.Enabled = Not CheckRegFrmRegister()
    End Sub
    Private Sub LkLblReg_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LkLblReg.LinkClicked
        System.Diagnostics.Process.Start(LkLblReg.Links(0).LinkData.ToString())
    End Sub
    Public Function CheckRegFrmRegister() As Boolean
        If ReadSetting(ReadApp(SC.Registration_Name)).Length = 0 Then Return False
        Dim r As Regex = New Regex("[A-Za-z0-9]+@[a-zA-Z_]+?\.[a-zA-Z]{2,3}") ' check EMail
        If Not r.IsMatch(ReadSetting(ReadApp(SC.Registration_Email))) Then Return False

        Try
            Dim S1, S2, S3 As String
            ' Mid is 1-based and starts at the safe length minus 4, so a length of 10 keeps the
            ' Base64 text from position 6. A length under 5 gives a start of 0 or less, which
            ' makes Mid throw, and the Catch turns that into False.
            S1 = Mid(EncryptFrmRegister(ReadSetting(ReadApp(SC.Registration_Name))), SafeString(ReadSetting(ReadApp(SC.Registration_Name))).Length - 4)
            S2 = Mid(EncryptFrmRegister(ReadSetting(ReadApp(SC.Registration_Email))), SafeString(ReadSetting(ReadApp(SC.Registration_Email))).Length - 4)
            S3 = S1 + S2
            ' The first five characters of the safe form of S3 become the suffix, with "+" turned
            ' into "9".
            S3 = S3.Replace("+", "F") & Mid(SafeString(S3), 1, 5).Replace("+", "9")

            If S3 = ReadSetting(ReadApp(SC.Registration_Code)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ReadApp(CSW.RegCmpFail) + vbNewLine + ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function EncryptFrmRegister(ByVal PlainText As String) As String
        Dim ms As MemoryStream = New MemoryStream()
        Dim DES As SymmetricAlgorithm = CreateKeyFrmRegister()
        Dim cs As CryptoStream = New CryptoStream(ms, DES.CreateEncryptor(), CryptoStreamMode.Write)
        Dim sw As StreamWriter = New StreamWriter(cs)
        ' WriteLine also encrypts a line terminator after the text.
        sw.WriteLine(PlainText)
        ' Closing the writer flushes the final padded block before the stream is read.
        sw.Close()
        cs.Close()
        Dim buffer() As Byte = ms.ToArray()
        ms.Close()
        Return Convert.ToBase64String(buffer)
    End Function
    Public Function CreateKeyFrmRegister() As DESCryptoServiceProvider
        Dim des1 As DESCryptoServiceProvider = New DESCryptoServiceProvider()
        Dim sKey As String = Encrypt("KEY_PLACEHOLDER")
        Dim sIV As String = Encrypt("IV_PLACEHOLDER")
        Dim key() As Byte = {42, 42, 42, 42, 42, 42, 42, 42}
        Dim IV() As Byte = {42, 42, 42, 42, 42, 42, 42, 42}
        Dim i As Int32 = 0
        ' Each character fills one key byte, and bytes beyond the string keep the value 42.
        For Each s As Char In sKey
            key(i) = CByte(Asc(s))
            i = i + 1
        Next
        i = 0
        For Each s As Char In sIV
            IV(i) = CByte(Asc(s))
            i = i + 1
        Next
        des1.Key = key
        des1.IV = IV
        Return des1
    End Function
End Class
