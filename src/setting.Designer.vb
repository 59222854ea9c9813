<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class setting
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.homepage = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ffmpegFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.whenCancel = New System.Windows.Forms.ComboBox()
        Me.saveSetting = New System.Windows.Forms.Button()
        Me.cancelSetting = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ホームページ"
        Me.homepage.Location = New System.Drawing.Point(130, 12)
        Me.homepage.Name = "homepage"
        Me.homepage.Size = New System.Drawing.Size(300, 19)
        Me.homepage.TabIndex = 1
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ffmpeg.exeのフォルダ"
        Me.ffmpegFolder.Location = New System.Drawing.Point(130, 40)
        Me.ffmpegFolder.Name = "ffmpegFolder"
        Me.ffmpegFolder.Size = New System.Drawing.Size(300, 19)
        Me.ffmpegFolder.TabIndex = 3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "キャンセルしたとき"
        Me.whenCancel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.whenCancel.Items.AddRange(New Object() {"ファイルを削除する", "ファイルを残す"})
        Me.whenCancel.Location = New System.Drawing.Point(130, 68)
        Me.whenCancel.Name = "whenCancel"
        Me.whenCancel.Size = New System.Drawing.Size(300, 20)
        Me.whenCancel.TabIndex = 5
        Me.saveSetting.Location = New System.Drawing.Point(12, 100)
        Me.saveSetting.Name = "saveSetting"
        Me.saveSetting.Size = New System.Drawing.Size(200, 32)
        Me.saveSetting.TabIndex = 6
        Me.saveSetting.Text = "保存"
        Me.saveSetting.UseVisualStyleBackColor = True
        Me.cancelSetting.Location = New System.Drawing.Point(230, 100)
        Me.cancelSetting.Name = "cancelSetting"
        Me.cancelSetting.Size = New System.Drawing.Size(200, 32)
        Me.cancelSetting.TabIndex = 7
        Me.cancelSetting.Text = "キャンセル"
        Me.cancelSetting.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 144)
        Me.Controls.Add(Me.cancelSetting)
        Me.Controls.Add(Me.saveSetting)
        Me.Controls.Add(Me.whenCancel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ffmpegFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.homepage)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "setting"
        Me.Text = "設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents homepage As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ffmpegFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents whenCancel As System.Windows.Forms.ComboBox
    Friend WithEvents saveSetting As System.Windows.Forms.Button
    Friend WithEvents cancelSetting As System.Windows.Forms.Button
End Class
