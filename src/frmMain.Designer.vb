<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsComputer = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpProgram = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.dgvProgram = New System.Windows.Forms.DataGridView
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUrl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScroll = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colScrollSpeed = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colEffectStart = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.colEffectEnd = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.tmrCheck = New System.Windows.Forms.Timer(Me.components)
        Me.btnSetting = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MainToolStripContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartToolStripContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripContextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpTopicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpItemSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.StatusStrip1.SuspendLayout()
        Me.grpProgram.SuspendLayout()
        CType(Me.dgvProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsComputer, Me.tsStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 376)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(854, 27)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsComputer
        '
        Me.tsComputer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsComputer.Name = "tsComputer"
        Me.tsComputer.Size = New System.Drawing.Size(140, 22)
        Me.tsComputer.Text = "ToolStripStatusLabel1"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(699, 22)
        Me.tsStatus.Spring = True
        Me.tsStatus.Text = "ToolStripStatusLabel1"
        '
        'grpProgram
        '
        Me.grpProgram.Controls.Add(Me.btnCancel)
        Me.grpProgram.Controls.Add(Me.btnEdit)
        Me.grpProgram.Controls.Add(Me.btnSave)
        Me.grpProgram.Controls.Add(Me.dgvProgram)
        Me.grpProgram.Location = New System.Drawing.Point(12, 32)
        Me.grpProgram.Name = "grpProgram"
        Me.grpProgram.Size = New System.Drawing.Size(831, 277)
        Me.grpProgram.TabIndex = 52
        Me.grpProgram.TabStop = False
        Me.grpProgram.Text = "プログラム（番組）"
        '
        'btnCancel
        '
        Me.btnCancel.Enabled = False
        Me.btnCancel.Location = New System.Drawing.Point(750, 248)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "取消し"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(6, 248)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 16
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "編集"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(669, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 15
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'dgvProgram
        '
        Me.dgvProgram.AllowUserToAddRows = False
        Me.dgvProgram.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProgram.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTitle, Me.colUrl, Me.colTime, Me.colScroll, Me.colScrollSpeed, Me.colEffectStart, Me.colEffectEnd})
        Me.dgvProgram.Location = New System.Drawing.Point(6, 18)
        Me.dgvProgram.MultiSelect = False
        Me.dgvProgram.Name = "dgvProgram"
        Me.dgvProgram.ReadOnly = True
        Me.dgvProgram.RowTemplate.Height = 21
        Me.dgvProgram.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProgram.Size = New System.Drawing.Size(820, 224)
        Me.dgvProgram.TabIndex = 0
        Me.dgvProgram.TabStop = False
        '
        'colTitle
        '
        Me.colTitle.HeaderText = "タイトル"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Width = 120
        '
        'colUrl
        '
        Me.colUrl.HeaderText = "URL"
        Me.colUrl.Name = "colUrl"
        Me.colUrl.ToolTipText = "コンテンツのURL"
        Me.colUrl.Width = 200
        '
        'colTime
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colTime.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTime.HeaderText = "時間(秒)"
        Me.colTime.Name = "colTime"
        Me.colTime.ToolTipText = "コンテンツを表示する時間の長さ"
        Me.colTime.Width = 80
        '
        'colScroll
        '
        Me.colScroll.HeaderText = "スクロール"
        Me.colScroll.Items.AddRange(New Object() {"する", "しない"})
        Me.colScroll.Name = "colScroll"
        Me.colScroll.Width = 80
        '
        'colScrollSpeed
        '
        Me.colScrollSpeed.HeaderText = "速度"
        Me.colScrollSpeed.Items.AddRange(New Object() {"N/A", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.colScrollSpeed.Name = "colScrollSpeed"
        Me.colScrollSpeed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colScrollSpeed.ToolTipText = "スクロールの速さ（1遅い～10速い）"
        Me.colScrollSpeed.Width = 60
        '
        'colEffectStart
        '
        Me.colEffectStart.HeaderText = "エフェクト(開始)"
        Me.colEffectStart.Items.AddRange(New Object() {"フェードイン", "なし"})
        Me.colEffectStart.Name = "colEffectStart"
        Me.colEffectStart.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colEffectStart.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colEffectStart.Width = 110
        '
        'colEffectEnd
        '
        Me.colEffectEnd.HeaderText = "エフェクト(終了)"
        Me.colEffectEnd.Items.AddRange(New Object() {"フェードアウト", "なし"})
        Me.colEffectEnd.Name = "colEffectEnd"
        Me.colEffectEnd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colEffectEnd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colEffectEnd.Width = 110
        '
        'tmrCheck
        '
        Me.tmrCheck.Interval = 60000
        '
        'btnSetting
        '
        Me.btnSetting.Image = CType(resources.GetObject("btnSetting.Image"), System.Drawing.Image)
        Me.btnSetting.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnSetting.Location = New System.Drawing.Point(717, 341)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(24, 24)
        Me.btnSetting.TabIndex = 3
        Me.btnSetting.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExit.Location = New System.Drawing.Point(778, 315)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(64, 50)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "終了(&X)"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Image = CType(resources.GetObject("btnStop.Image"), System.Drawing.Image)
        Me.btnStop.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStop.Location = New System.Drawing.Point(82, 315)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(64, 50)
        Me.btnStop.TabIndex = 1
        Me.btnStop.Text = "停止(&Q)"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Image = CType(resources.GetObject("btnStart.Image"), System.Drawing.Image)
        Me.btnStart.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStart.Location = New System.Drawing.Point(12, 315)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(64, 50)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "開始(&S)"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "WebSignage"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainToolStripContextMenuItem, Me.StartToolStripContextMenuItem, Me.StopToolStripContextMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripContextMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 98)
        '
        'MainToolStripContextMenuItem
        '
        Me.MainToolStripContextMenuItem.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainToolStripContextMenuItem.Image = CType(resources.GetObject("MainToolStripContextMenuItem.Image"), System.Drawing.Image)
        Me.MainToolStripContextMenuItem.Name = "MainToolStripContextMenuItem"
        Me.MainToolStripContextMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.MainToolStripContextMenuItem.Text = "WebSignageを開く"
        '
        'StartToolStripContextMenuItem
        '
        Me.StartToolStripContextMenuItem.Image = CType(resources.GetObject("StartToolStripContextMenuItem.Image"), System.Drawing.Image)
        Me.StartToolStripContextMenuItem.Name = "StartToolStripContextMenuItem"
        Me.StartToolStripContextMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StartToolStripContextMenuItem.Text = "開始"
        '
        'StopToolStripContextMenuItem
        '
        Me.StopToolStripContextMenuItem.Image = CType(resources.GetObject("StopToolStripContextMenuItem.Image"), System.Drawing.Image)
        Me.StopToolStripContextMenuItem.Name = "StopToolStripContextMenuItem"
        Me.StopToolStripContextMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StopToolStripContextMenuItem.Text = "停止"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripContextMenuItem
        '
        Me.ExitToolStripContextMenuItem.Image = CType(resources.GetObject("ExitToolStripContextMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripContextMenuItem.Name = "ExitToolStripContextMenuItem"
        Me.ExitToolStripContextMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ExitToolStripContextMenuItem.Text = "終了"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ProgramToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(854, 26)
        Me.MenuStrip1.TabIndex = 54
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.StopToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.FileToolStripMenuItem.Text = "ファイル(&F)"
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Image = CType(resources.GetObject("StartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.StartToolStripMenuItem.Text = "開始(&S)"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Image = CType(resources.GetObject("StopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.StopToolStripMenuItem.Text = "停止(&Q)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(128, 6)
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.Image = CType(resources.GetObject("SettingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.SettingToolStripMenuItem.Text = "設定(&O)..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(128, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ExitToolStripMenuItem.Text = "終了(&X)"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.SaveToolStripMenuItem, Me.CancelToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(99, 22)
        Me.ProgramToolStripMenuItem.Text = "プログラム(&G)"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.EditToolStripMenuItem.Text = "編集(&E)"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.SaveToolStripMenuItem.Text = "保存(&S)"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CancelToolStripMenuItem.Text = "取消し(&C)"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpTopicsToolStripMenuItem, Me.mnuHelpItemSeparator1, Me.HelpVersionToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(75, 22)
        Me.HelpToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'HelpTopicsToolStripMenuItem
        '
        Me.HelpTopicsToolStripMenuItem.Image = CType(resources.GetObject("HelpTopicsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpTopicsToolStripMenuItem.Name = "HelpTopicsToolStripMenuItem"
        Me.HelpTopicsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.HelpTopicsToolStripMenuItem.Text = "トピックの検索(&H)"
        '
        'mnuHelpItemSeparator1
        '
        Me.mnuHelpItemSeparator1.Name = "mnuHelpItemSeparator1"
        Me.mnuHelpItemSeparator1.Size = New System.Drawing.Size(176, 6)
        '
        'HelpVersionToolStripMenuItem
        '
        Me.HelpVersionToolStripMenuItem.Name = "HelpVersionToolStripMenuItem"
        Me.HelpVersionToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.HelpVersionToolStripMenuItem.Text = "バージョン情報(&A)"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "WebSignage.chm"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 403)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.grpProgram)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.btnExit)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "Pos", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = My.MySettings.Default.Pos
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "WebSignage"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpProgram.ResumeLayout(False)
        CType(Me.dgvProgram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsComputer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents grpProgram As System.Windows.Forms.GroupBox
    Friend WithEvents dgvProgram As System.Windows.Forms.DataGridView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSetting As System.Windows.Forms.Button
    Friend WithEvents tmrCheck As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MainToolStripContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTopicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScroll As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colScrollSpeed As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colEffectStart As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colEffectEnd As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
