''
'
' フォーム： フォーム設定
' ----------------------------------------------------
' 作成日            2010/04/22 
' 最終更新日        2010/04/22 
'
'
''
''' <summary>
''' Loads My.Settings into the controls on open and writes them back only on Save; the saved values
''' apply after a restart.
''' </summary>
Public Class frmSettings
    ''
    '
    ' 機能　：　フォームロード
    ' 戻り値：　なし
    ' 機能説明：　現在の設定値を表示する
    '
    ''
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strPrgrmName As String
        '............................................
        ' タイトルバーにプログラム名を表示する
        '............................................
        If My.Application.Info.Title <> "" Then
            strPrgrmName = My.Application.Info.Title
        Else
            ' Used when the assembly has no title, so the caption is never just " の設定".
            strPrgrmName = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("{0} の設定", strPrgrmName)

        '............................................
        ' アプリケーション設定値を表示する
        '............................................
        ' 起動時自動スタート　*　
        If My.Settings.AUTOSTART = 1 Then
            chkAutoStart.Checked = True
        Else
            chkAutoStart.Checked = False
        End If

        ' 起動時：アイコン化　*　
        If My.Settings.ICONSTART = 1 Then
            ' chkIconStart is hidden but still loaded and saved, so the ICONSTART value is written
            ' back as "1" or "0" on every Save.
            chkIconStart.Checked = True
        Else
            chkIconStart.Checked = False
        End If

        ' ログファイル保存場所　*　
        lblLogFolder.Text = My.Settings.LOGFOLDER

        ' ログを保存する　*　
        If My.Settings.LOGSAVE = 1 Then
            chkLogSave.Checked = True           ' チェックON(ログ保存する)
            lblLogfile.Enabled = True           ' 保存場所 ラベルの文字 をENABLE
            lblLogFolder.Enabled = True         ' 保存場所 ラベルの中身 をENABLE
            btnLogFolder.Enabled = True         ' 保存場所 変更ボタン をENABLE
        Else
            ' This branch is needed because CheckedChanged does not fire when Checked stays at its
            ' default False, so the log folder controls would otherwise stay enabled.
            chkLogSave.Checked = False          ' チェックOFF(ログ保存しない)
            lblLogfile.Enabled = False          ' 保存場所 ラベルの文字 をDISABLE
            lblLogFolder.Enabled = False        ' 保存場所 ラベルの中身 をDISABLE 
            btnLogFolder.Enabled = False        ' 保存場所 変更ボタン をDISABLE
        End If

        ' HTTP通信 待ち時間　
        txtHttpTimeout.Text = My.Settings.HTTPTIMEOUT

    End Sub

    ''
    '
    ' 機能　：　フォームを閉じる(X)イベント
    ' 戻り値：　なし
    ' 機能説明：　フォームを閉じる
    '
    ''
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing is written to the settings on this path.
        Me.Close()
    End Sub

    ''
    '
    ' 機能　：　フォームの設定を保存する
    ' 戻り値：　なし
    '
    ''
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        '............................................
        ' 入力チェック
        '............................................
        If IsNumeric(txtHttpTimeout.Text) = False Then
            ' IsNumeric also accepts values such as "-5" or "2.5", and there is no range check, so
            ' these are saved as typed, with spaces trimmed.
            MessageBox.Show("タイムアウトは数字（秒）を指定してください。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtHttpTimeout.Focus()
            Exit Sub
        End If

        '............................................
        ' 入力内容をSETTINGSに反映
        '............................................
        ' 起動時自動スタート　*　
        If chkAutoStart.Checked = True Then
            My.Settings.AUTOSTART = "1"
        Else
            My.Settings.AUTOSTART = "0"
        End If

        ' 起動時：アイコン化　*　
        If chkIconStart.Checked = True Then
            My.Settings.ICONSTART = "1"
        Else
            My.Settings.ICONSTART = "0"
        End If

        ' ログファイル保存場所　*　
        My.Settings.LOGFOLDER = lblLogFolder.Text

        ' ログを保存する　*　
        If chkLogSave.Checked = True Then
            My.Settings.LOGSAVE = "1"
        Else
            My.Settings.LOGSAVE = "0"
        End If

        ' HTTP通信 待ち時間　*　
        My.Settings.HTTPTIMEOUT = Trim(txtHttpTimeout.Text)

        ' 保存
        My.Settings.Save()


        '............................................
        ' SETTINGS保存の終了前処理
        '............................................

        MessageBox.Show("新しい設定を反映するにはプログラムの再起動が必要です。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Me.Close()
    End Sub

    ''
    '
    ' 機能　：　ログ保存場所を選択する
    ' 戻り値：　なし
    '
    ''
    Private Sub btnLogFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogFolder.Click
        ' インスタンス作成
        Dim fbd As New FolderBrowserDialog

        '上部に表示する説明テキスト
        fbd.Description = "ログファイルの保存場所を指定してください。"

        'ルートフォルダを指定する
        'デフォルトでDesktop
        fbd.RootFolder = System.Environment.SpecialFolder.MyComputer

        '選択されているフォルダを指定する
        fbd.SelectedPath = lblLogFolder.Text

        'ダイアログを表示する
        If fbd.ShowDialog() = DialogResult.OK Then
            ' Cancelling the folder dialog keeps the previous path. The label text is saved as
            ' LOGFOLDER even when logging is off.
            lblLogFolder.Text = fbd.SelectedPath
        End If

        'リソースを解放する
        fbd.Dispose()
    End Sub

    ''
    '
    ' 機能　：　ログ保存をクリック
    ' 戻り値：　なし
    '
    ''
    Private Sub chkLogSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogSave.CheckedChanged
        If chkLogSave.Checked = True Then               ' チェックON(ログ保存する)
            lblLogfile.Enabled = True                   ' 保存場所 ラベルの文字 をENABLE
            lblLogFolder.Enabled = True                 ' 保存場所 ラベルの中身 をENABLE
            btnLogFolder.Enabled = True                 ' 保存場所 変更ボタン をENABLE
        Else
            lblLogfile.Enabled = False                  ' 保存場所 ラベルの文字 をDISABLE
            lblLogFolder.Enabled = False                ' 保存場所 ラベルの中身 をDISABLE 
            btnLogFolder.Enabled = False                ' 保存場所 変更ボタン をDISABLE
        End If
    End Sub
End Class
