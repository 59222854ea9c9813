''' <summary>
''' Edits three settings: loading copies the home page and ffmpeg folder into text boxes and shows
''' doWhenCancel as index 0 or 1. Save writes the boxes and the index back, so a stored 3 returns as
''' 1, then closes. Cancel closes without writing.
''' </summary>
Public Class setting

    Private Sub setting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        homepage.Text = My.Settings.homepageSetting
        ffmpegFolder.Text = My.Settings.ffmpeg

        ' 0 deletes the partial file on cancel; any other value keeps it.
        If My.Settings.doWhenCancel = 0 Then
            whenCancel.SelectedIndex = 0
        Else
            whenCancel.SelectedIndex = 1
        End If
    End Sub

    Private Sub saveSetting_Click(sender As System.Object, e As System.EventArgs) Handles saveSetting.Click
        My.Settings.homepageSetting = homepage.Text
        My.Settings.ffmpeg = ffmpegFolder.Text
        My.Settings.doWhenCancel = whenCancel.SelectedIndex

        Me.Close()
    End Sub

    Private Sub cancelSetting_Click(sender As System.Object, e As System.EventArgs) Handles cancelSetting.Click
        Me.Close()
    End Sub
End Class
