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
                   CloseNextDialog(Sub(d) d.DialogResult = DialogResult.Cancel)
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
                   dialog.Version.GetType().GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dialog.Version, {EventArgs.Empty})
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>Answers the next modal dialog that opens on the UI thread.</summary>
    Public Sub CloseNextDialog(ByVal answer As Action(Of Form))
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If Not known.Contains(f) AndAlso f.Modal Then
                                           timer.Stop()
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub
End Class
