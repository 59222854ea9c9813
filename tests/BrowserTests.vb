''' <summary>Browsing through the stand-in engine (stubs/webbrowser) and the stub site.</summary>
Public Class BrowserTests
    Private Const Home As String = "http://ugomemo.hatena.ne.jp/"
    Private Const AuthorPage As String = Home & DownloadTests.Author & "@DSi/"

    ''' <summary>
    ''' The form's KeyDown handler is called directly with an Enter key event, because setting Text
    ''' alone raises no key event and does not navigate.
    ''' </summary>
    Private Shared Sub Enter(ByVal form As startup, ByVal url As String)
        form.urlOfActived.Text = url
        form.urlOfActived_KeyDown(form.urlOfActived, New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub StartLoadsTheHomePageAndEnterBackAndForwardFollowTheHistory()
        Ui.Run(Sub()
                   App.Settings.homepageSetting = Home
                   Dim form As startup = Ui.NewStartup()
                   Assert.Equal(Home, form.urlOfActived.Text)
                   Assert.Equal("Ugomemo Explorer β 1.0.0.5 - うごメモはてな", form.Text)
                   Enter(form, AuthorPage)
                   Assert.Equal(AuthorPage, form.urlOfActived.Text)
                   Assert.Equal("Ugomemo Explorer β 1.0.0.5 - うごメモはてな - たろうさん", form.Text)
                   Ui.Click(form.pageForward)
                   Assert.Equal(Home, form.urlOfActived.Text)
                   Assert.Equal("Ugomemo Explorer β 1.0.0.5 - うごメモはてな", form.Text)
                   Ui.Click(form.pageReturn)
                   Assert.Equal(AuthorPage, form.urlOfActived.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ADownloadFromAMemoPageNamesItsAuthorAndTheRowLeadsToItsPages()
        Ui.Run(Sub()
                   Dim form As startup = DownloadTests.NewDownloadWindow(False)
                   Enter(form, DownloadTests.MemoPage)
                   ' A modal dialog disables the form, and Mono then refreshes the browser.
                   Ui.CloseNextDialog(Sub(d) d.Close())
                   ' CloseNextDialog closes the dialog at once. The download and the title check
                   ' that follow show the memo page still being the one shown after that refresh.
                   App.MyProject.Forms.setting.ShowDialog()
                   DownloadTests.Download(form, form.dlAsPpm)
                   Assert.Equal("たろう", form.dlList.Rows(0).Cells(0).Value)
                   form.dlList.CurrentCell = form.dlList.Rows(0).Cells(0)
                   ' goToAuthor and goToMemo build their addresses from the row that CurrentCell
                   ' selects, so the row must be selected first.
                   form.goToAuthor.PerformClick()
                   Assert.Equal(AuthorPage, form.urlOfActived.Text)
                   form.goToMemo.PerformClick()
                   Assert.Equal(DownloadTests.MemoPage, form.urlOfActived.Text)
                   Assert.Equal("Ugomemo Explorer β 1.0.0.5 - うごメモはてな - たろうさんの作品", form.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheVersionLogoOpensTheAuthorsPageAndCloses()
        Ui.Run(Sub()
                   Dim form As startup = Ui.NewStartup()
                   Dim dialog As New versionInfoScr()
                   dialog.Show()
                   Ui.Click(dialog.programLogo)
                   ' One click both disposes the version dialog and makes the main form navigate.
                   ' The title shows the page's own title after the fixed text.
                   Assert.True(dialog.IsDisposed)
                   Assert.Equal("http://author.example/", form.urlOfActived.Text)
                   Assert.Equal("Ugomemo Explorer β 1.0.0.5 - Example Author", form.Text)
               End Sub)
    End Sub
End Class
