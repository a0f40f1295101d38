<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Jobs 1 to 4: start, register, about, how to get a key.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartMakesBothConfigsAsksOnceAndOpensTheMainWindowAfterTheTimer()
        Using folder As New TestFolder(atProgram:=True)
            ' The body runs on the separate UI thread that Ui.Run creates, with its own default
            ' form instances, so each test starts with fresh forms.
            Ui.Run(Sub()
                       Dim forms = ObtaLin.My.MyProject.Forms
                       ' The answer is queued before Show, so the timer in Ui can answer the first
                       ' modal dialog as soon as it opens.
                       Ui.Answer(DialogResult.OK)
                       forms.SplashScreen.Show()
                       ' Showing the splash screen alone creates both config files in the
                       ' program's folder.
                       Assert.True(File.Exists(folder.PathOf("OverallConfig.cfg")))
                       Assert.True(File.Exists(folder.PathOf("RegistrationConfig.cfg")))
                       Assert.Equal("Version 1.00", forms.SplashScreen.Version.Text)
                       ' The main window appears only after the splash timer fires, so right after
                       ' Show it is still hidden.
                       Assert.False(forms.MainFrm.Visible)
                       Ui.WaitFor(Function() forms.MainFrm.Visible, "main window", 15)
                       ' Exactly one dialog was answered, and its message is the first-start
                       ' question.
                       Assert.Single(Ui.Asked)
                       Assert.StartsWith("This is the first time", Ui.Asked(0))
                       Assert.False(forms.SplashScreen.Visible)

                       ' the question was answered with OK: the next start does not ask it
                       Ui.Answer(DialogResult.OK)
                       ' A new SplashScreen instance, not the default one, plays the part of a
                       ' second start that reads the stored configs again.
                       Dim again As New SplashScreen
                       again.Show()
                       Ui.WaitFor(Function() Not again.Visible, "second splash", 15)
                       ' The OK queued above stays unused, since no further dialog is asked.
                       Assert.Single(Ui.Asked)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongKeyTypedOrReadFromALicenceFileKeepsOkOffAndCancelRestartsTheTimer()
        ' Two folders are used: one where the program looks for its configs, and a separate one
        ' holding the licence file.
        Using folder As New TestFolder(atProgram:=True), files As New TestFolder()
            Dim licence As String = files.PathOf("wrong.lic")
            ' The licence file is one CSV line of quoted fields: ID1, ID2, package and key.
            File.WriteAllText(licence, """Eva"",""Hill 2"",""MU"",""00000000000000000000000000000000""" & vbCrLf)
            Ui.Run(Sub()
                       Dim forms = ObtaLin.My.MyProject.Forms
                       Dim typedOk, loadedOk As Boolean
                       Dim loaded As String = ""
                       forms.SplashScreen.Show()
                       ' This answer runs inside the registration dialog's own loop, so it can
                       ' click Load, which opens a further modal file dialog that the queued file
                       ' answer handles.
                       Ui.Answer(Sub(dialog)
                                     Dim registration As DlgRegistration = forms.DlgRegistration
                                     registration.Txt_ID1.Text = "Max"
                                     registration.Txt_ID2.Text = "Street 1"
                                     registration.Txt_Package.Text = "Basic"
                                     registration.Txt_Key.Text = "0123456789abcdef0123456789abcdef"
                                     ' OK is enabled only for a key that fits, so typed text that
                                     ' does not fit leaves it disabled.
                                     typedOk = registration.OK_Button.Enabled
                                     ' The file answer must be queued before the click, because
                                     ' the open dialog blocks inside PerformClick until it is
                                     ' answered.
                                     Ui.AnswerFile(registration.DlgOpenLicenceFile, licence)
                                     registration.Btn_Load.PerformClick()
                                     ' Loading fills the three text boxes from the licence line's
                                     ' first three fields.
                                     loaded = String.Join(";", registration.Txt_ID1.Text, registration.Txt_ID2.Text, registration.Txt_Package.Text)
                                     loadedOk = registration.OK_Button.Enabled
                                     registration.Cancel_Button.PerformClick()
                                 End Sub)
                       ' Ui.Click returns only after the registration dialog has closed.
                       Ui.Click(forms.SplashScreen.BtnRegisterSoftware)
                       Assert.False(typedOk)
                       Assert.Equal("Eva;Hill 2;MU", loaded)
                       Assert.False(loadedOk)
                       ' Cancel starts the splash timer again, so the start goes on toward the
                       ' main window.
                       Assert.True(forms.SplashScreen.TimerSplash.Enabled)

                       ' The first-start question still comes after the timer fires; OK answers
                       ' it.
                       Ui.Answer(DialogResult.OK)
                       Ui.WaitFor(Function() forms.MainFrm.Visible, "main window", 15)
                       Assert.Equal("Demo", forms.MainFrm.GetRegistrationInfo().getPackage())
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongKeyStoredInTheRegistrationConfigLeavesTheDemo()
        Using folder As New TestFolder()
            Dim overall As New OverallConfig(folder.Path, "OverallConfig.cfg", "SrrTrains-0.01.xsd")
            Dim registration As New RegistrationConfig(folder.Path, "RegistrationConfig.cfg", overall.getSchemaFile())
            registration.setRegistrationInfo("Max", "Street 1", "All", "0123456789abcdef0123456789abcdef")
            ' finish is called after the information is set; the checks below show what it leaves
            ' in memory and on disk when the key does not fit.
            registration.finish()
            Assert.False(registration.isRegistered())
            Assert.Equal("Demo", registration.getRegistrationInfo().getPackage())
            Assert.False(registration.getRegistrationInfo().featureRegistered(RegistrationInfo.FeatBasic))
            ' The rejected registration is not written to the config file.
            Assert.DoesNotContain("Max", File.ReadAllText(folder.PathOf("RegistrationConfig.cfg")))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyAndThatTheDemoIsNotRegistered()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       Dim shown As String = ""
                       ' The answer reads the About box's texts while it is open, then closes it
                       ' with OK.
                       Ui.Answer(Sub(dialog)
                                     Dim about As AboutBox = dialog
                                     shown = String.Join("|", about.LabelProductName.Text, about.LabelVersion.Text, about.Txt_Registration.Text)
                                     about.OKButton.PerformClick()
                                 End Sub)
                       Ui.Click(main.Btn_About)
                       ' The version shown has four parts, while the splash screen in the first
                       ' test shows "Version 1.00".
                       Assert.StartsWith("ObtaLin|Version 1.0.0.0|Registration Info:", shown)
                       Assert.Contains("Package: Demo", shown)
                       Assert.Contains("NOT registered", shown)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub GetKeyShowsTheFeaturePackagesAndTheLink()
        Using folder As New TestFolder()
            Ui.Run(Sub()
                       Dim main As MainFrm = OpenMainWindow(folder)
                       Dim shown As String = ""
                       Ui.Answer(Sub(dialog)
                                     Dim getKey As DlgGetKey = dialog
                                     ' The three feature lines are in Label10 to Label12, followed
                                     ' by the link text.
                                     shown = String.Join("|", getKey.Label10.Text, getKey.Label11.Text, getKey.Label12.Text, getKey.LinkLabel1.Text)
                                     getKey.OK_Button.PerformClick()
                                 End Sub)
                       Ui.Click(main.Btn_GetKey)
                       Assert.Equal("""Demo"": just the demo, but without splash screen - free|""Basic"": plus Console, Tracer, commState Handling - Eur 10|" &
                                    """MU"": plus Multiuser Initialisation (needs BS Collaborate!!!!!) - Eur 15|http://railsim.example/about", shown)
                   End Sub)
        End Using
    End Sub

End Class
