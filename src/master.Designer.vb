<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class master
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.saveMSetting = New System.Windows.Forms.Button()
        Me.cancelMSetting = New System.Windows.Forms.Button()
        Me.downloadSetting = New System.Windows.Forms.TabPage()
        Me.downloadMasterSettings = New System.Windows.Forms.GroupBox()
        Me.encodeWhenDlCompleted = New System.Windows.Forms.CheckBox()
        Me.deleteWhenCompletedDl = New System.Windows.Forms.CheckBox()
        Me.encodeSetting = New System.Windows.Forms.GroupBox()
        Me.validateFfmpeg = New System.Windows.Forms.Label()
        Me.resetFfmpeg = New System.Windows.Forms.Button()
        Me.saveFfmpegSetting = New System.Windows.Forms.Button()
        Me.ffmpegOption = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.allEncodeSetting = New System.Windows.Forms.TabControl()
        Me.convertLater = New System.Windows.Forms.TabPage()
        Me.beginEncode = New System.Windows.Forms.Button()
        Me.ffmpegSettingOnce = New System.Windows.Forms.TextBox()
        Me.useEncodeSettingsOnce = New System.Windows.Forms.RadioButton()
        Me.useEncodeSettingUser = New System.Windows.Forms.RadioButton()
        Me.browseFile = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.src = New System.Windows.Forms.TextBox()
        Me.openSrc = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.outputExtension = New System.Windows.Forms.TextBox()
        Me.downloadSetting.SuspendLayout()
        Me.downloadMasterSettings.SuspendLayout()
        Me.encodeSetting.SuspendLayout()
        Me.allEncodeSetting.SuspendLayout()
        Me.convertLater.SuspendLayout()
        Me.SuspendLayout()
        '
        'saveMSetting
        '
        Me.saveMSetting.Location = New System.Drawing.Point(12, 345)
        Me.saveMSetting.Name = "saveMSetting"
        Me.saveMSetting.Size = New System.Drawing.Size(214, 32)
        Me.saveMSetting.TabIndex = 1
        Me.saveMSetting.Text = "保存"
        Me.saveMSetting.UseVisualStyleBackColor = True
        '
        'cancelMSetting
        '
        Me.cancelMSetting.Location = New System.Drawing.Point(293, 345)
        Me.cancelMSetting.Name = "cancelMSetting"
        Me.cancelMSetting.Size = New System.Drawing.Size(214, 32)
        Me.cancelMSetting.TabIndex = 2
        Me.cancelMSetting.Text = "キャンセル"
        Me.cancelMSetting.UseVisualStyleBackColor = True
        '
        'downloadSetting
        '
        Me.downloadSetting.Controls.Add(Me.downloadMasterSettings)
        Me.downloadSetting.Controls.Add(Me.encodeSetting)
        Me.downloadSetting.Location = New System.Drawing.Point(4, 22)
        Me.downloadSetting.Name = "downloadSetting"
        Me.downloadSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.downloadSetting.Size = New System.Drawing.Size(487, 301)
        Me.downloadSetting.TabIndex = 0
        Me.downloadSetting.Text = "エンコード全般"
        Me.downloadSetting.UseVisualStyleBackColor = True
        '
        'downloadMasterSettings
        '
        Me.downloadMasterSettings.Controls.Add(Me.outputExtension)
        Me.downloadMasterSettings.Controls.Add(Me.Label3)
        Me.downloadMasterSettings.Controls.Add(Me.encodeWhenDlCompleted)
        Me.downloadMasterSettings.Controls.Add(Me.deleteWhenCompletedDl)
        Me.downloadMasterSettings.Location = New System.Drawing.Point(257, 6)
        Me.downloadMasterSettings.Name = "downloadMasterSettings"
        Me.downloadMasterSettings.Size = New System.Drawing.Size(224, 105)
        Me.downloadMasterSettings.TabIndex = 2
        Me.downloadMasterSettings.TabStop = False
        Me.downloadMasterSettings.Text = "エンコードその他設定"
        '
        'encodeWhenDlCompleted
        '
        Me.encodeWhenDlCompleted.AutoSize = True
        Me.encodeWhenDlCompleted.Location = New System.Drawing.Point(6, 46)
        Me.encodeWhenDlCompleted.Name = "encodeWhenDlCompleted"
        Me.encodeWhenDlCompleted.Size = New System.Drawing.Size(165, 16)
        Me.encodeWhenDlCompleted.TabIndex = 1
        Me.encodeWhenDlCompleted.Text = "ダウンロードと同時にエンコード"
        Me.encodeWhenDlCompleted.UseVisualStyleBackColor = True
        '
        'deleteWhenCompletedDl
        '
        Me.deleteWhenCompletedDl.AutoSize = True
        Me.deleteWhenCompletedDl.Location = New System.Drawing.Point(6, 68)
        Me.deleteWhenCompletedDl.Name = "deleteWhenCompletedDl"
        Me.deleteWhenCompletedDl.Size = New System.Drawing.Size(213, 16)
        Me.deleteWhenCompletedDl.TabIndex = 0
        Me.deleteWhenCompletedDl.Text = "エンコード完了と同時に元ファイルを削除"
        Me.deleteWhenCompletedDl.UseVisualStyleBackColor = True
        '
        'encodeSetting
        '
        Me.encodeSetting.Controls.Add(Me.validateFfmpeg)
        Me.encodeSetting.Controls.Add(Me.resetFfmpeg)
        Me.encodeSetting.Controls.Add(Me.saveFfmpegSetting)
        Me.encodeSetting.Controls.Add(Me.ffmpegOption)
        Me.encodeSetting.Controls.Add(Me.Label1)
        Me.encodeSetting.Location = New System.Drawing.Point(6, 6)
        Me.encodeSetting.Name = "encodeSetting"
        Me.encodeSetting.Size = New System.Drawing.Size(245, 292)
        Me.encodeSetting.TabIndex = 1
        Me.encodeSetting.TabStop = False
        Me.encodeSetting.Text = "エンコード詳細設定"
        '
        'validateFfmpeg
        '
        Me.validateFfmpeg.AutoSize = True
        Me.validateFfmpeg.Location = New System.Drawing.Point(6, 272)
        Me.validateFfmpeg.Name = "validateFfmpeg"
        Me.validateFfmpeg.Size = New System.Drawing.Size(46, 12)
        Me.validateFfmpeg.TabIndex = 4
        Me.validateFfmpeg.Text = "ffmpeg："
        '
        'resetFfmpeg
        '
        Me.resetFfmpeg.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.resetFfmpeg.Location = New System.Drawing.Point(123, 239)
        Me.resetFfmpeg.Name = "resetFfmpeg"
        Me.resetFfmpeg.Size = New System.Drawing.Size(114, 30)
        Me.resetFfmpeg.TabIndex = 3
        Me.resetFfmpeg.Text = "設定をリセットする"
        Me.resetFfmpeg.UseVisualStyleBackColor = True
        '
        'saveFfmpegSetting
        '
        Me.saveFfmpegSetting.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.saveFfmpegSetting.Location = New System.Drawing.Point(8, 239)
        Me.saveFfmpegSetting.Name = "saveFfmpegSetting"
        Me.saveFfmpegSetting.Size = New System.Drawing.Size(114, 30)
        Me.saveFfmpegSetting.TabIndex = 2
        Me.saveFfmpegSetting.Text = "この設定を保存"
        Me.saveFfmpegSetting.UseVisualStyleBackColor = True
        '
        'ffmpegOption
        '
        Me.ffmpegOption.Location = New System.Drawing.Point(8, 39)
        Me.ffmpegOption.Multiline = True
        Me.ffmpegOption.Name = "ffmpegOption"
        Me.ffmpegOption.Size = New System.Drawing.Size(229, 194)
        Me.ffmpegOption.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ffmpegのオプション"
        '
        'allEncodeSetting
        '
        Me.allEncodeSetting.Controls.Add(Me.downloadSetting)
        Me.allEncodeSetting.Controls.Add(Me.convertLater)
        Me.allEncodeSetting.Location = New System.Drawing.Point(12, 12)
        Me.allEncodeSetting.Name = "allEncodeSetting"
        Me.allEncodeSetting.SelectedIndex = 0
        Me.allEncodeSetting.Size = New System.Drawing.Size(495, 327)
        Me.allEncodeSetting.TabIndex = 0
        '
        'convertLater
        '
        Me.convertLater.AllowDrop = True
        Me.convertLater.Controls.Add(Me.beginEncode)
        Me.convertLater.Controls.Add(Me.ffmpegSettingOnce)
        Me.convertLater.Controls.Add(Me.useEncodeSettingsOnce)
        Me.convertLater.Controls.Add(Me.useEncodeSettingUser)
        Me.convertLater.Controls.Add(Me.browseFile)
        Me.convertLater.Controls.Add(Me.Label2)
        Me.convertLater.Controls.Add(Me.src)
        Me.convertLater.Location = New System.Drawing.Point(4, 22)
        Me.convertLater.Name = "convertLater"
        Me.convertLater.Padding = New System.Windows.Forms.Padding(3)
        Me.convertLater.Size = New System.Drawing.Size(487, 301)
        Me.convertLater.TabIndex = 1
        Me.convertLater.Text = "後から変換"
        Me.convertLater.UseVisualStyleBackColor = True
        '
        'beginEncode
        '
        Me.beginEncode.Location = New System.Drawing.Point(26, 226)
        Me.beginEncode.Name = "beginEncode"
        Me.beginEncode.Size = New System.Drawing.Size(446, 28)
        Me.beginEncode.TabIndex = 6
        Me.beginEncode.Text = "エンコード"
        Me.beginEncode.UseVisualStyleBackColor = True
        '
        'ffmpegSettingOnce
        '
        Me.ffmpegSettingOnce.Location = New System.Drawing.Point(26, 130)
        Me.ffmpegSettingOnce.Multiline = True
        Me.ffmpegSettingOnce.Name = "ffmpegSettingOnce"
        Me.ffmpegSettingOnce.Size = New System.Drawing.Size(446, 90)
        Me.ffmpegSettingOnce.TabIndex = 5
        '
        'useEncodeSettingsOnce
        '
        Me.useEncodeSettingsOnce.AutoSize = True
        Me.useEncodeSettingsOnce.Location = New System.Drawing.Point(26, 108)
        Me.useEncodeSettingsOnce.Name = "useEncodeSettingsOnce"
        Me.useEncodeSettingsOnce.Size = New System.Drawing.Size(271, 16)
        Me.useEncodeSettingsOnce.TabIndex = 4
        Me.useEncodeSettingsOnce.Text = "今回のエンコードだけに適用するオプションでエンコード"
        Me.useEncodeSettingsOnce.UseVisualStyleBackColor = True
        '
        'useEncodeSettingUser
        '
        Me.useEncodeSettingUser.AutoSize = True
        Me.useEncodeSettingUser.Checked = True
        Me.useEncodeSettingUser.Location = New System.Drawing.Point(26, 86)
        Me.useEncodeSettingUser.Name = "useEncodeSettingUser"
        Me.useEncodeSettingUser.Size = New System.Drawing.Size(178, 16)
        Me.useEncodeSettingUser.TabIndex = 3
        Me.useEncodeSettingUser.TabStop = True
        Me.useEncodeSettingUser.Text = "指定済みのオプションでエンコード"
        Me.useEncodeSettingUser.UseVisualStyleBackColor = True
        '
        'browseFile
        '
        Me.browseFile.Location = New System.Drawing.Point(397, 50)
        Me.browseFile.Name = "browseFile"
        Me.browseFile.Size = New System.Drawing.Size(75, 23)
        Me.browseFile.TabIndex = 2
        Me.browseFile.Text = "参照"
        Me.browseFile.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ファイル"
        '
        'src
        '
        Me.src.Location = New System.Drawing.Point(68, 52)
        Me.src.Name = "src"
        Me.src.ReadOnly = True
        Me.src.Size = New System.Drawing.Size(323, 19)
        Me.src.TabIndex = 0
        '
        'openSrc
        '
        Me.openSrc.Filter = "フラッシュビデオ　ファイル|*.flv"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "出力ファイルの拡張子"
        '
        'outputExtension
        '
        Me.outputExtension.Location = New System.Drawing.Point(118, 21)
        Me.outputExtension.Name = "outputExtension"
        Me.outputExtension.Size = New System.Drawing.Size(100, 19)
        Me.outputExtension.TabIndex = 3
        '
        'master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 389)
        Me.Controls.Add(Me.cancelMSetting)
        Me.Controls.Add(Me.saveMSetting)
        Me.Controls.Add(Me.allEncodeSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "master"
        Me.Text = "高度な設定"
        Me.downloadSetting.ResumeLayout(False)
        Me.downloadMasterSettings.ResumeLayout(False)
        Me.downloadMasterSettings.PerformLayout()
        Me.encodeSetting.ResumeLayout(False)
        Me.encodeSetting.PerformLayout()
        Me.allEncodeSetting.ResumeLayout(False)
        Me.convertLater.ResumeLayout(False)
        Me.convertLater.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents saveMSetting As System.Windows.Forms.Button
    Friend WithEvents cancelMSetting As System.Windows.Forms.Button
    Friend WithEvents downloadSetting As System.Windows.Forms.TabPage
    Friend WithEvents encodeSetting As System.Windows.Forms.GroupBox
    Friend WithEvents validateFfmpeg As System.Windows.Forms.Label
    Friend WithEvents resetFfmpeg As System.Windows.Forms.Button
    Friend WithEvents saveFfmpegSetting As System.Windows.Forms.Button
    Friend WithEvents ffmpegOption As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents allEncodeSetting As System.Windows.Forms.TabControl
    Friend WithEvents convertLater As System.Windows.Forms.TabPage
    Friend WithEvents downloadMasterSettings As System.Windows.Forms.GroupBox
    Friend WithEvents deleteWhenCompletedDl As System.Windows.Forms.CheckBox
    Friend WithEvents encodeWhenDlCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents browseFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents src As System.Windows.Forms.TextBox
    Friend WithEvents openSrc As System.Windows.Forms.OpenFileDialog
    Friend WithEvents useEncodeSettingsOnce As System.Windows.Forms.RadioButton
    Friend WithEvents useEncodeSettingUser As System.Windows.Forms.RadioButton
    Friend WithEvents ffmpegSettingOnce As System.Windows.Forms.TextBox
    Friend WithEvents beginEncode As System.Windows.Forms.Button
    Friend WithEvents outputExtension As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
