<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.pageForward = New System.Windows.Forms.PictureBox()
        Me.pageReturn = New System.Windows.Forms.PictureBox()
        Me.urlOfActived = New System.Windows.Forms.TextBox()
        Me.explorer = New System.Windows.Forms.WebBrowser()
        Me.dlOptions = New System.Windows.Forms.GroupBox()
        Me.dlAs3gp = New System.Windows.Forms.RadioButton()
        Me.dlAsFlv = New System.Windows.Forms.RadioButton()
        Me.dlAsPpm = New System.Windows.Forms.RadioButton()
        Me.beginDl = New System.Windows.Forms.Button()
        Me.showAllPath = New System.Windows.Forms.Button()
        Me.selectPath = New System.Windows.Forms.Button()
        Me.placeOfSave = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.selectFolderTOPlaceOfDownload = New System.Windows.Forms.FolderBrowserDialog()
        Me.menues = New System.Windows.Forms.MenuStrip()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.downloadProgresses = New System.Windows.Forms.GroupBox()
        Me.recievedBytes = New System.Windows.Forms.Label()
        Me.dlCancel = New System.Windows.Forms.Button()
        Me.dlProgress = New System.Windows.Forms.ProgressBar()
        Me.dlList = New System.Windows.Forms.DataGridView()
        Me.url = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toSave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.remindMenues = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.resumeMemoDl = New System.Windows.Forms.ToolStripMenuItem()
        Me.encodeSelectedMemo = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pageForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pageReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dlOptions.SuspendLayout()
        Me.menues.SuspendLayout()
        Me.downloadProgresses.SuspendLayout()
        CType(Me.dlList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.remindMenues.SuspendLayout()
        Me.SuspendLayout()
        '
        'pageForward
        '
        Me.pageForward.Image = CType(resources.GetObject("pageForward.Image"), System.Drawing.Image)
        Me.pageForward.InitialImage = Nothing
        Me.pageForward.Location = New System.Drawing.Point(0, 26)
        Me.pageForward.Name = "pageForward"
        Me.pageForward.Size = New System.Drawing.Size(40, 40)
        Me.pageForward.TabIndex = 0
        Me.pageForward.TabStop = False
        '
        'pageReturn
        '
        Me.pageReturn.Image = CType(resources.GetObject("pageReturn.Image"), System.Drawing.Image)
        Me.pageReturn.InitialImage = Nothing
        Me.pageReturn.Location = New System.Drawing.Point(37, 26)
        Me.pageReturn.Name = "pageReturn"
        Me.pageReturn.Size = New System.Drawing.Size(40, 40)
        Me.pageReturn.TabIndex = 1
        Me.pageReturn.TabStop = False
        '
        'urlOfActived
        '
        Me.urlOfActived.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.urlOfActived.Location = New System.Drawing.Point(83, 38)
        Me.urlOfActived.Name = "urlOfActived"
        Me.urlOfActived.Size = New System.Drawing.Size(654, 19)
        Me.urlOfActived.TabIndex = 2
        '
        'explorer
        '
        Me.explorer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.explorer.Location = New System.Drawing.Point(12, 72)
        Me.explorer.MinimumSize = New System.Drawing.Size(20, 20)
        Me.explorer.Name = "explorer"
        Me.explorer.ScriptErrorsSuppressed = True
        Me.explorer.Size = New System.Drawing.Size(509, 353)
        Me.explorer.TabIndex = 3
        '
        'dlOptions
        '
        Me.dlOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dlOptions.Controls.Add(Me.dlAs3gp)
        Me.dlOptions.Controls.Add(Me.dlAsFlv)
        Me.dlOptions.Controls.Add(Me.dlAsPpm)
        Me.dlOptions.Controls.Add(Me.beginDl)
        Me.dlOptions.Controls.Add(Me.showAllPath)
        Me.dlOptions.Controls.Add(Me.selectPath)
        Me.dlOptions.Controls.Add(Me.placeOfSave)
        Me.dlOptions.Controls.Add(Me.Label1)
        Me.dlOptions.Location = New System.Drawing.Point(527, 72)
        Me.dlOptions.Name = "dlOptions"
        Me.dlOptions.Size = New System.Drawing.Size(210, 232)
        Me.dlOptions.TabIndex = 4
        Me.dlOptions.TabStop = False
        Me.dlOptions.Text = "ダウンロード"
        '
        'dlAs3gp
        '
        Me.dlAs3gp.AutoSize = True
        Me.dlAs3gp.Location = New System.Drawing.Point(8, 109)
        Me.dlAs3gp.Name = "dlAs3gp"
        Me.dlAs3gp.Size = New System.Drawing.Size(104, 16)
        Me.dlAs3gp.TabIndex = 7
        Me.dlAs3gp.TabStop = True
        Me.dlAs3gp.Text = "3GP（携帯形式）"
        Me.dlAs3gp.UseVisualStyleBackColor = True
        '
        'dlAsFlv
        '
        Me.dlAsFlv.AutoSize = True
        Me.dlAsFlv.Location = New System.Drawing.Point(8, 87)
        Me.dlAsFlv.Name = "dlAsFlv"
        Me.dlAsFlv.Size = New System.Drawing.Size(148, 16)
        Me.dlAsFlv.TabIndex = 6
        Me.dlAsFlv.TabStop = True
        Me.dlAsFlv.Text = "FLV（フラッシュビデオ形式）"
        Me.dlAsFlv.UseVisualStyleBackColor = True
        '
        'dlAsPpm
        '
        Me.dlAsPpm.AutoSize = True
        Me.dlAsPpm.Location = New System.Drawing.Point(8, 65)
        Me.dlAsPpm.Name = "dlAsPpm"
        Me.dlAsPpm.Size = New System.Drawing.Size(149, 16)
        Me.dlAsPpm.TabIndex = 5
        Me.dlAsPpm.TabStop = True
        Me.dlAsPpm.Text = "PPM（うごメモファイル形式）"
        Me.dlAsPpm.UseVisualStyleBackColor = True
        '
        'beginDl
        '
        Me.beginDl.Location = New System.Drawing.Point(6, 131)
        Me.beginDl.Name = "beginDl"
        Me.beginDl.Size = New System.Drawing.Size(196, 84)
        Me.beginDl.TabIndex = 4
        Me.beginDl.Text = "ダウンロード"
        Me.beginDl.UseVisualStyleBackColor = True
        '
        'showAllPath
        '
        Me.showAllPath.Location = New System.Drawing.Point(162, 40)
        Me.showAllPath.Name = "showAllPath"
        Me.showAllPath.Size = New System.Drawing.Size(42, 19)
        Me.showAllPath.TabIndex = 3
        Me.showAllPath.Text = "パス"
        Me.showAllPath.UseVisualStyleBackColor = True
        '
        'selectPath
        '
        Me.selectPath.Location = New System.Drawing.Point(114, 40)
        Me.selectPath.Name = "selectPath"
        Me.selectPath.Size = New System.Drawing.Size(42, 19)
        Me.selectPath.TabIndex = 2
        Me.selectPath.Text = "選択"
        Me.selectPath.UseVisualStyleBackColor = True
        '
        'placeOfSave
        '
        Me.placeOfSave.Location = New System.Drawing.Point(8, 40)
        Me.placeOfSave.Name = "placeOfSave"
        Me.placeOfSave.Size = New System.Drawing.Size(100, 19)
        Me.placeOfSave.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ダウンロード先"
        '
        'selectFolderTOPlaceOfDownload
        '
        Me.selectFolderTOPlaceOfDownload.Description = "ダウンロード先の選択"
        '
        'menues
        '
        Me.menues.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mSettings})
        Me.menues.Location = New System.Drawing.Point(0, 0)
        Me.menues.Name = "menues"
        Me.menues.Size = New System.Drawing.Size(749, 26)
        Me.menues.TabIndex = 5
        Me.menues.Text = "MenuStrip1"
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFileExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(99, 22)
        Me.mFile.Text = "ファイル（&F）"
        '
        'mFileExit
        '
        Me.mFileExit.Name = "mFileExit"
        Me.mFileExit.Size = New System.Drawing.Size(132, 22)
        Me.mFileExit.Text = "終了（&X）"
        '
        'mSettings
        '
        Me.mSettings.Name = "mSettings"
        Me.mSettings.Size = New System.Drawing.Size(76, 22)
        Me.mSettings.Text = "設定（&S）"
        '
        'downloadProgresses
        '
        Me.downloadProgresses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.downloadProgresses.Controls.Add(Me.recievedBytes)
        Me.downloadProgresses.Controls.Add(Me.dlCancel)
        Me.downloadProgresses.Controls.Add(Me.dlProgress)
        Me.downloadProgresses.Location = New System.Drawing.Point(527, 310)
        Me.downloadProgresses.Name = "downloadProgresses"
        Me.downloadProgresses.Size = New System.Drawing.Size(210, 115)
        Me.downloadProgresses.TabIndex = 6
        Me.downloadProgresses.TabStop = False
        Me.downloadProgresses.Text = "状況"
        '
        'recievedBytes
        '
        Me.recievedBytes.AutoSize = True
        Me.recievedBytes.Location = New System.Drawing.Point(6, 30)
        Me.recievedBytes.Name = "recievedBytes"
        Me.recievedBytes.Size = New System.Drawing.Size(38, 12)
        Me.recievedBytes.TabIndex = 2
        Me.recievedBytes.Text = "Label2"
        '
        'dlCancel
        '
        Me.dlCancel.Location = New System.Drawing.Point(6, 69)
        Me.dlCancel.Name = "dlCancel"
        Me.dlCancel.Size = New System.Drawing.Size(198, 23)
        Me.dlCancel.TabIndex = 1
        Me.dlCancel.Text = "キャンセルする"
        Me.dlCancel.UseVisualStyleBackColor = True
        '
        'dlProgress
        '
        Me.dlProgress.Location = New System.Drawing.Point(6, 45)
        Me.dlProgress.Name = "dlProgress"
        Me.dlProgress.Size = New System.Drawing.Size(198, 18)
        Me.dlProgress.TabIndex = 0
        '
        'dlList
        '
        Me.dlList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dlList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dlList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dlList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.url, Me.toSave})
        Me.dlList.ContextMenuStrip = Me.remindMenues
        Me.dlList.Location = New System.Drawing.Point(12, 431)
        Me.dlList.Name = "dlList"
        Me.dlList.ReadOnly = True
        Me.dlList.RowTemplate.Height = 21
        Me.dlList.Size = New System.Drawing.Size(725, 124)
        Me.dlList.TabIndex = 7
        '
        'url
        '
        Me.url.HeaderText = "URL"
        Me.url.Name = "url"
        Me.url.ReadOnly = True
        '
        'toSave
        '
        Me.toSave.HeaderText = "保存先"
        Me.toSave.Name = "toSave"
        Me.toSave.ReadOnly = True
        '
        'remindMenues
        '
        Me.remindMenues.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.resumeMemoDl, Me.encodeSelectedMemo})
        Me.remindMenues.Name = "remindMenues"
        Me.remindMenues.Size = New System.Drawing.Size(313, 70)
        '
        'resumeMemoDl
        '
        Me.resumeMemoDl.Name = "resumeMemoDl"
        Me.resumeMemoDl.Size = New System.Drawing.Size(312, 22)
        Me.resumeMemoDl.Text = "選択されているメモを再ダウンロード（&R）"
        '
        'encodeSelectedMemo
        '
        Me.encodeSelectedMemo.Name = "encodeSelectedMemo"
        Me.encodeSelectedMemo.Size = New System.Drawing.Size(312, 22)
        Me.encodeSelectedMemo.Text = "選択されているメモをエンコード（&E）"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(749, 567)
        Me.Controls.Add(Me.dlList)
        Me.Controls.Add(Me.downloadProgresses)
        Me.Controls.Add(Me.dlOptions)
        Me.Controls.Add(Me.explorer)
        Me.Controls.Add(Me.urlOfActived)
        Me.Controls.Add(Me.pageReturn)
        Me.Controls.Add(Me.pageForward)
        Me.Controls.Add(Me.menues)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menues
        Me.MinimumSize = New System.Drawing.Size(765, 604)
        Me.Name = "Form1"
        Me.Text = "Ugomemo Explorer β"
        CType(Me.pageForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pageReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dlOptions.ResumeLayout(False)
        Me.dlOptions.PerformLayout()
        Me.menues.ResumeLayout(False)
        Me.menues.PerformLayout()
        Me.downloadProgresses.ResumeLayout(False)
        Me.downloadProgresses.PerformLayout()
        CType(Me.dlList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.remindMenues.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pageForward As System.Windows.Forms.PictureBox
    Friend WithEvents pageReturn As System.Windows.Forms.PictureBox
    Friend WithEvents urlOfActived As System.Windows.Forms.TextBox
    Friend WithEvents explorer As System.Windows.Forms.WebBrowser
    Friend WithEvents dlOptions As System.Windows.Forms.GroupBox
    Friend WithEvents showAllPath As System.Windows.Forms.Button
    Friend WithEvents selectPath As System.Windows.Forms.Button
    Friend WithEvents placeOfSave As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents selectFolderTOPlaceOfDownload As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents beginDl As System.Windows.Forms.Button
    Friend WithEvents dlAs3gp As System.Windows.Forms.RadioButton
    Friend WithEvents dlAsFlv As System.Windows.Forms.RadioButton
    Friend WithEvents dlAsPpm As System.Windows.Forms.RadioButton
    Friend WithEvents menues As System.Windows.Forms.MenuStrip
    Friend WithEvents mFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents downloadProgresses As System.Windows.Forms.GroupBox
    Friend WithEvents dlCancel As System.Windows.Forms.Button
    Friend WithEvents dlProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents recievedBytes As System.Windows.Forms.Label
    Friend WithEvents dlList As System.Windows.Forms.DataGridView
    Friend WithEvents url As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toSave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents remindMenues As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents resumeMemoDl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents encodeSelectedMemo As System.Windows.Forms.ToolStripMenuItem

End Class
