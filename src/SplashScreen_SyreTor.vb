''' <summary>
''' Declares a sealed class that cannot be inherited and adds no members here.
''' </summary>
Public NotInheritable Class SplashScreen_SyreTor

End Class
