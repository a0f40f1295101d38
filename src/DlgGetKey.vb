' Closes with an OK result, or opens a fixed web address through the Windows shell when the link
' label is clicked.
Imports System.Runtime.InteropServices
Public Class DlgGetKey

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A ShowDialog caller reads this result after Close.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' This binds to the ANSI entry point of shell32, and the link handler passes window style 1.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal Operation As String, ByVal Filename As String, Optional ByVal Parameters As String = "", Optional ByVal Directory As String = "", Optional ByVal WindowStyle As Integer = 2) As Integer

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Dim ret As Integer
        Dim operation As String = "open"
        Dim url As String = "http://railsim.example/about"
        Dim parameters As String = Nothing
        Dim directory As String = Nothing

        ret = ShellExecute(0, operation, url, parameters, directory, 1)

    End Sub


End Class
