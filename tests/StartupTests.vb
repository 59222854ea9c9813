Public Class StartupTests
    <Fact>
    Public Sub StartsWithTheDesktopFolderPpmAndNoDownload()
        Ui.Run(Sub()
                   Dim form As startup = Ui.NewStartup()
                   Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), form.placeOfSave.Text)
                   Assert.True(form.dlAsPpm.Checked)
                   Assert.False(form.dlCancel.Enabled)
                   Assert.True(form.beginDl.Enabled)
                   Assert.Equal("ダウンロードが開始されていません", form.recievedBytes.Text)
                   Assert.Equal(0, form.dlList.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectFolderCancelKeepsTheOldFolder()
        Ui.Run(Sub()
                   Dim form As startup = Ui.NewStartup()
                   form.placeOfSave.Text = "/kept"
                   Ui.CloseNextDialog(Sub(d) d.DialogResult = DialogResult.Cancel)
                   form.selectPath.PerformClick()
                   Assert.Equal("/kept", form.placeOfSave.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheAssemblyTexts()
        Ui.Run(Sub()
                   Dim dialog As New versionInfoScr()
                   dialog.Show()
                   Assert.Equal("Ugomemo Explorer β", dialog.ApplicationTitle.Text)
                   Assert.Equal("Version 1.0.0.5", dialog.Version.Text)
                   Assert.Equal("Copyright 2010 Example Author. All right reserved.", dialog.Copyright.Text)
                   Ui.Click(dialog.Version)
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub
End Class
