''
'
' フォーム： Webページ表示
' ----------------------------------------------------
'
''
''' <summary>
''' The full-screen page of one row. frmMain shows it, fades it and scrolls it.
''' </summary>
Public Class frmBrowser
    Dim blnCompleted As Boolean                         'ページ読み込み完了

    ''
    '
    ' 機能　：　フォームを表示してページを読み込む
    ' 戻り値：　intErrorNumber  0 正常 1 URL不正 2 タイムアウト
    ' 機能説明：　読み込み完了か HTTPTIMEOUT 秒経過までメッセージを処理する
    '
    ''
    Public Overloads Sub Show(ByVal strUrl As String, ByVal intRow As Integer, ByRef intErrorNumber As Integer)
        Dim uriPage As Uri = Nothing
        Dim dtmLimit As Date

        If Not Uri.TryCreate(strUrl, UriKind.Absolute, uriPage) Then
            intErrorNumber = 1
            Exit Sub
        End If

        blnCompleted = False
        '全画面に表示する
        Me.Bounds = Screen.PrimaryScreen.Bounds
        MyBase.Show()
        Me.webBrowser.Navigate(uriPage)

        dtmLimit = Now.AddSeconds(CDbl(My.Settings.HTTPTIMEOUT))
        Do Until blnCompleted
            If Now >= dtmLimit Then
                intErrorNumber = 2
                Exit Sub
            End If
            My.Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        Loop

    End Sub

    Private Sub webBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webBrowser.DocumentCompleted
        blnCompleted = True
    End Sub
End Class
