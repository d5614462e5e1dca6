''' <summary>
''' Starts the program: splash, registration, licence, company configuration, account selection.
''' </summary>
Module StartUp

    Public ShowDemo As Boolean
    Public ExitApp As Boolean

    Sub Main()
        Application.EnableVisualStyles()
        Dim splash As New fmSplashScreen
        splash.Show()
        Application.DoEvents()
        Application.Run(splash)
    End Sub

End Module
