' A Windows Forms window that combines a web browser with a download list and passes almost every
' user event to one shared controlEvents object. The form sets up the browser, the save folder and
' the grid at load. Navigation, download and exit actions go to controlExpr. The form handles only
' the download list's context menu and launching ffmpeg to re-encode a saved file.
Imports System.Runtime


Public Class Form1

    Public path As String = ""

    ''' <summary>
    ''' Every handler uses this one instance, so any state kept between events lives inside it.
    ''' </summary>
    Dim controlExpr As controlEvents = New controlEvents()

    Private Sub Form1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Resources held by controlExpr are released here whenever the form closes, whatever
        ' started the close.
        controlExpr.disposeUsedResources()
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Mirrors the pageReturn button image horizontally once, at load.
        pageReturn.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        explorer.Navigate(My.Settings.homepageSetting)
        controlExpr.eventActivingPage()
        ' The save folder defaults to the user's desktop until selectPath replaces it with the
        ' folder the user picks.
        placeOfSave.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        dlAsPpm.Select()
        dlCancel.Enabled = False
        recievedBytes.Text = "ダウンロードが開始されていません"

        ' Rows are added only by code, and users cannot add rows, delete rows or reorder columns.
        dlList.AllowUserToAddRows = False
        dlList.AllowUserToDeleteRows = False
        dlList.AllowUserToOrderColumns = False

    End Sub

    Private Sub pageForward_Click(sender As System.Object, e As System.EventArgs) Handles pageForward.Click
        controlExpr.eventGoBack()
    End Sub

    Private Sub explorer_Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles explorer.Navigated
        controlExpr.eventActivingPage()
        urlOfActived.Text = explorer.Url.OriginalString
    End Sub

    Private Sub pageReturn_Click(sender As System.Object, e As System.EventArgs) Handles pageReturn.Click
        controlExpr.eventGoForward()
    End Sub

    Public Sub urlOfActived_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles urlOfActived.KeyDown
        If e.KeyCode = Keys.Enter Then
            controlExpr.eventEnterOnUrlBox()
        End If
    End Sub

    Private Sub selectPath_Click(sender As System.Object, e As System.EventArgs) Handles selectPath.Click
        placeOfSave.Text = controlExpr.eventSelectFolder()
    End Sub

    Private Sub mFileExit_Click(sender As System.Object, e As System.EventArgs) Handles mFileExit.Click
        controlExpr.eventExitProgram()
    End Sub

    Private Sub beginDl_Click(sender As System.Object, e As System.EventArgs) Handles beginDl.Click
        path = controlExpr.eventDl()
    End Sub

    Private Sub showAllPath_Click(sender As System.Object, e As System.EventArgs) Handles showAllPath.Click
        controlExpr.eventShowAllPathWithAlert()
    End Sub

    Private Sub dlCancel_Click(sender As System.Object, e As System.EventArgs) Handles dlCancel.Click
        controlExpr.eventCancel()
    End Sub


    Private Sub mSettings_Click(sender As System.Object, e As System.EventArgs) Handles mSettings.Click
        setting.ShowDialog()
    End Sub

    Private Sub remindMenues_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles remindMenues.Opening
        ' Both menu items stay disabled when the list is empty or beginDl is disabled.
        If dlList.RowCount = 0 Then
            resumeMemoDl.Enabled = False
            encodeSelectedMemo.Enabled = False
        ElseIf beginDl.Enabled = False Then
            resumeMemoDl.Enabled = False
            encodeSelectedMemo.Enabled = False
        Else
            resumeMemoDl.Enabled = True

            ' My.Settings.ffmpeg is joined straight to the file name, so it must end with a path
            ' separator.
            If My.Computer.FileSystem.FileExists(My.Settings.ffmpeg & "ffmpeg.exe") Then
                ' IndexOf greater than zero requires "flv" after the first character, so "x.flv"
                ' enables encoding while a value starting with "flv" does not.
                If dlList.CurrentRow.Cells(1).Value.ToString.IndexOf("flv") > 0 Then
                    encodeSelectedMemo.Enabled = True
                Else
                    encodeSelectedMemo.Enabled = False
                End If
            Else
                encodeSelectedMemo.Enabled = False
            End If

            ' Cells(1) is the toSave column; encoding also needs the saved file.
            If encodeSelectedMemo.Enabled AndAlso My.Computer.FileSystem.FileExists(dlList.CurrentRow.Cells(1).Value) Then
                encodeSelectedMemo.Enabled = True
            Else
                encodeSelectedMemo.Enabled = False
            End If

        End If

    End Sub

    Private Sub encodeSelectedMemo_Click(sender As System.Object, e As System.EventArgs) Handles encodeSelectedMemo.Click
        ' The output name is the input path with ".mp4" appended, so "C:\a\x.flv" becomes
        ' "C:\a\x.flv.mp4". Every path is quoted so spaces survive.
        Dim arg As String = """" & My.Settings.ffmpeg & "ffmpeg.exe"" -i """ & dlList.CurrentRow.Cells(1).Value & """ """ & dlList.CurrentRow.Cells(1).Value & ".mp4"""
        ' Shell starts ffmpeg and returns at once, so nothing here waits for the encode to finish
        ' or checks whether it succeeded.
        Shell(arg, AppWinStyle.NormalFocus)
    End Sub

    Private Sub resumeMemoDl_Click(sender As System.Object, e As System.EventArgs) Handles resumeMemoDl.Click
        controlExpr.eventResumeDl()
    End Sub


End Class
