<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpStartup = New System.Windows.Forms.GroupBox()
        Me.chkIconStart = New System.Windows.Forms.CheckBox()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpCommunication = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHttpTimeout = New System.Windows.Forms.TextBox()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.grpLogfile = New System.Windows.Forms.GroupBox()
        Me.btnLogFolder = New System.Windows.Forms.Button()
        Me.lblLogFolder = New System.Windows.Forms.Label()
        Me.lblLogfile = New System.Windows.Forms.Label()
        Me.chkLogSave = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStartup.SuspendLayout()
        Me.grpCommunication.SuspendLayout()
        Me.grpLogfile.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel1.SetRowSpan(Me.PictureBox1, 6)
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FFFFF"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpStartup
        '
        Me.grpStartup.Controls.Add(Me.chkIconStart)
        Me.grpStartup.Controls.Add(Me.chkAutoStart)
        Me.grpStartup.Location = New System.Drawing.Point(12, 32)
        Me.grpStartup.Name = "grpStartup"
        Me.grpStartup.Size = New System.Drawing.Size(346, 46)
        Me.grpStartup.TabIndex = 0
        Me.grpStartup.TabStop = False
        Me.grpStartup.Text = "起動オプション"
        '
        'chkIconStart
        '
        Me.chkIconStart.AutoSize = True
        Me.chkIconStart.Location = New System.Drawing.Point(205, 18)
        Me.chkIconStart.Name = "chkIconStart"
        Me.chkIconStart.Size = New System.Drawing.Size(135, 16)
        Me.chkIconStart.TabIndex = 2
        Me.chkIconStart.Text = "起動時にアイコン化する"
        Me.chkIconStart.UseVisualStyleBackColor = True
        Me.chkIconStart.Visible = False
        '
        'chkAutoStart
        '
        Me.chkAutoStart.AutoSize = True
        Me.chkAutoStart.Location = New System.Drawing.Point(6, 18)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(237, 16)
        Me.chkAutoStart.TabIndex = 1
        Me.chkAutoStart.Text = "起動時にプログラム（番組）を自動スタートする"
        Me.chkAutoStart.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(12, 222)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "保存（&S)"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(282, 222)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル(&C)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "稼動環境設定"
        '
        'grpCommunication
        '
        Me.grpCommunication.Controls.Add(Me.Label4)
        Me.grpCommunication.Controls.Add(Me.txtHttpTimeout)
        Me.grpCommunication.Controls.Add(Me.lblTimeout)
        Me.grpCommunication.Location = New System.Drawing.Point(12, 164)
        Me.grpCommunication.Name = "grpCommunication"
        Me.grpCommunication.Size = New System.Drawing.Size(346, 49)
        Me.grpCommunication.TabIndex = 2
        Me.grpCommunication.TabStop = False
        Me.grpCommunication.Text = "通信設定"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(154, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "秒"
        '
        'txtHttpTimeout
        '
        Me.txtHttpTimeout.Location = New System.Drawing.Point(103, 19)
        Me.txtHttpTimeout.Name = "txtHttpTimeout"
        Me.txtHttpTimeout.Size = New System.Drawing.Size(45, 19)
        Me.txtHttpTimeout.TabIndex = 4
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.BackColor = System.Drawing.SystemColors.Control
        Me.lblTimeout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTimeout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTimeout.Location = New System.Drawing.Point(6, 22)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTimeout.Size = New System.Drawing.Size(64, 12)
        Me.lblTimeout.TabIndex = 7
        Me.lblTimeout.Text = "タイムアウト："
        '
        'grpLogfile
        '
        Me.grpLogfile.Controls.Add(Me.chkLogSave)
        Me.grpLogfile.Controls.Add(Me.btnLogFolder)
        Me.grpLogfile.Controls.Add(Me.lblLogFolder)
        Me.grpLogfile.Controls.Add(Me.lblLogfile)
        Me.grpLogfile.Location = New System.Drawing.Point(12, 84)
        Me.grpLogfile.Name = "grpLogfile"
        Me.grpLogfile.Size = New System.Drawing.Size(346, 74)
        Me.grpLogfile.TabIndex = 1
        Me.grpLogfile.TabStop = False
        Me.grpLogfile.Text = "ログファイル"
        '
        'btnLogFolder
        '
        Me.btnLogFolder.Location = New System.Drawing.Point(316, 37)
        Me.btnLogFolder.Name = "btnLogFolder"
        Me.btnLogFolder.Size = New System.Drawing.Size(24, 23)
        Me.btnLogFolder.TabIndex = 3
        Me.btnLogFolder.Text = "..."
        Me.btnLogFolder.UseVisualStyleBackColor = True
        '
        'lblLogFolder
        '
        Me.lblLogFolder.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogFolder.Location = New System.Drawing.Point(71, 37)
        Me.lblLogFolder.Name = "lblLogFolder"
        Me.lblLogFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogFolder.Size = New System.Drawing.Size(239, 24)
        Me.lblLogFolder.TabIndex = 8
        Me.lblLogFolder.Text = "フォルダ名"
        '
        'lblLogfile
        '
        Me.lblLogfile.AutoSize = True
        Me.lblLogfile.BackColor = System.Drawing.SystemColors.Control
        Me.lblLogfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLogfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLogfile.Location = New System.Drawing.Point(6, 37)
        Me.lblLogfile.Name = "lblLogfile"
        Me.lblLogfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLogfile.Size = New System.Drawing.Size(59, 12)
        Me.lblLogfile.TabIndex = 7
        Me.lblLogfile.Text = "保存場所："
        '
        'chkLogSave
        '
        Me.chkLogSave.AutoSize = True
        Me.chkLogSave.Location = New System.Drawing.Point(6, 18)
        Me.chkLogSave.Name = "chkLogSave"
        Me.chkLogSave.Size = New System.Drawing.Size(185, 16)
        Me.chkLogSave.TabIndex = 9
        Me.chkLogSave.Text = "表示実績をログファイルに保存する"
        Me.chkLogSave.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(369, 256)
        Me.Controls.Add(Me.grpLogfile)
        Me.Controls.Add(Me.grpCommunication)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpStartup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSettings"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStartup.ResumeLayout(False)
        Me.grpStartup.PerformLayout()
        Me.grpCommunication.ResumeLayout(False)
        Me.grpCommunication.PerformLayout()
        Me.grpLogfile.ResumeLayout(False)
        Me.grpLogfile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpStartup As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIconStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents grpCommunication As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHttpTimeout As System.Windows.Forms.TextBox
    Public WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents grpLogfile As System.Windows.Forms.GroupBox
    Public WithEvents lblLogFolder As System.Windows.Forms.Label
    Public WithEvents lblLogfile As System.Windows.Forms.Label
    Friend WithEvents btnLogFolder As System.Windows.Forms.Button
    Friend WithEvents chkLogSave As System.Windows.Forms.CheckBox
End Class
