''' <summary>
''' Asks the user for a vehicle ID and closes with OK only when the layout configuration does not
''' already have a vehicle with that ID. If it does, the user is warned and the result is not set.
''' </summary>
Public Class DlgVehicleCheck
    Private m_layoutConfig As LayoutConfig

    ''' <summary>
    ''' Call this before the user can press OK, because the OK handler reads the stored
    ''' configuration.
    ''' </summary>
    Sub setLayoutConfig(ByVal layoutConfig As LayoutConfig)
        m_layoutConfig = layoutConfig
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If m_layoutConfig.vehicleExists(Txt_VehicleId.Text) Then
            MsgBox("Vehicle already exists, use different vehicle ID", MsgBoxStyle.Exclamation, "Important Information")
            Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
