Imports System.Diagnostics

Public Class FrmAbout
    ''' <summary>
    ''' Starts the target stored in the first link by FrmAbout_Load, so Load must run first; any
    ''' failure shows a critical message instead.
    ''' </summary>
    Private Sub FrmAbout_LLblWelriNor(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LkLblWelriNor.LinkClicked
        Try
            Process.Start(LkLblWelriNor.Links(0).LinkData.ToString)
        Catch
            MsgBox("Не удалось перейти по ссылке: " & vbCrLf & "http://welrinor.example", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The link covers the first 15 characters of the label text, starting at index 0.
        LkLblWelriNor.Links.Add(0, 15, "http://welrinor.example")
        Dim Reg As String
        If IsLicenced() Then
            Reg = "Зарегистрировано на: " & ReadLicence("Company")
        Else
            Reg = "На данный момент программа НЕ зарегистрированна!"
        End If
        LblVersion.Text = "Версия: " & Application.ProductVersion
        LblReg.Text = Reg
    End Sub
End Class
