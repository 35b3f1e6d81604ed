' Stand-in for the licensed WAV player/recorder control (AxWAV_Player_Recorder.AxcWave).
' Its licence check stays: Init records the key, and as no valid key exists here PlayStart
' throws as an unlicensed player does. Nothing is ever played.
Imports System.ComponentModel

Namespace AxWAV_Player_Recorder

    Public Class AxcWave
        Inherits Control
        Implements ISupportInitialize

        Private LicenseKey As String
        Public Property OcxState As AxHost.State
        Public Event DonePlayEvent As EventHandler

        Public Sub Init(ByVal key As String)
            LicenseKey = key
        End Sub

        Public Sub PlayStart(ByVal fileName As String, ByVal arg1 As Integer, ByVal arg2 As Integer)
            Throw New InvalidOperationException("WAV player: no valid licence key")
        End Sub

        Public Sub PlayStop()
        End Sub

        Public Function IsPlaying() As Boolean
            Return False
        End Function

        Public Function DonePlay() As Boolean
            Return True
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
