' Holds the audio gateway control (Gate) that Console.ConfigureGate sets up.
Public Class Gateway

End Class
