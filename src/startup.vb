' Main window that pairs a web browser with a download list and hands nearly every user action to
' one shared controlEvents object. Button, menu and key handlers call its event methods and write
' any returned folder or path back into the form. Loading sets up the browser and default fields,
' and closing disposes the helper's resources. The list's context menu enables its items from the
' row count, the download button's state, the presence of ffmpeg.exe and the selected file name,
' and can run ffmpeg on the selected file.
Imports System.ComponentModel

Public Class startup
    ''' <summary>
    ''' Holds whatever eventDl returns when a download is started; stays empty until then.
    ''' </summary>
    Public path As String = ""
    ''' <summary>
    ''' Created with the form and used by every handler, so any state it keeps is shared across all
    ''' of them until closing disposes it.
    ''' </summary>
    Private controlExpr As New controlEvents

    'form load to close
    Private Sub startup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        controlExpr.disposeUsedResources()
    End Sub
    Private Sub startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'setting_initialize
        pageReturn.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        explorer.Navigate(My.Settings.homepageSetting)
        ' The Navigated handler calls this too, so it runs once for the homepage and again after
        ' every later navigation.
        controlExpr.eventActivingPage()
        ' The desktop is the default save folder until selectPath replaces it.
        placeOfSave.Text = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        dlAsPpm.Select()
        dlCancel.Enabled = False
        ' The status label reads that the download has not started.
        recievedBytes.Text = "ダウンロードが開始されていません"
        ' Rows and column order can't be changed by the user, so the list changes only through
        ' code.
        dlList.AllowUserToAddRows = False
        dlList.AllowUserToDeleteRows = False
        dlList.AllowUserToOrderColumns = False
    End Sub

    'some events
    Private Sub pageForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pageForward.Click
        controlExpr.eventGoBack()
    End Sub
    Private Sub explorer_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles explorer.Navigated
        controlExpr.eventActivingPage()
        ' The address box is refreshed after each navigation, including ones not typed there.
        urlOfActived.Text = explorer.Url.OriginalString
    End Sub
    Private Sub pageReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pageReturn.Click
        controlExpr.eventGoForward()
    End Sub
    Public Sub urlOfActived_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles urlOfActived.KeyDown
        If e.KeyCode = Keys.Enter Then
            controlExpr.eventEnterOnUrlBox()
        End If
    End Sub
    'selectfolder button click
    Private Sub selectPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectPath.Click
        ' The box takes whatever eventSelectFolder returns.
        placeOfSave.Text = controlExpr.eventSelectFolder()
    End Sub
    'exit from forms
    Private Sub mFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFileExit.Click
        controlExpr.eventExitProgram()
    End Sub
    'begin to dl
    Private Sub beginDl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles beginDl.Click
        path = controlExpr.eventDl()
    End Sub
    'showAllPathSlash
    Private Sub showAllPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAllPath.Click
        controlExpr.eventShowAllPathWithAlert()
    End Sub
    'cancell_button
    Private Sub dlCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlCancel.Click
        controlExpr.eventCancel()
    End Sub
    'setting_Menu
    Private Sub generalSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles generalSetting.Click
        setting.ShowDialog()
    End Sub
    Private Sub remindMenues_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles remindMenues.Opening
        If dlList.RowCount = 0 Then
            ' An empty list disables all four items.
            For i As Integer = 0 To 3
                remindMenues.Items(i).Enabled = False
            Next
        Else
            goToAuthor.Enabled = True
            goToMemo.Enabled = True
            ' While beginDl is disabled, resuming and encoding are both turned off.
            If beginDl.Enabled = False Then
                resumeMemoDl.Enabled = False
                encodeSelectedMemo.Enabled = False
            Else
                resumeMemoDl.Enabled = True
                ' The setting is joined directly to the file name, so it must end with a
                ' separator. The third cell only needs to contain "flv" anywhere: "C:\a.flv" gives
                ' IndexOf 5, which enables encoding.
                If My.Computer.FileSystem.FileExists(My.Settings.ffmpeg + "ffmpeg.exe") = True Then
                    If dlList.CurrentRow.Cells(2).Value.ToString.IndexOf("flv") >= 0 Then
                        encodeSelectedMemo.Enabled = True
                    Else
                        encodeSelectedMemo.Enabled = False
                    End If
                Else
                    encodeSelectedMemo.Enabled = False
                End If
            End If
        End If
    End Sub
    Private Sub encodeSelectedMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles encodeSelectedMemo.Click
        ' The selected row's file path is passed as both the input and the output argument.
        Dim optionsString As String = publicFunctions.ffmpegOptionParser(My.Settings.ffmpegEncodeOption, My.Settings.ffmpeg + "ffmpeg.exe", dlList.CurrentRow.Cells(2).Value, dlList.CurrentRow.Cells(2).Value, My.Settings.fileExtension)
        Try
            ' Passing True makes Shell wait for ffmpeg to exit, blocking the form, so deletion
            ' never starts before encoding ends.
            Shell(optionsString, AppWinStyle.NormalFocus, True)
            If My.Settings.deleteWhenEncCompleted = True Then
                My.Computer.FileSystem.DeleteFile(dlList.CurrentRow.Cells(2).Value)
            End If
        Catch ex As IO.FileNotFoundException
        End Try
    End Sub
    Private Sub resumeMemoDl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resumeMemoDl.Click
        controlExpr.eventResumeDl()
    End Sub
    Private Sub masterSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles masterSetting.Click
        master.ShowDialog()
    End Sub
    Private Sub goToAuthor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles goToAuthor.Click
        controlExpr.eventGotoAuthor()
    End Sub
    Private Sub explorer_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles explorer.DocumentCompleted
        ' Runs after each page load, so the title follows the current document.
        Me.Text = "Ugomemo Explorer β 1.0.0.5" & " - " + explorer.DocumentTitle
    End Sub
    Private Sub versionInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles versionInfo.Click
        versionInfoScr.ShowDialog()
    End Sub

    Private Sub goToMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles goToMemo.Click
        controlExpr.eventGoToMemo()
    End Sub
End Class
