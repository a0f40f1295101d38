' Registration dialog that collects two IDs, a package and a key, which can also be loaded from a
' licence file. OK is enabled only when the key fits the other three values and none of those
' three is empty. Form load and every field change re-run that check. The OK and Cancel buttons
' set the DialogResult that the caller reads after the dialog closes.
Imports LanvalioCommon

Public Class DlgRegistration

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Btn_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Load.Click
        ' Reads four values in order: ID1, ID2, package, key. Each assignment to a Text property
        ' raises TextChanged, so the OK state is rechecked as each field fills.
        If (DlgOpenLicenceFile.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim fileNum As Integer = FreeFile()
            FileOpen(fileNum, DlgOpenLicenceFile.FileName, OpenMode.Input)
            Input(fileNum, Txt_ID1.Text)
            Input(fileNum, Txt_ID2.Text)
            Input(fileNum, Txt_Package.Text)
            Input(fileNum, Txt_Key.Text)
            FileClose(fileNum)
        End If
    End Sub

    Private Sub DlgRegistration_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Sets the initial OK state from whatever the fields hold at load.
        updateEnabled()
    End Sub

    Private Sub updateEnabled()
        Dim keyFits As Boolean
        ' Builds a RegistrationInfo from the current fields and asks it whether the key matches.
        Dim regInfo As RegistrationInfo = New RegistrationInfo(Txt_ID1.Text, Txt_ID2.Text, Txt_Package.Text)
        regInfo.setKey(Txt_Key.Text)

        keyFits = regInfo.keyFits()

        ' The key itself is not tested for emptiness here; that is left to keyFits.
        If keyFits And Txt_ID1.Text <> Nothing And Txt_ID1.Text <> "" And Txt_ID2.Text <> Nothing And Txt_ID2.Text <> "" And Txt_Package.Text <> Nothing And Txt_Package.Text <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub Txt_ID1_TextChanged(sender As Object, e As EventArgs) Handles Txt_ID1.TextChanged
        updateEnabled()
    End Sub


    Private Sub Txt_ID2_TextChanged(sender As Object, e As EventArgs) Handles Txt_ID2.TextChanged
        updateEnabled()
    End Sub

    Private Sub Txt_Key_TextChanged(sender As Object, e As EventArgs) Handles Txt_Key.TextChanged
        updateEnabled()
    End Sub

    Private Sub Txt_Package_TextChanged(sender As Object, e As EventArgs) Handles Txt_Package.TextChanged
        updateEnabled()
    End Sub


End Class
