' The start-up picture: Console_Load shows it; Login (when it activates) or Console's
' SplashTimer disposes it.
Public Class SplashScreen

End Class
