' Resolves a sound name to a file path and plays that file synchronously through NAudio's
' DirectSound output. GetFilename returns rooted paths unchanged, otherwise it looks beside the
' executing assembly for any file with that name and any extension. Play takes such a path, uses
' the device and volume from settings, and blocks until playback stops.
Imports NAudio.Wave
Imports System.IO
Public Class Sound

    ''' <summary>
    ''' verifica/piglia path de l'arxiu
    ''' </summary>
    Public Shared Function GetFilename(ByVal file As String) As String

        If IO.Path.IsPathRooted(file) Then
            ' path complet especificat
            Return file
        End If

        Dim dirPath As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        If Not dirPath.EndsWith(IO.Path.DirectorySeparatorChar) Then
            dirPath &= IO.Path.DirectorySeparatorChar
        End If

        ' busca el path
        Dim files() As String = Directory.GetFiles(dirPath, file & ".*")
        ' If several extensions match, the first entry GetFiles returns is used, and that order is
        ' not guaranteed.
        If files.Length > 0 Then
            ' retorna path
            Return files(0)
        End If

        ' Passing Nothing on to Play is harmless, since File.Exists returns False for it.
        Return Nothing

    End Function

    ''' <summary>
    ''' reprodueix el fitxer especificat
    ''' </summary>
    Public Shared Sub Play(ByVal file As String)

        If Not IO.File.Exists(file) Then
            Return
        End If

        Try

            Using driverOut As DirectSoundOut = New DirectSoundOut(My.Settings.DeviceGUID)

                Using reader As AudioFileReader = New AudioFileReader(file)
                    reader.Volume = My.Settings.Volume
                    driverOut.Init(reader)
                    driverOut.Play()

                    ' Polling keeps the caller blocked until the sound ends, because leaving the
                    ' Using blocks earlier would dispose the output and cut playback off.
                    While driverOut.PlaybackState = PlaybackState.Playing
                        Threading.Thread.Sleep(1)
                    End While

                End Using

            End Using

        Catch ex As Exception
            ' error llegint/reproduint fitxer
        End Try

    End Sub

End Class
