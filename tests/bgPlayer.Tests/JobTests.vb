Imports System.Reflection
Imports NAudio.Wave

' The settings window in this process and bgPlayer.exe as a process share the display, so they run
' one at a time in this class.
Public Class JobTests

    Private Shared ReadOnly StandInDevice As New Guid("6f1c4a52-0b7e-4d3a-9c2e-5a8d1f0e7b34")
    ''' <summary>
    ''' Assembly folder, where WriteSound puts test sounds and from where bgPlayer.exe starts.
    ''' </summary>
    Private Shared ReadOnly ExeDir As String = Path.GetDirectoryName(GetType(Sound).Assembly.Location)
    ''' <summary>
    ''' Zero, both signs and both 16-bit extremes, to test scaling at each end.
    ''' </summary>
    Private Shared ReadOnly Samples As Short() = {0, 8192, -16384, 32767, -32768, 1000}
    ''' <summary>
    ''' Shared across tests, so each test sets the values it depends on first.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.bgPlayer.My.MySettings = Global.bgPlayer.My.Settings

    Private Shared Function ShowForm1() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Calls the control's protected On&lt;Event&gt; method by name, for events that changes made
    ''' from code do not raise.
    ''' </summary>
    Private Shared Sub Raise(control As Object, onEvent As String)
        control.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Writes Samples as an 8 kHz 16-bit mono WAV beside the exe and returns the name without
    ''' extension.
    ''' </summary>
    Private Shared Function WriteSound() As String
        Dim name As String = "Sound" & Guid.NewGuid().ToString("N")
        Using writer As New WaveFileWriter(Path.Combine(ExeDir, name & ".wav"), New WaveFormat(8000, 16, 1))
            Dim bytes(Samples.Length * 2 - 1) As Byte
            Buffer.BlockCopy(Samples, 0, bytes, 0, bytes.Length)
            writer.Write(bytes, 0, bytes.Length)
        End Using
        Return name
    End Function

    Private Shared Sub AssertPlayed(file As String, volume As Single)
        Using reader As New AudioFileReader(file)
            ' Seven slots, as VB sizes arrays by upper bound; reading exactly 6 back shows the
            ' file holds no extra samples.
            Dim played(Samples.Length) As Single
            Assert.Equal(Samples.Length, reader.Read(played, 0, played.Length))
            For i As Integer = 0 To Samples.Length - 1
                ' Samples come back divided by 32768, so 8192 at volume 0.5 should read 0.125.
                Assert.Equal(Samples(i) / 32768.0F * volume, played(i), 4)
            Next
        End Using
    End Sub

    Private Shared Function RunBgPlayer(folder As String, arguments As String) As Process
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(ExeDir, "bgPlayer.exe") & """ " & arguments)
        ' Required for EnvironmentVariables to reach the started process.
        start.UseShellExecute = False
        For Each variable As String In {"TMPDIR", "XDG_CONFIG_HOME", "XDG_DATA_HOME"}
            start.EnvironmentVariables(variable) = folder
        Next
        Return Process.Start(start)
    End Function

    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "bgPlayer" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    <Fact>
    Public Sub SettingsWindowShowsTheDevicesAndTheSavedSettings()
        Settings.DeviceGUID = StandInDevice
        Settings.Volume = 0.3
        Using form As Form1 = ShowForm1()
            Assert.Equal({"Primary Sound Driver", "Stand-in Sound Device"},
                         form.cboDevices.Items.Cast(Of DirectSoundDeviceInfo)().Select(Function(d) d.Description))
            Assert.Equal(StandInDevice, form.cboDevices.SelectedValue)
            ' The trackbar shows volume in tenths: 0.3 gives 3.
            Assert.Equal(3, form.tbVolumeRatio.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingADeviceStoresItsGuid()
        Settings.DeviceGUID = StandInDevice
        Using form As Form1 = ShowForm1()
            form.cboDevices.SelectedIndex = 0
            ' SelectionChangeCommitted fires only on user selection, not on setting SelectedIndex
            ' in code; index 0 carries Guid.Empty.
            Raise(form.cboDevices, "OnSelectionChangeCommitted")
            Assert.Equal(Guid.Empty, Settings.DeviceGUID)
        End Using
    End Sub

    <Fact>
    Public Sub MovingTheTrackbarStoresTheVolume()
        Using form As Form1 = ShowForm1()
            form.tbVolumeRatio.Value = 7
            ' Setting Value raises no Scroll either; position 7 should store 0.7.
            Raise(form.tbVolumeRatio, "OnScroll")
            Assert.Equal(0.7F, Settings.Volume)
        End Using
    End Sub

    <Fact>
    Public Sub SoundTestPlaysTheTypedSoundOnTheChosenDeviceAtTheChosenVolume()
        Dim name As String = WriteSound()
        Dim played As String = Path.Combine(Path.GetTempPath(), StandInDevice.ToString() & ".wav")
        Settings.DeviceGUID = StandInDevice
        Settings.Volume = 0.5
        Try
            Using form As Form1 = ShowForm1()
                form.cboTestFile.Text = name
                form.btnTest.PerformClick()
                AssertPlayed(played, 0.5)
                Assert.True(form.Enabled)
            End Using
        Finally
            IO.File.Delete(Path.Combine(ExeDir, name & ".wav"))
            IO.File.Delete(played)
        End Try
    End Sub

    <Fact>
    Public Sub OKSavesTheSettingsAndEndsTheProcess()
        Dim folder As String = NewFolder()
        Using bgPlayer As Process = RunBgPlayer(folder, "")
            ' Waits for a visible window titled exactly OK, then clicks near its top-left corner.
            Using click As Process = Process.Start("xdotool", "search --sync --onlyvisible --name ^OK$ mousemove --window %1 10 10 click 1")
                Assert.True(click.WaitForExit(30000))
            End Using
            Assert.True(bgPlayer.WaitForExit(30000))
            Assert.Equal(0, bgPlayer.ExitCode)
        End Using
        ' Single demands exactly one user.config anywhere under folder.
        Dim saved As String = IO.File.ReadAllText(Directory.GetFiles(folder, "user.config", SearchOption.AllDirectories).Single())
        Assert.Contains("<setting name=""DeviceGUID""", saved)
        Assert.Contains("<setting name=""Volume""", saved)
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub NotifyModePlaysTheNamedSoundAndEnds()
        Dim folder As String = NewFolder()
        Dim name As String = WriteSound()
        Dim played As String = Path.Combine(folder, Guid.Empty.ToString() & ".wav")
        Try
            ' The missing name goes first: bgPlayer must still exit with 0 and write nothing, so
            ' the later existence check can only be met by the real sound.
            For Each sound As String In {"Missing" & name, name}
                Using bgPlayer As Process = RunBgPlayer(folder, sound)
                    Assert.True(bgPlayer.WaitForExit(30000))
                    Assert.Equal(0, bgPlayer.ExitCode)
                End Using
                Assert.Equal(sound = name, IO.File.Exists(played))
            Next
            ' The named sound is expected unscaled, as at volume 1.
            AssertPlayed(played, 1)
        Finally
            IO.File.Delete(Path.Combine(ExeDir, name & ".wav"))
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
