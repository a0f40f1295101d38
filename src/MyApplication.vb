Namespace My

    ''' <summary>
    ''' SplashScreen is the main form; it shows MainFrm and closes itself, so the program ends only
    ''' when all its forms are closed.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ObtaLin.SplashScreen
        End Sub

    End Class

End Namespace
