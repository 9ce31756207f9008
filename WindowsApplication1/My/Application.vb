Namespace My
    ''' <summary>
    ''' The program starts with the splash screen, which hides itself and shows frmNewMainMenu.
    ''' Closing the main window ends the program.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.FAA_SplashScreen
        End Sub
    End Class
End Namespace
