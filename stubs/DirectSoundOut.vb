' A stand-in for NAudio's DirectSoundOut, the DirectSound device, used where there is no DirectSound:
' src/bgPlayer.vbproj compiles it into bgPlayer only when the build is not on Windows, and it then takes
' the place of NAudio's class. It lists two stand-in devices and "plays" by writing every sample that it
' is given to <device GUID>.wav in the temp folder.
Namespace Global.NAudio.Wave

    Public Class DirectSoundOut
        Implements IDisposable

        Private ReadOnly device As Guid
        Private waveProvider As IWaveProvider
        Private state As PlaybackState = PlaybackState.Stopped

        Public Shared ReadOnly Property Devices As IEnumerable(Of DirectSoundDeviceInfo)
            Get
                Return New List(Of DirectSoundDeviceInfo) From {
                    New DirectSoundDeviceInfo With {.Guid = Guid.Empty, .Description = "Primary Sound Driver"},
                    New DirectSoundDeviceInfo With {.Guid = New Guid("6f1c4a52-0b7e-4d3a-9c2e-5a8d1f0e7b34"), .Description = "Stand-in Sound Device"}}
            End Get
        End Property

        Public Sub New(device As Guid)
            Me.device = device
        End Sub

        Public Sub Init(waveProvider As IWaveProvider)
            Me.waveProvider = waveProvider
        End Sub

        Public Sub Play()
            state = PlaybackState.Playing
            Dim player As New Threading.Thread(
                Sub()
                    Try
                        WaveFileWriter.CreateWaveFile(IO.Path.Combine(IO.Path.GetTempPath(), device.ToString() & ".wav"), waveProvider)
                    Finally
                        state = PlaybackState.Stopped
                    End Try
                End Sub)
            player.IsBackground = True
            player.Start()
        End Sub

        Public ReadOnly Property PlaybackState As PlaybackState
            Get
                Return state
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
