''
'
' フォーム： ユーザー登録
' ----------------------------------------------------
'
''
''' <summary>
''' Keeps the name and password only when CheckRegistration accepts them.
''' </summary>
Public Class frmRegistration
    ''
    '
    ' 機能　：　登録名と登録コードを確認して保存する
    ' 戻り値：　なし
    '
    ''
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' On a refused pair nothing is stored and the form stays open for another try.
        If basRegistration.CheckRegistration(txtName.Text, txtPassword.Text) = False Then
            MessageBox.Show("登録名またはパスワードが正しくありません。", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtName.Focus()
            Exit Sub
        End If

        ' The trimmed text is stored, which is the same text CheckRegistration hashed and
        ' compared.
        basRegistration.strRegistrationName = Trim(txtName.Text)
        basRegistration.strRegistrationPassword = Trim(txtPassword.Text)
        ' Written to the user settings so the pair survives a restart.
        My.Settings.REGISTRATIONNAME = basRegistration.strRegistrationName
        My.Settings.REGISTRATIONPASSWORD = basRegistration.strRegistrationPassword
        ' Saving raises MySettings_SettingsSaving, which rewrites every value first.
        My.Settings.Save()

        Me.Close()
    End Sub

    ''
    '
    ' 機能　：　登録せずに閉じる
    ' 戻り値：　なし
    '
    ''
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Leaves the module fields and settings as they were.
        Me.Close()
    End Sub
End Class
