''' <summary>
''' Drives the two settings dialogs through their buttons and checks what reaches App.Settings.
''' setting loads and saves its three values, or keeps the stored ones on Cancel. master shows the
''' encode settings, saves them all, saves only the template, resets it and cancels. The last test
''' fills an ffmpeg template directly.
''' </summary>
Public Class SettingsDialogTests
    <Fact>
    Public Sub GeneralSettingsLoadAndSaveTheirThreeSettings()
        Ui.Run(Sub()
                   App.Settings.homepageSetting = "http://a.example/"
                   App.Settings.ffmpeg = "/opt/ff/"
                   ' 3 is neither 0 nor 1, so it tests setting_Load's mapping of any nonzero value
                   ' to index 1.
                   App.Settings.doWhenCancel = 3
                   Dim dialog As New setting()
                   dialog.Show()
                   Assert.Equal("http://a.example/", dialog.homepage.Text)
                   Assert.Equal("/opt/ff/", dialog.ffmpegFolder.Text)
                   Assert.Equal(1, dialog.whenCancel.SelectedIndex)
                   dialog.homepage.Text = "http://b.example/"
                   dialog.ffmpegFolder.Text = "/usr/ff/"
                   dialog.whenCancel.SelectedIndex = 0
                   ' Close on a form opened with Show also disposes it, so IsDisposed shows that
                   ' the dialog was closed.
                   dialog.saveSetting.PerformClick()
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("http://b.example/", App.Settings.homepageSetting)
                   Assert.Equal("/usr/ff/", App.Settings.ffmpeg)
                   Assert.Equal(0, App.Settings.doWhenCancel)
               End Sub)
    End Sub

    <Fact>
    Public Sub GeneralSettingsCancelKeepsTheOldValues()
        Ui.Run(Sub()
                   App.Settings.ffmpeg = "/opt/ff/"
                   Dim dialog As New setting()
                   dialog.Show()
                   dialog.ffmpegFolder.Text = "/changed/"
                   ' Cancel closes the dialog without copying the edited box into the settings.
                   dialog.cancelSetting.PerformClick()
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("/opt/ff/", App.Settings.ffmpeg)
               End Sub)
    End Sub

    <Fact>
    Public Sub MasterSavesAllItsSettingsAndCloses()
        Ui.Run(Sub()
                   App.Settings.ffmpegEncodeOption = "old"
                   App.Settings.encodeWhenDlCompleted = True
                   App.Settings.deleteWhenEncCompleted = False
                   App.Settings.fileExtension = "mp4"
                   App.Settings.ffmpeg = "/nowhere/"
                   Dim dialog As New master()
                   dialog.Show()
                   Assert.Equal("old", dialog.ffmpegOption.Text)
                   Assert.True(dialog.encodeWhenDlCompleted.Checked)
                   Assert.False(dialog.deleteWhenCompletedDl.Checked)
                   Assert.Equal("ffmpeg：認識されていません", dialog.validateFfmpeg.Text)
                   Assert.False(dialog.beginEncode.Enabled)
                   dialog.ffmpegOption.Text = "ffmpegPath -i inputResource -y outputResource.fileExtension"
                   dialog.encodeWhenDlCompleted.Checked = False
                   dialog.deleteWhenCompletedDl.Checked = True
                   dialog.outputExtension.Text = "avi"
                   ' saveMSetting writes the template, both checkboxes and the extension, then
                   ' closes the dialog.
                   dialog.saveMSetting.PerformClick()
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("ffmpegPath -i inputResource -y outputResource.fileExtension", App.Settings.ffmpegEncodeOption)
                   Assert.False(App.Settings.encodeWhenDlCompleted)
                   Assert.True(App.Settings.deleteWhenEncCompleted)
                   Assert.Equal("avi", App.Settings.fileExtension)
               End Sub)
    End Sub

    <Fact>
    Public Sub MasterSavesOnlyTheOptionResetsItAndCancelsWithoutSaving()
        Ui.Run(Sub()
                   App.Settings.ffmpegEncodeOption = "old"
                   App.Settings.fileExtension = "mp4"
                   App.Settings.ffmpeg = Fixture.FfmpegFolder
                   Dim dialog As New master()
                   dialog.Show()
                   Assert.Equal("ffmpeg：認識されています", dialog.validateFfmpeg.Text)
                   dialog.ffmpegOption.Text = "only this"
                   dialog.outputExtension.Text = "avi"
                   ' saveFfmpegSetting stores only the template. The edited extension is left
                   ' unsaved and the dialog stays open.
                   dialog.saveFfmpegSetting.PerformClick()
                   Assert.False(dialog.IsDisposed)
                   Assert.Equal("only this", App.Settings.ffmpegEncodeOption)
                   Assert.Equal("mp4", App.Settings.fileExtension)
                   ' Reset writes the default template to the setting and to the box straight
                   ' away, without any save.
                   dialog.resetFfmpeg.PerformClick()
                   Assert.Equal("ffmpegPath -i inputResource outputResource.fileExtension", App.Settings.ffmpegEncodeOption)
                   Assert.Equal(App.Settings.ffmpegEncodeOption, dialog.ffmpegOption.Text)
                   dialog.ffmpegOption.Text = "unsaved"
                   ' Cancel discards "unsaved", but the reset template stays, because resetFfmpeg
                   ' had already stored it.
                   dialog.cancelMSetting.PerformClick()
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("ffmpegPath -i inputResource outputResource.fileExtension", App.Settings.ffmpegEncodeOption)
                   Assert.Equal("mp4", App.Settings.fileExtension)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionParserFillsTheTemplate()
        ' Each word is replaced in turn: ffmpegPath becomes /ff/ffmpeg.exe and inputResource
        ' becomes /d/A.flv. outputResource.fileExtension becomes /d/A.flv.mp4. That is how an
        ' encoded file gets the source path plus the extension.
        Assert.Equal("/ff/ffmpeg.exe -i /d/A.flv -y /d/A.flv.mp4",
                     publicFunctions.ffmpegOptionParser("ffmpegPath -i inputResource -y outputResource.fileExtension", "/ff/ffmpeg.exe", "/d/A.flv", "/d/A.flv", "mp4"))
    End Sub
End Class
