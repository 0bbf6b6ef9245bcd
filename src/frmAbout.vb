''
'
' フォーム： バージョン情報
' ----------------------------------------------------
'
''
Public Class frmAbout
    ''
    '
    ' 機能　：　フォームロード
    ' 機能説明：　プログラム名・バージョン・著作権・説明・登録名を表示する
    '
    ''
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format("{0} のバージョン情報", My.Application.Info.Title)
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = String.Format("バージョン {0}", My.Application.Info.Version.ToString)
        lblCopyright.Text = My.Application.Info.Copyright
        lblDescription.Text = My.Application.Info.Description

        ' In VB an unset (Nothing) string compares equal to "", so a name that was never set shows
        ' as unregistered.
        If basRegistration.strRegistrationName <> "" Then
            lblRegistration.Text = "登録名：" & basRegistration.strRegistrationName
        Else
            lblRegistration.Text = "登録名：未登録"
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
