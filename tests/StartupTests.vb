''' <summary>
''' Checks the main window and the version dialog through the Ui module. Each test passes its body
''' to Ui.Run, so it executes on the shared message-loop thread. It then builds a fresh default
''' startup form with Ui.NewStartup and drives controls with PerformClick or Ui.Click. A modal
''' dialog blocks the click that opens it, so Ui.CloseNextDialog must be armed before that click;
''' its timer then answers the dialog from inside the modal loop.
''' </summary>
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
                   ' A Cancel result must leave the path text exactly as it was set just above.
                   Ui.CloseNextDialog(Sub(d) d.DialogResult = DialogResult.Cancel)
                   form.selectPath.PerformClick()
                   Assert.Equal("/kept", form.placeOfSave.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PathShowsTheFolderOrTheNoPathMessage()
        Ui.Run(Sub()
                   Dim form As startup = Ui.NewStartup()
                   ' The empty string covers the case where no folder is chosen, which shows a
                   ' fixed message instead of a path.
                   For Each folder As String In {"/some/folder", ""}
                       Dim shown As String = Nothing
                       form.placeOfSave.Text = folder
                       Ui.CloseNextDialog(Sub(box)
                                              ' The message box form keeps its body text in the
                                              ' non-public field msgbox_text, read here by
                                              ' reflection; caption and body are joined with a
                                              ' colon so one assertion checks both.
                                              shown = box.Text & ":" & box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box).ToString()
                                              box.Close()
                                          End Sub)
                       form.showAllPath.PerformClick()
                       ' Example: "/some/folder" expects "パス:/some/folder", while "" expects the
                       ' fixed message after the caption.
                       Assert.Equal("パス:" & If(folder = "", "パスが選択されていません", folder), shown)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndDisposesTheBrowser()
        Ui.Run(Sub()
                   Dim form As startup = Ui.NewStartup()
                   form.mFileExit.PerformClick()
                   Assert.True(form.IsDisposed)
                   ' Closing the form must also dispose the embedded browser control.
                   Assert.True(form.explorer.IsDisposed)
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
                   ' The label has no PerformClick, so Ui.Click raises its click; the dialog is
                   ' then expected to be disposed.
                   Ui.Click(dialog.Version)
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub
End Class
