' Asks for a new module name and closes with OK only when the layout configuration given through
' setLayoutConfig has no module of that name, so setLayoutConfig must be called before OK is
' clicked.
Imports System.Windows.Forms

Public Class DlgModuleCheck

    Private m_layoutConfig As LayoutConfig

    Public Sub setLayoutConfig(ByVal layoutConfig As LayoutConfig)
        m_layoutConfig = layoutConfig
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Check for existing module with same name
        If m_layoutConfig.moduleExists(Txt_ModuleName.Text) Then
            ' The dialog stays open, so the user can change the name and press OK again.
            MsgBox("Module already exists, use different module name", MsgBoxStyle.Exclamation, "Important Information")
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
