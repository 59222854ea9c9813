' Handles the browser form's buttons and menu commands: navigation, choosing a save folder, and
' fetching the open movie page's file through two WebClients. A new download reads the author and
' memo ids from the browser's URL and builds the image address for the chosen format. It records
' name, address and save path in a new download-list row, then starts the first client. A resume
' reruns a selected row's address on the second client. Both clients report to one progress
' handler and one completion handler, which can run ffmpeg on a finished flv file; the author and
' memo links turn a row's address back into page URLs.
Imports System
Imports System.Net
Imports System.IO
Imports System.ComponentModel

Public Class controlEvents
    ''コントロール類のイベントを記述してあります
    ''制御系の関数もここに記述します
    Dim WithEvents _WebClient As New System.Net.WebClient
    ''' <summary>
    ''' Runs resumes from the download list, so one can proceed while the first client is busy.
    ''' </summary>
    Dim WithEvents _WebClient2 As New System.Net.WebClient
    Public Sub eventGoBack()
        startup.explorer.GoBack()
    End Sub
    Public Sub eventGoForward()
        startup.explorer.GoForward()
    End Sub
    Public Sub eventActivingPage()
        With startup
            .explorer.Update()
        End With
    End Sub
    Public Sub eventEnterOnUrlBox()
        With startup
            .explorer.Navigate(.urlOfActived.Text)
        End With
    End Sub
    ''' <summary>
    ''' Returns the chosen folder, or the current save path text when the dialog is cancelled, so a
    ''' caller that assigns the result keeps the old folder.
    ''' </summary>
    Public Function eventSelectFolder()
        Dim result As DialogResult
        With startup
            result = .selectFolderTOPlaceOfDownload.ShowDialog()
            If result = Windows.Forms.DialogResult.Cancel Then
                Return .placeOfSave.Text
            Else
                Return .selectFolderTOPlaceOfDownload.SelectedPath
            End If
        End With
    End Function
    Public Sub eventShowAllPathWithAlert()
        Dim pathString As String
        pathString = startup.placeOfSave.Text
        If pathString = "" Then
            pathString = "パスが選択されていません"
        End If
        MsgBox(pathString, MsgBoxStyle.Information, "パス")
    End Sub
    Public Sub eventExitProgram()
        startup.Close()
    End Sub
    ''' <summary>
    ''' Returns the saved file path, or an empty string when the browser URL could not be parsed.
    ''' </summary>
    Public Function eventDl()
        eventDl = startDownloadFromUgomemo()
    End Function
    ''' <summary>
    ''' Only a busy client is cancelled; its completion handler then sees Cancelled set and applies
    ''' the cancel setting to the partial file.
    ''' </summary>
    Public Sub eventCancel()
        If _WebClient.IsBusy Then
            _WebClient.CancelAsync()
        End If
        If _WebClient2.IsBusy Then
            _WebClient2.CancelAsync()
        End If
    End Sub
    Public Sub eventResumeDl()
        Dim uri As Uri
        Dim placeOfDl As String
        With startup
            ' Column 1 holds the image address and column 2 the save path, as written by
            ' startDownloadFromUgomemo; with no current row this line throws.
            uri = New Uri(.dlList.CurrentRow.Cells(1).Value)
            placeOfDl = .dlList.CurrentRow.Cells(2).Value
            .dlCancel.Enabled = True
            ' Uses the second client so a resume can run beside a new download. DownloadFileAsync
            ' fetches the whole file again and writes over the saved path, which it hands on to
            ' DownloadFileCompleted.
            Try
                _WebClient2.DownloadFileAsync(uri, placeOfDl, placeOfDl)
            Catch ex As Exception
                MsgBox("ダウンロードエラーが発生しました。時間をおいて再度試してください", MsgBoxStyle.Critical, "ダウンロードエラー")
            End Try
        End With
    End Sub
    Public Sub eventGotoAuthor()
        With startup
            ' Splits the row's address into author and memo ids, using the extension that
            ' returnExt reads from the same row; True asks for the author's page.
            Dim aryResult() As String = extractIdnWithMemoDlUrl(.dlList.CurrentRow.Cells(1).Value, returnExt)
            Dim urlToGo As String = makeUrlWithTwoIdentifier(True, aryResult(0), aryResult(1))
            .explorer.Navigate(urlToGo)
        End With
    End Sub
    Public Sub eventGoToMemo()
        With startup
            Dim aryResult() As String = extractIdnWithMemoDlUrl(.dlList.CurrentRow.Cells(1).Value, returnExt)
            Dim urlToGo As String = makeUrlWithTwoIdentifier(False, aryResult(0), aryResult(1))
            .explorer.Navigate(urlToGo)
        End With
    End Sub
    Public Sub disposeUsedResources()
        startup.explorer.Dispose()
    End Sub
    Public Function startDownloadFromUgomemo()
        ''うごメモはてなからダウンロードを開始する関数です
        Dim placeOfDl As String
        With startup
            ' Start stays disabled while this download runs; it is enabled again on a parse
            ' failure or when the completion handler finds the first client idle.
            .beginDl.Enabled = False
            .dlCancel.Enabled = True
            Dim idnOfMovieAuthor As String = ""
            Dim idnOfPhotoMemo As String = ""
            Dim currentUrl As String = .urlOfActived.Text
            Dim aryVariantOfExt() As String = {"", ""} '' aryVariantOfExt(0) = ファイルの拡張子になります 先頭のドットはついていません
            ''aryVariantOfExt(1) = URL文字列生成時の拡張子 なぜか拡張子は動画の作成者情報をもとに定義されるようです
            Dim indexOfDlFormat As Integer
            Dim nameOfMovieAuthor As String
            ' Static, so the row index survives between calls; it matches the row just added only
            ' while rows enter the list solely through this method and none are removed.
            Static index As Integer = 0
            If .dlAsPpm.Checked Then
                indexOfDlFormat = 0
            ElseIf .dlAsFlv.Checked Then
                indexOfDlFormat = 1
            Else
                indexOfDlFormat = 2
            End If
            Try
                ' IndexOf is zero-based but Mid$ is one-based, so +4 skips "jp/": with "jp" at
                ' position 20, Mid$ starts at character 24, the first one after the slash.
                idnOfMovieAuthor = Mid$(currentUrl, currentUrl.IndexOf("jp") + 4)
                ' Keeps the text before "@"; with no "@" the length is -1, Mid$ throws
                ' ArgumentException, and the catch restores the buttons and returns an empty
                ' string.
                idnOfMovieAuthor = Mid$(idnOfMovieAuthor, 1, idnOfMovieAuthor.IndexOf("@"))
            Catch ex As ArgumentException
                .beginDl.Enabled = True
                .dlCancel.Enabled = False
                Return ""
            End Try
            ' +7 skips "movie/" in the same way to reach the memo id; any query string after "?"
            ' is then cut off.
            idnOfPhotoMemo = Mid$(currentUrl, currentUrl.IndexOf("movie") + 7)
            If idnOfPhotoMemo.IndexOf("?") > 0 Then
                idnOfPhotoMemo = Mid$(idnOfPhotoMemo, 1, idnOfPhotoMemo.IndexOf("?"))
            End If
            Select Case indexOfDlFormat
                Case 0
                    aryVariantOfExt = {"ppm", ".ppm"}
                Case 1
                    aryVariantOfExt = {"flv", ".flv"}
                Case 2
                    aryVariantOfExt = {"3gp", ".3gp"}
            End Select
            ' For flv with author abc and memo XYZ, the address path becomes /flv/abc/XYZ.flv.
            Dim uripath As String = "http://image.ugomemo.hatena.ne.jp/" & aryVariantOfExt(0) & "/" & idnOfMovieAuthor & "/" & idnOfPhotoMemo & aryVariantOfExt(1)
            Dim _uri As New Uri(uripath)
            ' The saved file is named after the author id only, e.g. abc.flv in the save folder.
            placeOfDl = System.IO.Path.Combine(.placeOfSave.Text, idnOfMovieAuthor & aryVariantOfExt(1))
            nameOfMovieAuthor = .explorer.DocumentTitle
            ' Drops the site-name prefix from the page title: the prefix is ten characters long,
            ' so +11 is the one-based start just after it; the next line removes the work suffix.
            nameOfMovieAuthor = Mid$(nameOfMovieAuthor, nameOfMovieAuthor.IndexOf("うごメモはてな - ") + 11)
            nameOfMovieAuthor = nameOfMovieAuthor.Replace("さんの作品", "")
            .dlList.Rows.Add()
            .dlList.Rows(index).Cells(0).Value = nameOfMovieAuthor
            .dlList.Rows(index).Cells(1).Value = uripath
            .dlList.Rows(index).Cells(2).Value = placeOfDl
            index = index + 1
            Try
                ' The save path is passed as user state so the completion handler can find the
                ' file; a call while this client is still busy throws and lands in the catch.
                _WebClient.DownloadFileAsync(_uri, placeOfDl, placeOfDl)
            Catch ex As Exception
                MsgBox("ダウンロードエラーが発生しました。時間をおいて再度試してください", MsgBoxStyle.Critical, "ダウンロードエラー")
            End Try
            Return placeOfDl
        End With
    End Function
    ''' <summary>
    ''' Shared by both clients, so the bar and byte count show whichever transfer reported last.
    ''' </summary>
    Private Sub _WebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles _WebClient.DownloadProgressChanged, _WebClient2.DownloadProgressChanged
        With startup
            .dlProgress.Value = e.ProgressPercentage
            .recievedBytes.Text = e.TotalBytesToReceive & "バイト中" & e.BytesReceived & "バイト受信済み"
        End With
    End Sub
    Private Sub _WebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles _WebClient.DownloadFileCompleted, _WebClient2.DownloadFileCompleted
        Dim optionsString As String
        Dim err1 As System.IO.FileNotFoundException
        With startup
            ' The other client may still be running.
            .dlCancel.Enabled = _WebClient.IsBusy Or _WebClient2.IsBusy
            ' Only the first client serves the start button, so a running resume does not keep it
            ' disabled.
            .beginDl.Enabled = Not _WebClient.IsBusy
            .dlProgress.Value = 0
            If e.Cancelled = True Then
                .recievedBytes.Text = "キャンセルされました"
                ' With this setting at 0, the partial file at the saved path is deleted.
                If My.Settings.doWhenCancel = 0 Then
                    My.Computer.FileSystem.DeleteFile(e.UserState)
                End If
            ElseIf e.Error Is Nothing Then
                ' e.UserState is the saved path of the download that just finished.
                .recievedBytes.Text = "完了しました"
                ''dlcompleted
                If My.Settings.encodeWhenDlCompleted Then 'エンコードへ行くよ！
                    ''encodeWhendlCompletedは通常はチェックが付いている 外すこともある
                    If e.UserState.ToString.IndexOf("flv") >= 0 Then
                        ''もし拡張子が.flvならば
                        optionsString = publicFunctions.ffmpegOptionParser(My.Settings.ffmpegEncodeOption, My.Settings.ffmpeg & "ffmpeg.exe", e.UserState, e.UserState, My.Settings.fileExtension)
                        ' Only reached with the encode setting on and a saved path that contains
                        ' "flv" anywhere, not only in its extension.
                        Try
                            ' Wait=True blocks the UI thread until the encoder exits. A missing
                            ' executable is reported and leaves the handler early, skipping the
                            ' status reset.
                            Call Shell(optionsString, AppWinStyle.NormalFocus, True)
                        Catch err1
                            MsgBox(err1.Message)
                            Exit Sub
                        End Try
                        ' After the encoder returns, this setting deletes the downloaded file at
                        ' the saved path.
                        If My.Settings.deleteWhenEncCompleted Then ''変換後の動画を消去する
                            Call My.Computer.FileSystem.DeleteFile(e.UserState)
                        End If
                    End If
                End If
            Else
                ' A failed transfer shows the error text and leaves the saved file where it is.
                MsgBox(e.Error.Message)
                .recievedBytes.Text = "エラーが発生しました"
            End If
            .recievedBytes.Text = "ダウンロードが開始されていません"
        End With
    End Sub
    ''' <summary>
    ''' Cuts the ids out of a download address. With ".flv", "flv" is found and +5 skips "flv/",
    ''' leaving "abc/XYZ.flv". The text after the first slash gives "XYZ.flv" and the text before it
    ''' gives "abc". Removing ".flv" leaves "XYZ", and the ids are returned as author, memo.
    ''' </summary>
    Public Function extractIdnWithMemoDlUrl(ByVal dlurl As String, ByVal flext As String)
        '' ダウンロードしたうごメモの URLから作成者と記事のIDを抽出
        ''ダウンロードURLの例
        ''http://image.ugomemo.hatena.ne.jp/flv/xxxxx/xxxxxxxxxxxx.flv
        Dim inIdnUgomemoAuthor As String = ""
        Dim inIdnUgomemoMemo As String = ""
        inIdnUgomemoAuthor = Mid$(dlurl, dlurl.IndexOf(flext.Replace(".", "")) + 5)
        inIdnUgomemoMemo = Mid$(inIdnUgomemoAuthor, inIdnUgomemoAuthor.IndexOf("/") + 2)
        inIdnUgomemoAuthor = Mid$(inIdnUgomemoAuthor, 1, inIdnUgomemoAuthor.IndexOf("/"))
        inIdnUgomemoMemo = inIdnUgomemoMemo.Replace(flext, "")
        Dim aryExtracted() As String = {inIdnUgomemoAuthor, inIdnUgomemoMemo}
        Return aryExtracted
    End Function
    ''' <summary>
    ''' True gives the author's page URL; False appends movie/ and the memo id.
    ''' </summary>
    Public Function makeUrlWithTwoIdentifier(ByVal kindOfMakeUrl As Boolean, ByVal author As String, ByVal memo As String)
        Dim activeUrl As String = "http://ugomemo.hatena.ne.jp/" & author & "@DSi/"
        If kindOfMakeUrl = False Then
            activeUrl = activeUrl & "movie/" & memo
            Return activeUrl
        ElseIf kindOfMakeUrl = True Then
            Return activeUrl
        End If
        Return vbNull
    End Function
    ''' <summary>
    ''' Picks the extension from the current row's address, checking ppm before flv; anything else
    ''' counts as 3gp.
    ''' </summary>
    Public Function returnExt()
        With startup
            Dim ext As String = ""
            Dim dlurl As String = .dlList.CurrentRow.Cells(1).Value
            If dlurl.IndexOf("ppm") >= 0 Then
                ext = ".ppm"
            ElseIf dlurl.IndexOf("flv") >= 0 Then
                ext = ".flv"
            Else
                ext = ".3gp"
            End If
            Return ext
        End With
    End Function
End Class
