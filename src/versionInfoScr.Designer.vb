<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class versionInfoScr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(versionInfoScr))
        Me.ApplicationTitle = New System.Windows.Forms.Label
        Me.Copyright = New System.Windows.Forms.Label
        Me.Version = New System.Windows.Forms.Label
        Me.programLogo = New System.Windows.Forms.PictureBox
        CType(Me.programLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApplicationTitle
        '
        Me.ApplicationTitle.AutoSize = True
        Me.ApplicationTitle.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationTitle.Location = New System.Drawing.Point(59, 25)
        Me.ApplicationTitle.Name = "ApplicationTitle"
        Me.ApplicationTitle.Size = New System.Drawing.Size(208, 21)
        Me.ApplicationTitle.TabIndex = 0
        Me.ApplicationTitle.Text = "Ugomemo Explorer β"
        '
        'Copyright
        '
        Me.Copyright.AutoSize = True
        Me.Copyright.Location = New System.Drawing.Point(31, 67)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(236, 12)
        Me.Copyright.TabIndex = 1
        Me.Copyright.Text = "Copyright 2010 Example Author. All right reserved."
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.Location = New System.Drawing.Point(189, 55)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(78, 12)
        Me.Version.TabIndex = 2
        Me.Version.Text = "Version 1.0.0.5"
        '
        'programLogo
        '
        Me.programLogo.Image = CType(resources.GetObject("programLogo.Image"), System.Drawing.Image)
        Me.programLogo.InitialImage = Nothing
        Me.programLogo.Location = New System.Drawing.Point(12, 12)
        Me.programLogo.Name = "programLogo"
        Me.programLogo.Size = New System.Drawing.Size(32, 32)
        Me.programLogo.TabIndex = 3
        Me.programLogo.TabStop = False
        '
        'SplashScreen1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(276, 98)
        Me.ControlBox = False
        Me.Controls.Add(Me.programLogo)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.ApplicationTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.programLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents Version As System.Windows.Forms.Label
    Friend WithEvents programLogo As System.Windows.Forms.PictureBox

End Class
