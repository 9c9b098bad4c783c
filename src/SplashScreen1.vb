''' <summary>
''' Splash screen class whose body declares no fields, methods or events.
''' </summary>
Public NotInheritable Class SplashScreen1

End Class
