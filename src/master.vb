''' <summary>
''' A settings form loads ffmpeg options and flags from My.Settings into its controls and writes
''' them back when saved. It also runs a one-off ffmpeg encode of a chosen file. The encode button
''' stays disabled until a file is picked. The command template comes from either the saved option
''' or the one-off text box, is filled in by publicFunctions.ffmpegOptionParser, and is run through
''' Shell.
''' </summary>
Public Class master

    Private Sub saveMSetting_Click(sender As System.Object, e As System.EventArgs) Handles saveMSetting.Click
        My.Settings.ffmpegEncodeOption = ffmpegOption.Text

        If deleteWhenCompletedDl.Checked Then
            My.Settings.deleteWhenEncCompleted = True
        Else
            My.Settings.deleteWhenEncCompleted = False
        End If

        If encodeWhenDlCompleted.Checked = True Then
            My.Settings.encodeWhenDlCompleted = True
        Else
            My.Settings.encodeWhenDlCompleted = False
        End If

        My.Settings.fileExtension = outputExtension.Text

        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores only the option text and keeps the form open, unlike saveMSetting_Click.
    ''' </summary>
    Private Sub saveFfmpegSetting_Click(sender As System.Object, e As System.EventArgs) Handles saveFfmpegSetting.Click
        My.Settings.ffmpegEncodeOption = ffmpegOption.Text
    End Sub


    Private Sub cancelMSetting_Click(sender As System.Object, e As System.EventArgs) Handles cancelMSetting.Click
        Me.Close()
    End Sub

    Private Sub master_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ffmpegOption.Text = My.Settings.ffmpegEncodeOption

        ' The ffmpeg setting is joined to the file name with no separator, so it must end with
        ' one; "C:\tools\" gives "C:\tools\ffmpeg.exe".
        If My.Computer.FileSystem.FileExists(My.Settings.ffmpeg + "ffmpeg.exe") = True Then
            validateFfmpeg.Text = "ffmpeg：認識されています"
            validateFfmpeg.ForeColor = System.Drawing.Color.Blue
        Else
            validateFfmpeg.Text = "ffmpeg：認識されていません"
            validateFfmpeg.ForeColor = System.Drawing.Color.Red
        End If

        If My.Settings.deleteWhenEncCompleted = True Then
            deleteWhenCompletedDl.Checked = True
        Else
            deleteWhenCompletedDl.Checked = False
        End If

        If My.Settings.encodeWhenDlCompleted = True Then
            encodeWhenDlCompleted.Checked = True
        Else
            encodeWhenDlCompleted.Checked = False

        End If

        ffmpegSettingOnce.ReadOnly = True
        ' This template must match the reset value in resetFfmpeg_Click.
        ffmpegSettingOnce.Text = "ffmpegPath -i inputResource outputResource.fileExtension"

        outputExtension.Text = My.Settings.fileExtension

        ' Stays disabled until browseFile_Click gets a non-cancelled file, so the encode never
        ' runs with an empty source path.
        beginEncode.Enabled = False
    End Sub

    Private Sub resetFfmpeg_Click(sender As System.Object, e As System.EventArgs) Handles resetFfmpeg.Click
        My.Settings.ffmpegEncodeOption = "ffmpegPath -i inputResource outputResource.fileExtension"
        ffmpegOption.Text = My.Settings.ffmpegEncodeOption
    End Sub

    Private Sub browseFile_Click(sender As System.Object, e As System.EventArgs) Handles browseFile.Click
        ' Cancelling leaves the previous source path and button state untouched.
        If openSrc.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            src.Text = System.IO.Path.GetFullPath(openSrc.FileName)
            beginEncode.Enabled = True
        End If
    End Sub

    Private Sub useEncodeSettingsOnce_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles useEncodeSettingsOnce.CheckedChanged
        If useEncodeSettingsOnce.Checked Then
            ' The one-off template can only be edited while this box is checked; it is read-only
            ' again when unchecked.
            ffmpegSettingOnce.ReadOnly = False
        Else
            ffmpegSettingOnce.ReadOnly = True
        End If
    End Sub

    Private Sub beginEncode_Click(sender As System.Object, e As System.EventArgs) Handles beginEncode.Click
        Dim ffcmd As String

        If useEncodeSettingUser.Checked Then
            ffcmd = My.Settings.ffmpegEncodeOption
        Else
            ' Used whenever useEncodeSettingUser is unchecked, even if it still holds the default
            ' template.
            ffcmd = ffmpegSettingOnce.Text
        End If

        ' The source path serves as both input and output base. The extension comes from the saved
        ' setting, so an unsaved edit in outputExtension is not applied.
        ffcmd = publicFunctions.ffmpegOptionParser(ffcmd, My.Settings.ffmpeg + "ffmpeg.exe", src.Text, src.Text, My.Settings.fileExtension)

        ' Wait is True, so the form blocks until the ffmpeg process exits.
        Shell(ffcmd, AppWinStyle.NormalFocus, True)
    End Sub
End Class
