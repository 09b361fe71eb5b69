' Settings form for choosing a DirectSound output device and a volume, with a button that plays a
' chosen test sound through Sound.GetFilename and Sound.Play. Load fills the device list and
' restores saved values. The scroll and selection handlers write My.Settings at once. OK saves to
' disk and ends the process.
Imports NAudio.Wave

Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboDevices.DisplayMember = "Description"
        cboDevices.ValueMember = "Guid"
        cboDevices.DataSource = DirectSoundOut.Devices
        cboDevices.SelectedValue = My.Settings.DeviceGUID

        ' Volume is stored as a fraction and the trackbar uses tenths, so 0.7 shows as 7.
        tbVolumeRatio.Value = CInt(My.Settings.Volume * 10)
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click
        Me.Enabled = False
        Dim FileName As String = Sound.GetFilename(cboTestFile.Text)
        Call Sound.Play(FileName)
        ' Pending window messages run while the form is still disabled, so clicks queued meanwhile
        ' are ignored.
        Application.DoEvents()
        Me.Enabled = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        My.Settings.Save()
        End
    End Sub

    Private Sub tbVolumeRatio_Scroll(sender As Object, e As EventArgs) Handles tbVolumeRatio.Scroll
        ' This reverses the Load scaling, so position 7 becomes 0.7.
        My.Settings.Volume = tbVolumeRatio.Value / 10
    End Sub

    Private Sub cboDevices_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDevices.SelectionChangeCommitted
        My.Settings.DeviceGUID = cboDevices.SelectedValue
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://naudio.codeplex.com/")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://developer.example/?bgPlayer")
    End Sub

End Class
