' Declares a sealed class that cannot be inherited; this declaration adds no members.
Imports BeTrace
Public NotInheritable Class SplashScreenRastreio

End Class
