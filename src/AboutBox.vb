''' <summary>
''' Fills the about dialog's caption, labels and registration box from the assembly's application
''' info and from MainFrm's registration object when the form loads, and closes the dialog on OK.
''' </summary>
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title festlegen.
        Dim appTitle As String
        ' An empty title falls back to the assembly name without its extension, so the caption
        ' never reads just "Info ".
        If My.Application.Info.Title <> "" Then
            appTitle = My.Application.Info.Title
        Else
            appTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Info {0}", appTitle)
        ' Alle anderen Informationen zur Anwendung für die Informationen dem Assemblierungsinformationsteil entnehmen.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Dim regInfoStr As String = "Registration Info:" & vbCrLf & _
            "    Package: " & MainFrm.GetRegistrationInfo().getPackage()
        ' ID1 and ID2 are shown only when keyFits is true. Otherwise a blank line separates the
        ' package line from the "NOT registered" note.
        If MainFrm.GetRegistrationInfo().keyFits Then
            regInfoStr = regInfoStr & vbCrLf & "    ID1: " & MainFrm.GetRegistrationInfo().getID1 & vbCrLf & _
                            "    ID2: " & MainFrm.GetRegistrationInfo().getID2
        Else
            regInfoStr = regInfoStr & vbCrLf & vbCrLf & "    NOT registered"
        End If

        Txt_Registration.Text = regInfoStr

        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
