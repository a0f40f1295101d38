Public Class DlgLogin

    ''' <summary>
    ''' Accepts any user name, including an empty one; the password box stays disabled, so the
    ''' password sent is empty.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Für den Login muss keine Überprüfung stattfinden,
        ' das Passwort wird nicht gesetzt, nicht abgefragt, nicht geliefert
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
