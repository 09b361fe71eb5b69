''' <summary>
''' Checks Sound.GetFilename three ways: a bare name finds an existing file of that name beside the
''' assembly, with its extension (here .ogg); a rooted path comes back unchanged even though nothing
''' is there; an unfound name gives Nothing, which Sound.Play then takes without throwing.
''' </summary>
Public Class SoundTests

    <Fact>
    Public Sub GetFilenameFindsTheSoundNextToTheExeOrGivesNothing()
        Dim exeDir As String = Path.GetDirectoryName(GetType(Sound).Assembly.Location)
        Dim name As String = "Sound" & Guid.NewGuid().ToString("N")
        Dim file As String = Path.Combine(exeDir, name & ".ogg")
        IO.File.WriteAllText(file, "")
        Try
            Assert.Equal(file, Sound.GetFilename(name))
        Finally
            IO.File.Delete(file)
        End Try

        Dim rooted As String = Path.Combine(Path.GetTempPath(), "elsewhere", "none.wav")
        Assert.Equal(rooted, Sound.GetFilename(rooted))

        Dim missing As String = Sound.GetFilename(name)
        Assert.Null(missing)
        Sound.Play(missing)
    End Sub

End Class
