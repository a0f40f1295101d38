Public NotInheritable Partial Class SplashScreen

    Private m_overallConfig As OverallConfig
    Private m_registrationConfig As RegistrationConfig
    Private Const OverallConfigFileName As String = "OverallConfig.cfg"
    Private Const RegistrationConfigFileName As String = "RegistrationConfig.cfg"


  Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    m_overallConfig = New OverallConfig(Application.StartupPath, OverallConfigFileName, "SrrTrains-0.01.xsd")
    ' The registration config takes its schema file from the overall config, so the overall config
    ' must be built first.
    m_registrationConfig = New RegistrationConfig(Application.StartupPath, RegistrationConfigFileName, m_overallConfig.getSchemaFile())

    ' Registered users skip both the splash details and the 6000 ms timer.
    If (m_registrationConfig.isRegistered()) Then
      ' Application does yet know its life time, so there is no timer applied
      showMainWindow()
    Else
      ' Set Titel information at run-time. Note: Assembly Information must be provided
      ' in the My Project Designer to show titel information when debugging within
      ' the Visual Studio.
      If My.Application.Info.Title <> "" Then
        ApplicationTitle.Text = My.Application.Info.Title
      Else
        ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
      End If

      ' Format as labels text inside the splash screen layout.
      Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, _
                                          My.Application.Info.Version.Minor)
      Copyright.Text = My.Application.Info.Copyright

      ' start timer to close the splash screen after a couple of seconds
      TimerSplash.Start()
    End If
  End Sub

  Private Sub TimerSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSplash.Tick
    ' Stopped first so the timer cannot tick again while the main window opens.
    TimerSplash.Stop()
    showMainWindow()
  End Sub

  Private Sub showMainWindow()
    Dim continueStart As Boolean = True
    ' If the first-start warning is cancelled, the dependency flag stays unset, so the warning
    ' appears again next start.
    If Not (m_overallConfig.getDependenciesChecked()) Then
      continueStart = MsgBox("This is the first time you use the Testframe after installation." + vbCrLf + "Ensure that you have installed the BS Contact X3D Player, v7.212" + vbCrLf + "and the BS Collaborate Server (in case of multi user layouts)." + vbCrLf + vbCrLf + "Should Testframe continue now?", _
                    MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, _
                    "Important Question") = MsgBoxResult.Ok
    End If
    If continueStart Then
      m_overallConfig.setDependenciesChecked()
      MainFrm.SetOverallConfig(m_overallConfig)
      MainFrm.SetRegistrationConfig(m_registrationConfig)
      MainFrm.Show()
    End If
    ' Runs whether or not the main window was shown.
    Me.Close()
  End Sub

  Private Sub BtnRegisterSoftware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegisterSoftware.Click
    ' Keeps the splash from closing while the registration dialog is open.
    TimerSplash.Stop()
    If DlgRegistration.ShowDialog() = DialogResult.OK Then
      ' The registration is stored before showMainWindow passes m_registrationConfig to the main
      ' form.
      m_registrationConfig.setRegistrationInfo( _
            DlgRegistration.Txt_ID1.Text, _
            DlgRegistration.Txt_ID2.Text, _
            DlgRegistration.Txt_Package.Text, _
            DlgRegistration.Txt_Key.Text)
      showMainWindow()
    Else
      ' A cancelled dialog restarts the full interval, not the time left.
      TimerSplash.Start()
    End If
  End Sub

End Class
