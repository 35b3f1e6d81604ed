' Stand-in for the VCProX audio component library (sound card in/out, codecs, audio over IP,
' volume mixer, gateway) and its AxVCProX controls: device stand-ins that keep the values set on
' them, offer one stand-in device and keep volumes per destination. No sound is made.
Imports System.ComponentModel

Namespace VCProX

    Public Interface IvcproConsumer
    End Interface

    Public Interface IvcproProvider
        Sub AddConsumer(ByVal consumer As IvcproConsumer)
    End Interface

    Public Interface IvcproVolumeControl2X
    End Interface

    Public Enum vcPlayDest
        vcDestSpeaker = 0
        vcPlayDestWave
        vcPlayDestMaster
        vcPlayDestDevice
        vcPlayDestSpeakers
        vcMasterSpeaker
    End Enum

End Namespace

Namespace AxVCProX

    ''' <summary>What every stand-in control shares: GetOcx gives the object itself, which is both a
    ''' provider and a consumer of the audio stream links.</summary>
    Public Class AxvcproBase
        Inherits Control
        Implements ISupportInitialize, VCProX.IvcproProvider, VCProX.IvcproConsumer

        Private ReadOnly Consumers As New List(Of VCProX.IvcproConsumer)
        Public Property OcxState As AxHost.State

        Public Function GetOcx() As Object
            Return Me
        End Function

        Public Sub AddConsumer(ByVal consumer As VCProX.IvcproConsumer) Implements VCProX.IvcproProvider.AddConsumer
            Consumers.Add(consumer)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' EndInit does nothing here, whereas AxHost.EndInit goes on to create the ActiveX control.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxvcproWaveIn
        Inherits AxvcproBase
        Public Property Active As Boolean
        Public Property DeviceId As Integer
        Public Property PcmSamplesPerSec As Integer

        ''' <summary>
        ''' Always reports one device, whatever sound hardware the machine has.
        ''' </summary>
        Public Function GetDeviceCount() As Integer
            Return 1
        End Function

        ''' <summary>
        ''' The index is ignored, so every index gives the same name.
        ''' </summary>
        Public Function GetDeviceName(ByVal index As Integer) As String
            Return "Stand-in audio device"
        End Function
    End Class

    Public Class AxvcproWaveOut
        Inherits AxvcproBase
        Public Property DeviceId As Integer

        Public Function GetDeviceCount() As Integer
            Return 1
        End Function

        Public Function GetDeviceName(ByVal index As Integer) As String
            Return "Stand-in audio device"
        End Function
    End Class

    Public Class AxvcproCodec
        Inherits AxvcproBase
        Public Property FormatTag As Integer
        Public Property PcmNumChannels As Integer
        Public Property PcmSamplesPerSec As Integer
    End Class

    Public Class AxvcproIPServer
        Inherits AxvcproBase
        Public Property Active As Boolean
        Public Property Proto As Integer
        Public Property Port As Integer
        Public Property StreamingMode As Integer
        Public Property IsFormatProvider As Boolean
    End Class

    Public Class AxvcproIPClient
        Inherits AxvcproBase
        Public Property Proto As Integer
        Public Property Port As Integer
        Public Property Host As String
        Public Property StreamingMode As Integer
    End Class

    Public Class AxvcproVolumeControl
        Inherits AxvcproBase
        Private ReadOnly Volumes As New Dictionary(Of VCProX.vcPlayDest, Integer)

        Public Sub SetPlayVolume(ByVal dest As VCProX.vcPlayDest, ByVal volume As Integer)
            Volumes(dest) = volume
        End Sub

        ''' <summary>The volume last set for dest, 0 when none was set.</summary>
        Public Function GetPlayVolume(ByVal dest As VCProX.vcPlayDest) As Integer
            Dim volume As Integer
            Volumes.TryGetValue(dest, volume)
            Return volume
        End Function
    End Class

    Public Class AxvcproGateway
        Inherits AxvcproBase
        Public Property DeviceId As Integer
        Public Property PcmNumChannels As Integer
        Public Property PcmSamplesPerSec As Integer
        Public Property FormatTag As Integer
        Public Property Proto As Integer
        Public Property Port As Integer
        Public Property ConversationFileName As String
        Public Property ConversationSaveToFile As Boolean
    End Class

End Namespace
