Imports System.IO

''' <summary>Downloads from the stub site (stubs/site), which the run reaches through http_proxy.</summary>
Public Class DownloadTests
    ''' <summary>
    ''' The author id names every saved file (Author &amp; "." &amp; extension) and is part of each
    ''' page and file address below.
    ''' </summary>
    Public Const Author As String = "0A1B2C3D4E5F6071"
    Public Const MemoPage As String = "http://ugomemo.hatena.ne.jp/" & Author & "@DSi/movie/F1A2B3_0A1B2C3D4E5F_000"
    ''' <summary>
    ''' This is the flv file's address for the memo page. PageAddressesComeFromTheRowUrl splits it
    ''' back into its two ids.
    ''' </summary>
    Private Const FlvUrl As String = "http://image.ugomemo.hatena.ne.jp/flv/" & Author & "/F1A2B3_0A1B2C3D4E5F_000.flv"

    ''' <summary>Starts a download of the page in the URL box and waits until it has ended.</summary>
    Public Shared Function Download(ByVal form As startup, ByVal format As RadioButton) As String
        ' Checking the radio button chooses the format that beginDl downloads.
        format.Checked = True
        form.beginDl.PerformClick()
        ' This wait relies on beginDl staying disabled while a download runs. If the click started
        ' nothing, the button is already enabled and the wait ends at once. form.path is then read
        ' as the finished file's path.
        Ui.WaitFor(Function() form.beginDl.Enabled)
        Return form.path
    End Function

    Public Shared Function NewDownloadWindow(ByVal encode As Boolean) As startup
        App.Settings.encodeWhenDlCompleted = encode
        App.Settings.deleteWhenEncCompleted = False
        App.Settings.ffmpeg = Fixture.FfmpegFolder
        ' This is the default template that resetFfmpeg restores. With fileExtension "mp4", a
        ' source file S is encoded to S.mp4, which is why later tests look for saved & ".mp4".
        App.Settings.ffmpegEncodeOption = "ffmpegPath -i inputResource outputResource.fileExtension"
        App.Settings.fileExtension = "mp4"
        Dim form As startup = Ui.NewStartup()
        ' Each window saves into a new temporary folder, so files left by earlier downloads never
        ' match a later test's paths.
        form.placeOfSave.Text = Fixture.NewFolder()
        ' The URL box is filled with the memo page, so beginDl can run without navigating first.
        form.urlOfActived.Text = MemoPage
        Return form
    End Function

    <Fact>
    Public Sub EachFormatLandsInTheFolderWithItsRow()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   Dim formats = {form.dlAsPpm, form.dlAsFlv, form.dlAs3gp}
                   Dim extensions = {"ppm", "flv", "3gp"}
                   ' All three downloads run in one window, so their rows accumulate and download
                   ' i ends up in row i.
                   For i As Integer = 0 To 2
                       Dim saved As String = Download(form, formats(i))
                       ' For i = 0 this gives ".../ppm/<Author>/F1A2B3_0A1B2C3D4E5F_000.ppm". The
                       ' format name is both the path segment and the extension.
                       Dim url As String = "http://image.ugomemo.hatena.ne.jp/" & extensions(i) & "/" & Author & "/F1A2B3_0A1B2C3D4E5F_000." & extensions(i)
                       ' The saved file is named after the author id, not the memo file. For ppm
                       ' it is <folder>/0A1B2C3D4E5F6071.ppm.
                       Assert.Equal(Path.Combine(form.placeOfSave.Text, Author & "." & extensions(i)), saved)
                       Assert.Equal(File.ReadAllBytes(Path.Combine(Fixture.SiteData, url.Substring(7))), File.ReadAllBytes(saved))
                       ' Cell 1 of a row holds the source address and cell 2 holds the saved path.
                       ' The cell 0 value is checked in BrowserTests.
                       Assert.Equal(url, form.dlList.Rows(i).Cells(1).Value)
                       Assert.Equal(saved, form.dlList.Rows(i).Cells(2).Value)
                   Next
                   Assert.Equal(3, form.dlList.RowCount)
                   ' After the last download ends, the received-bytes label shows this fixed text
                   ' again, and cancel is disabled.
                   Assert.Equal("ダウンロードが開始されていません", form.recievedBytes.Text)
                   Assert.False(form.dlCancel.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnAddressWithoutAtStartsNothing()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   ' This address has no "@", so beginDl does nothing. The asserts right after the
                   ' click see the button still enabled and no row added.
                   form.urlOfActived.Text = "http://ugomemo.hatena.ne.jp/"
                   form.beginDl.PerformClick()
                   Assert.True(form.beginDl.Enabled)
                   Assert.Equal(0, form.dlList.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelDeletesThePartialFileOnlyWithSettingZero()
        Ui.Run(Sub()
                   ' Pass 0 expects the partial file to be deleted and pass 1 expects it to be
                   ' kept. Each pass uses a new window and folder, so the first pass's file cannot
                   ' affect the second.
                   For Each doWhenCancel As Integer In {0, 1}
                       App.Settings.doWhenCancel = doWhenCancel
                       Dim form As startup = NewDownloadWindow(False)
                       ' The download is cancelled immediately after it starts, while form.path
                       ' already names the file being written.
                       form.beginDl.PerformClick()
                       form.dlCancel.PerformClick()
                       Ui.WaitFor(Function() form.beginDl.Enabled)
                       Assert.Equal(doWhenCancel <> 0, File.Exists(form.path))
                       Assert.False(form.dlCancel.Enabled)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AnFlvIsEncodedAfterDownloadAndItsSourceDeletedWhenAsked()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(True)
                   ' With deleteWhenEncCompleted False, the flv stays next to its encoded copy.
                   ' The copy's name is the full source path plus ".mp4", because outputResource
                   ' is the source path.
                   Dim kept As String = Download(form, form.dlAsFlv)
                   Assert.True(File.Exists(kept))
                   Assert.True(New FileInfo(kept & ".mp4").Length > 0)
                   form = NewDownloadWindow(True)
                   ' This is set after NewDownloadWindow, which resets it. The setting is still
                   ' honoured, so it is read when the download ends rather than when the window is
                   ' built.
                   App.Settings.deleteWhenEncCompleted = True
                   Dim deleted As String = Download(form, form.dlAsFlv)
                   Assert.False(File.Exists(deleted))
                   Assert.True(New FileInfo(deleted & ".mp4").Length > 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub ContextMenuItemsFollowTheRules()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   Dim enabled = Function() As Boolean()
                                     ' The items' Enabled states are checked while the menu is
                                     ' shown. Closing the menu before returning keeps the next
                                     ' call's Show from meeting an open menu.
                                     form.remindMenues.Show(form.dlList, Drawing.Point.Empty)
                                     Dim state = form.remindMenues.Items.Cast(Of ToolStripItem)().Select(Function(item) item.Enabled).ToArray()
                                     form.remindMenues.Close()
                                     Return state
                                 End Function
                   ' With no row selected, all four items are disabled.
                   Assert.Equal({False, False, False, False}, enabled())
                   Download(form, form.dlAsFlv)
                   form.dlList.CurrentCell = form.dlList.Rows(0).Cells(0)
                   Assert.Equal({True, True, True, True}, enabled())
                   App.Settings.ffmpeg = "/nowhere/"
                   ' Without ffmpeg.exe in the folder, only the second item turns off, so that
                   ' item alone depends on ffmpeg being found.
                   Assert.Equal({True, False, True, True}, enabled())
                   App.Settings.ffmpeg = Fixture.FfmpegFolder
                   Download(form, form.dlAsPpm)
                   form.dlList.CurrentCell = form.dlList.Rows(1).Cells(0)
                   ' The selected row is now the ppm, and the second item stays off even with
                   ' ffmpeg found. It needs an flv row as well.
                   Assert.Equal({True, False, True, True}, enabled())
                   form.beginDl.Enabled = False
                   ' Disabling beginDl, as happens while a download runs, turns off the first item
                   ' too.
                   Assert.Equal({False, False, True, True}, enabled())
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSelectedRowIsDownloadedAgainAndEncoded()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   Dim saved As String = Download(form, form.dlAsFlv)
                   ' Deleting the file makes it possible to check that the resumed download writes
                   ' it again at the same path.
                   File.Delete(saved)
                   form.dlList.CurrentCell = form.dlList.Rows(0).Cells(0)
                   form.resumeMemoDl.PerformClick()
                   ' The first click starts the download again at once, so cancel becomes enabled.
                   Assert.True(form.dlCancel.Enabled)
                   Dim message As String = Nothing
                   ' The error dialog is modal, so its closer must be set up before the click that
                   ' opens it. It records the title and closes the dialog, so the click can
                   ' return.
                   Ui.CloseNextDialog(Sub(d)
                                          message = d.Text
                                          d.Close()
                                      End Sub)
                   ' A second click while the first download runs brings up an error dialog with
                   ' this title, instead of a second download.
                   form.resumeMemoDl.PerformClick()
                   Assert.Equal("ダウンロードエラー", message)
                   Ui.WaitFor(Function() File.Exists(saved) AndAlso Not form.dlCancel.Enabled)
                   ' The resumed download reuses row 0 and adds no new row.
                   Assert.Equal(1, form.dlList.RowCount)
                   form.encodeSelectedMemo.PerformClick()
                   ' The check runs right after the click, so the encode has already written its
                   ' output by the time PerformClick returns.
                   Assert.True(New FileInfo(saved & ".mp4").Length > 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub AResumedEarlierRowIsTheFileThatIsEncodedOrDeletedOnCancel()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   Dim flv As String = Download(form, form.dlAsFlv)
                   Dim ppm As String = Download(form, form.dlAsPpm)
                   ' Row 0 is the flv, but the ppm was downloaded last. The steps below check that
                   ' resuming acts on the selected row's file.
                   form.dlList.CurrentCell = form.dlList.Rows(0).Cells(0)
                   App.Settings.encodeWhenDlCompleted = True
                   form.resumeMemoDl.PerformClick()
                   Ui.WaitFor(Function() Not form.dlCancel.Enabled)
                   ' The encoded copy comes from the flv path, so the resume set form.path to row
                   ' 0's file.
                   Assert.True(New FileInfo(flv & ".mp4").Length > 0)
                   App.Settings.encodeWhenDlCompleted = False
                   App.Settings.doWhenCancel = 0
                   form.resumeMemoDl.PerformClick()
                   ' Cancelling this resumed flv with doWhenCancel 0 must delete the flv and leave
                   ' the later ppm in place.
                   form.dlCancel.PerformClick()
                   Ui.WaitFor(Function() Not form.dlCancel.Enabled)
                   Assert.False(File.Exists(flv))
                   Assert.True(File.Exists(ppm))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheOlderWindowOffersEncodeOnlyForAnFlvWhenFfmpegIsFound()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   ' Rows are added to the older window by hand. Its cell 0 holds the source
                   ' address and cell 1 the saved path, one place earlier than in startup's rows.
                   Dim older As New Form1()
                   older.Show()
                   For Each format As RadioButton In {form.dlAsPpm, form.dlAsFlv}
                       Dim saved As String = Download(form, format)
                       older.dlList.Rows.Add(form.dlList.Rows(form.dlList.RowCount - 1).Cells(1).Value, saved)
                   Next
                   Dim encodeOffered = Function(row As Integer) As Boolean
                                           ' Encode is enabled when the menu is shown, so the row
                                           ' is selected first and the menu is opened and closed
                                           ' before encodeSelectedMemo.Enabled is read.
                                           older.dlList.CurrentCell = older.dlList.Rows(row).Cells(0)
                                           older.remindMenues.Show(older.dlList, Drawing.Point.Empty)
                                           older.remindMenues.Close()
                                           Return older.encodeSelectedMemo.Enabled
                                       End Function
                   ' Row 0 is the ppm and row 1 the flv, so encode is offered only for the flv,
                   ' and only while ffmpeg.exe is found.
                   Assert.False(encodeOffered(0))
                   Assert.True(encodeOffered(1))
                   App.Settings.ffmpeg = "/nowhere/"
                   Assert.False(encodeOffered(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub PageAddressesComeFromTheRowUrl()
        Dim events As New controlEvents()
        ' The flv address is split into the author id and the memo file id, without the ".flv"
        ' that is passed in.
        Dim ids() As String = events.extractIdnWithMemoDlUrl(FlvUrl, ".flv")
        Assert.Equal({Author, "F1A2B3_0A1B2C3D4E5F_000"}, ids)
        ' True builds the author page, ending in "@DSi/". False builds the memo page with
        ' "/movie/" and the file id.
        Assert.Equal("http://ugomemo.hatena.ne.jp/" & Author & "@DSi/", events.makeUrlWithTwoIdentifier(True, ids(0), ids(1)))
        Assert.Equal(MemoPage, events.makeUrlWithTwoIdentifier(False, ids(0), ids(1)))
    End Sub

    <Fact>
    Public Sub MasterConvertsAChosenFileWithTheSavedOrTheOneTimeOption()
        Ui.Run(Sub()
                   Dim form As startup = NewDownloadWindow(False)
                   Dim saved As String = Download(form, form.dlAsFlv)
                   ' The extension is changed after the download, so the conversion below writes
                   ' saved.avi.
                   App.Settings.fileExtension = "avi"
                   Dim dialog As New master()
                   dialog.Show()
                   dialog.allEncodeSetting.SelectedTab = dialog.convertLater
                   Ui.CloseNextDialog(Sub(d)
                                                    ' The open dialog is modal, so its file name box and
                                                    ' Open button are reached through FileDialog's
                                                    ' non-public fields on dialog.openSrc. The name is
                                                    ' typed in and Open is pressed.
                                                    Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog.openSrc)
                                                    field("fileNameComboBox").Text = saved
                                                    field("openSaveButton").PerformClick()
                                                End Sub)
                   dialog.browseFile.PerformClick()
                   ' Choosing the file in the dialog copies its path into src.
                   Assert.Equal(saved, dialog.src.Text)
                   dialog.beginEncode.PerformClick()
                   Assert.True(New FileInfo(saved & ".avi").Length > 0)
                   dialog.useEncodeSettingsOnce.Checked = True
                   Assert.False(dialog.ffmpegSettingOnce.ReadOnly)
                   ' With the one-time option, this template is used and its literal ".mkv"
                   ' replaces the saved fileExtension, so the output is saved.mkv rather than
                   ' saved.avi.
                   dialog.ffmpegSettingOnce.Text = "ffmpegPath -i inputResource outputResource.mkv"
                   dialog.beginEncode.PerformClick()
                   Assert.True(New FileInfo(saved & ".mkv").Length > 0)
                   dialog.Close()
               End Sub)
    End Sub
End Class
