' Runs a web-page signage player and the editor for its playlist. LoadConfiguration fills the grid
' from the program XML file, and SaveConfiguration writes the grid back to that file. The start
' handler loops over the grid rows forever and calls PlayBrowser for each one. PlayBrowser opens a
' browser form, applies the fade effects, closes the previous page, and then scrolls in a DoEvents
' loop until the timer or a stop request ends it. The intEnd and intStop fields are the only link
' between that loop and the timer, stop, exit and close handlers, and they are read only while
' messages are pumped. The grid event handlers coordinate editing and validation, and they repeat
' checks the Mono grid does not raise itself.
Option Explicit On 

Imports System.Xml
Imports System.IO

Public Class frmMain
    ''' <summary>
    ''' The log file writer is created only by OpenLogFile and only when LOGSAVE is not 0. It is
    ''' written by WriteLog and closed by CloseLogFile, and both of those ignore any errors from it.
    ''' </summary>
    Dim sw As StreamWriter                              'ログファイルのストリームライター
    ''' <summary>
    ''' PlayBrowser sets this to 0 for each page, and the scroll loop runs while it is not 1.
    ''' tmrCheck_Tick sets it to 1 when the display time is up, and PlayBrowser sets it to 1 when a
    ''' zero-time page has scrolled to the bottom.
    ''' </summary>
    Dim intEnd As Integer                               '画面表示制御END
    ''' <summary>
    ''' When set to 1, this ends both the PlayBrowser loop and the row loop in the start handler.
    ''' The stop handler and the confirmed exit set it, and the start handler and frmMain_Load reset
    ''' it to 0.
    ''' </summary>
    Public intStop As Integer                           '終了時の制御フラグ
    ''' <summary>
    ''' This holds a full path: the startup folder joined with the PROGRAM_XML setting. Load, save
    ''' and cancel all use this same file.
    ''' </summary>
    Dim strProgramFile As String                        'プログラム設定ファイルパス
    Dim rowChanged As DataGridViewRow                   '編集された行（Mono のデータグリッドは IsCurrentRowDirty を立てないため）

    ''' <summary>
    ''' The path is built before InitializeComponent, so it is ready when frmMain_Load reads the
    ''' configuration.
    ''' </summary>
    Public Sub New()
        strProgramFile = Application.StartupPath & "\" & My.Settings.PROGRAM_XML
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Removes every grid row so that LoadConfiguration starts from an empty grid, including when
    ''' cancel reloads the file.
    ''' </summary>
    Private Sub ClearConfiguration()
        '--------------------------------------------------------------------------------
        'オブジェクト: マスタ情報データグリッドの設定をクリアする
        'パラメタ    :
        'リターン    :
        '--------------------------------------------------------------------------------

        Me.dgvProgram.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Reads each /WebSignage/Program element into one grid row, in columns 0 to 6 (title, Url,
    ''' Time, Scroll, ScrollSpeed, EffectStart, EffectEnd). The grid is cleared first. Loading stops
    ''' at the first invalid entry, and the rows already added stay in the grid. XML parse errors
    ''' and other failures, such as a Program with no Title attribute making .Value fail, are
    ''' reported in a message box and are not thrown.
    ''' </summary>
    Private Sub LoadConfiguration(ByVal strFilename As String)
        '--------------------------------------------------------------------------------
        'オブジェクト：プログラム情報データグリッドに設定情報を読み込む
        'パラメタ    ：strFilename String 設定ファイル名
        'リターン    ：
        '--------------------------------------------------------------------------------

        Dim Xdoc As XmlDocument = New XmlDocument()
        Dim iRowCount As Integer
        Dim strTitle As String
        Dim strUrl As String
        Dim strTime As String
        Dim strScroll As String
        Dim strScrollSPeed As String
        Dim strEffectStart As String
        Dim strEffectEnd As String

        ' iRowCount tracks the index of the row just added, so that the cells are filled by
        ' position.
        iRowCount = 0
        strTitle = ""

        ClearConfiguration()

        Try
            ' Whitespace-only text nodes are dropped when the file loads, so the child loop below
            ' sees only the element nodes whose names it tests.
            Xdoc.PreserveWhitespace = False
            Xdoc.Load(strFilename)

            Dim nodelist As XmlNodeList = Xdoc.SelectNodes("/WebSignage/Program")

            ' A file with no Program elements, or with a different root element, counts as invalid
            ' and leaves the grid empty.
            If (nodelist.Count = 0) Then
                MessageBox.Show("設定ファイル（" & strFilename & "）の内容が正しくありません！", _
                            My.Application.Info.Title, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            For Each node1 As XmlNode In nodelist
                '項目のないエントリに前のエントリの値が残らないよう、エントリごとに空にする
                strUrl = ""
                strTime = ""
                strScroll = ""
                strScrollSPeed = ""
                strEffectStart = ""
                strEffectEnd = ""
                ' GetNamedItem returns Nothing when the Title attribute is missing, so reading
                ' .Value then raises an error, which the general Exception handler reports.
                strTitle = node1.Attributes.GetNamedItem("Title").Value
                ' Children are matched by name, so their order in the file does not matter.
                ' Unknown elements are ignored, and if an element repeats, its last occurrence
                ' wins.
                For Each node2 As XmlNode In node1
                    Select Case node2.Name
                        Case "Url"
                            strUrl = Trim(node2.InnerText)
                        Case "Time"
                            strTime = Trim(node2.InnerText)
                        Case "Scroll"
                            strScroll = Trim(node2.InnerText)
                        Case "ScrollSpeed"
                            strScrollSPeed = Trim(node2.InnerText)
                        Case "EffectStart"
                            strEffectStart = Trim(node2.InnerText)
                        Case "EffectEnd"
                            strEffectEnd = Trim(node2.InnerText)
                    End Select
                Next
                ' Url, Time, EffectStart and EffectEnd are required, while Scroll and ScrollSpeed
                ' may be missing and are stored as empty strings. For example, a Program with no
                ' Time element stops loading at that entry.
                If strUrl = "" Or strTime = "" Or strEffectStart = "" Or strEffectEnd = "" Then
                    MessageBox.Show("設定ファイル（" & strFilename & "）の内容が正しくありません！", _
                               My.Application.Info.Title, _
                               MessageBoxButtons.OK, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                ' Rows.Add with no arguments appends one row. Because the grid was cleared and
                ' only this method adds rows here, its index equals iRowCount.
                dgvProgram.Rows.Add()

                dgvProgram.Rows(iRowCount).Cells(0).Value = strTitle
                dgvProgram.Rows(iRowCount).Cells(1).Value = strUrl
                dgvProgram.Rows(iRowCount).Cells(2).Value = strTime
                dgvProgram.Rows(iRowCount).Cells(3).Value = strScroll
                dgvProgram.Rows(iRowCount).Cells(4).Value = strScrollSPeed
                dgvProgram.Rows(iRowCount).Cells(5).Value = strEffectStart
                dgvProgram.Rows(iRowCount).Cells(6).Value = strEffectEnd

                iRowCount = iRowCount + 1
            Next

            ' Wrapping, together with sizing the rows to all cells, lets long URLs show on several
            ' lines instead of being cut off.
            dgvProgram.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgvProgram.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            Xdoc = Nothing
            ' Processes pending messages so that the grid repaints before any long-running work
            ' that follows, such as auto-start from frmMain_Load.
            My.Application.DoEvents()
        Catch xe As XmlException
            MessageBox.Show("設定ファイル（" & strFilename & "）のロードに失敗しました！" & vbCrLf & _
                            xe.Message, _
                                My.Application.Info.Title, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1)
        Catch e As Exception
            MessageBox.Show("設定ファイル（" & strFilename & "）のロードに失敗しました！" & vbCrLf & _
                            e.Message, _
                                My.Application.Info.Title, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the grid as a WebSignage document with the same element names that LoadConfiguration
    ''' reads, replacing the file. It returns True on success. On an XmlException or any other error
    ''' it shows a message and returns False, and the file may be left as it was.
    ''' </summary>
    Private Function SaveConfiguration(ByVal strFilename As String) As Boolean
        '--------------------------------------------------------------------------------
        'オブジェクト：プログラム情報データグリッドの設定をファイルに出力する
        'パラメタ    ：strFilename String 設定ファイル名
        'リターン    ：True 正常終了 False 異常終了
        '--------------------------------------------------------------------------------
        Dim Xdoc As XmlDocument = New XmlDocument()
        Dim rootNode As XmlElement
        Dim Xdecl As XmlDeclaration
        Dim I As Integer

        Try
            ' The declaration names UTF-8, and XmlDocument.Save to a path writes in the encoding
            ' that the declaration names.
            Xdecl = Xdoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
            Xdoc.AppendChild(Xdecl)

            rootNode = Xdoc.CreateElement("WebSignage")
            Xdoc.AppendChild(rootNode)

            ' The loop stops at RowCount - 2 because this runs while the grid still allows adding
            ' rows, so the last row is the empty new row. For example, with 3 real rows plus the
            ' new row, RowCount is 4, and rows 0 to 2 are saved.
            For I = 0 To dgvProgram.RowCount - 2
                Dim Node1 As XmlElement
                Node1 = Xdoc.CreateElement("Program")
                rootNode.AppendChild(Node1)
                Dim Attr As XmlAttribute = Xdoc.CreateAttribute("Title")
                ' Cell values are assigned to String properties, and VB converts them. The Time
                ' default of 60 from DefaultValuesNeeded becomes "60".
                Attr.Value = dgvProgram.Item(0, I).Value
                Node1.Attributes.Append(Attr)

                Dim url As XmlElement = Xdoc.CreateElement("Url")
                Node1.AppendChild(url)
                ' Only the URL is trimmed on save. LoadConfiguration trims every child value when
                ' it reads the file back.
                url.InnerText = Trim(dgvProgram.Item(1, I).Value)

                Dim time As XmlElement = Xdoc.CreateElement("Time")
                Node1.AppendChild(time)
                time.InnerText = dgvProgram.Item(2, I).Value

                Dim scroll As XmlElement = Xdoc.CreateElement("Scroll")
                Node1.AppendChild(scroll)
                scroll.InnerText = dgvProgram.Item(3, I).Value

                Dim scroll_speed As XmlElement = Xdoc.CreateElement("ScrollSpeed")
                Node1.AppendChild(scroll_speed)
                scroll_speed.InnerText = dgvProgram.Item(4, I).Value

                Dim start_effect As XmlElement = Xdoc.CreateElement("EffectStart")
                Node1.AppendChild(start_effect)
                start_effect.InnerText = dgvProgram.Item(5, I).Value

                Dim end_effect As XmlElement = Xdoc.CreateElement("EffectEnd")
                Node1.AppendChild(end_effect)
                end_effect.InnerText = dgvProgram.Item(6, I).Value

            Next
            ' Any error from Save lands in the handlers below, so the caller sees False and the
            ' grid stays unchanged.
            Xdoc.Save(strFilename)
            Xdoc = Nothing
            My.Application.DoEvents()
            SaveConfiguration = True
        Catch xe As XmlException
            MessageBox.Show("設定ファイル（" & strFilename & "）の保存に失敗しました！" & vbCrLf & _
            xe.Message, _
                    My.Application.Info.Title, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1)
            Xdoc = Nothing
            SaveConfiguration = False
        Catch e As Exception
            MessageBox.Show("設定ファイル（" & strFilename & "）の保存に失敗しました！" & vbCrLf & _
            e.Message, _
                    My.Application.Info.Title, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1)
            Xdoc = Nothing
            SaveConfiguration = False
        End Try

    End Function

    ''' <summary>
    ''' Shows one playlist entry and blocks until it finishes. Browser forms are owned by this form,
    ''' so each new page fades in over the previous one, which is then closed. The display time
    ''' drives tmrCheck, and the scroll loop pumps messages so that the timer and the stop handlers
    ''' can end it. intScrollPixcel and intScrollWait come from the scroll speed table in the start
    ''' handler, and intRow is used for the log entry.
    ''' </summary>
    Private Sub PlayBrowser(ByVal strUrl As String, ByVal strTime As String, ByVal strScroll As String, ByVal intScrollPixcel As Integer, ByVal intScrollWait As Integer, ByVal strEffectStart As String, ByVal strEffectEnd As String, ByVal intRow As Integer)
        '--------------------------------------------------------------------------------
        'オブジェクト: Webブラウザを表示する
        'パラメタ    ：strUrl            ページURL
        '              strTime           表示時間
        '              strScroll         スクロール有り/無し
        '              intScrollPixcel   スクロールピクセル数
        '              intScrollWait     スクロール時の待ち時間(1/1000秒)
        '              strEffectStart    開始動作
        '              strEffectEnd      終了時動作
        '              intRow            表示する行
        'リターン    ：
        '--------------------------------------------------------------------------------

        Dim ofrm As Form
        Dim intScrollY As Integer   'スクロール位置
        Dim intErrorNumber As Integer
        Dim frmBrowser1 As frmBrowser

        'マウスカーソルを非表示にする
        Cursor.Hide()

        'END制御
        intEnd = 0

        'エラーコードをクリアしてカレントフォームを「Show」で表示
        intErrorNumber = 0

        ' The new page starts fully transparent, so nothing shows until the opening effect below
        ' raises its opacity.
        frmBrowser1 = New frmBrowser
        frmBrowser1.Opacity = 0
        frmBrowser1.Show(strUrl, intRow, intErrorNumber)

        ' A nonzero error number after Show returns means the page could not be opened. The form
        ' is dropped without affecting the page that is already showing, and the caller moves on
        ' to the next row.
        If intErrorNumber <> 0 Then
            'URL不正の場合
            tmrCheck.Enabled = False
            frmBrowser1.Dispose()
            'このページで非表示にしたマウスカーソルを戻す（非表示と表示は回数で数えられる）
            Cursor.Show()
            'どのページも開けないときも停止などの操作を処理する
            My.Application.DoEvents()
            Exit Sub
        End If

        'オープニングの指定があったらオープニング効果
        If strEffectStart = "フェードイン" Then
            ' A fade-in takes 21 steps of 100 ms, about 2.1 seconds, during which no messages are
            ' processed. Only the two effect values checked here change the opacity at this point.
            Call Fade_In(frmBrowser1)
        ElseIf strEffectStart = "なし" Then
            frmBrowser1.Opacity = 1
        End If

        '表示中のフォームを閉じる
        For Each ofrm In Me.OwnedForms
            ' Closing runs before the new form gets its Owner, so OwnedForms holds only the
            ' earlier pages and never the page that has just faded in.
            If strEffectEnd = "フェードアウト" Then
                Call Fade_Out(ofrm)
            ElseIf strEffectEnd = "なし" Then
                ofrm.Opacity = 0
            End If
            ofrm.Close()
        Next

        'カレントフォームのオーナーを設定
        frmBrowser1.Owner = Me

        '表示時間がゼロでない場合はタイマー設定
        If CInt(strTime) <> 0 Then
            ' Time is in seconds and Interval is in milliseconds. For example, "30" gives 30000,
            ' and tmrCheck_Tick then sets intEnd to 1. With a Time of "0" no timer runs, and only
            ' reaching the bottom of the page or a stop request ends the page.
            tmrCheck.Interval = CInt(strTime) * 1000
            tmrCheck.Enabled = True
        End If

        'ログファイルを書き込む
        Call WriteLog(Me.dgvProgram.Rows(intRow).Cells(1).Value)

        'スクロール縦位置
        intScrollY = 0

        'ページ最後までスクロールする
        Do While intEnd <> 1

            '中止指示があれば終了
            If intStop = 1 Then
                ' A stop request ends the page at once. The browser form is disposed, and the
                ' start handler closes any owned forms that are left.
                tmrCheck.Enabled = False
                frmBrowser1.Dispose()
                Exit Sub
            End If

            'スクロールする場合
            If strScroll = "する" Then
                ' Each pass moves down by intScrollPixcel and then sleeps intScrollWait ms. For
                ' example, speed 5 gives 2 px every 10 ms, about 200 px per second, not counting
                ' the time spent on the DoEvents call.
                intScrollY = intScrollY + intScrollPixcel
                'スクロール位置を設定
                frmBrowser1.webBrowser.Document.Window.ScrollTo(0, intScrollY)
                'フォームの高さ（見えている部分の高さ）が本文の高さよりも高くなったら終了
                System.Threading.Thread.Sleep(intScrollWait)
                ' The bottom has been reached when the visible browser height covers the rest of
                ' the document. For example, with a height of 800 and a document of 2000, it is
                ' reached when intScrollY is 1200.
                If frmBrowser1.webBrowser.Height >= (frmBrowser1.webBrowser.Document.Window.Size.Height - intScrollY) Then
                    'タイマーが非設定（Time=0）なら終了、設定されていればスクロールバーを再表示してスクロール
                    If CInt(strTime) = 0 Then
                        ' A zero-time page that scrolls ends once it reaches the bottom. A
                        ' zero-time page that does not scroll never gets here and keeps showing
                        ' until stopped, as the time warning in the grid explains.
                        intEnd = 1
                    Else
                        ' When a display time is set, the page jumps back to the top of the body
                        ' and scrolls again until tmrCheck fires.
                        frmBrowser1.webBrowser.Document.Body.ScrollIntoView(True)
                        intScrollY = 0
                    End If
                End If
            End If
            ' Pumping messages here, or above when a page fails to open, is the only way
            ' tmrCheck_Tick and the Stop, Exit and close handlers get to run during playback.
            ' Without it, intEnd and intStop never change and the loop never ends.
            My.Application.DoEvents()
        Loop

        'タイマー設定を無効にする
        tmrCheck.Enabled = False
        'このページで非表示にしたマウスカーソルを戻す（停止のときは停止ボタンが戻す）
        Cursor.Show()

    End Sub

    ''' <summary>
    ''' Sets up the screen, checks registration, loads the playlist and may start playback. When
    ''' AUTOSTART is 1, the start handler is called from inside Load. Its row loop runs until a stop
    ''' request, so this handler does not return until playback stops.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The wait cursor covers the registration check and the loading of the configuration, and
        ' it is reset to Default at the end of this handler.
        Me.Cursor = Cursors.WaitCursor

        Me.tsComputer.Text = My.Computer.Name
        Me.btnStop.Enabled = False
        Me.tsStatus.Text = ""

        '================================================================================
        '登録確認
        basRegistration.strRegistrationName = My.Settings.REGISTRATIONNAME
        basRegistration.strRegistrationPassword = My.Settings.REGISTRATIONPASSWORD
        ' Registration passes only when both saved values are non-empty and CheckRegistration
        ' accepts them. Otherwise both values are cleared and the registration dialog is shown
        ' modally before the screen is set up.
        If basRegistration.strRegistrationName <> "" And basRegistration.strRegistrationPassword <> "" And basRegistration.CheckRegistration(basRegistration.strRegistrationName, basRegistration.strRegistrationPassword) = True Then

        Else
            basRegistration.strRegistrationName = ""
            basRegistration.strRegistrationPassword = ""
            Call frmRegistration.ShowDialog()
        End If

        '================================================================================
        '画面初期設定

        'データグリッドのソート禁止
        Me.dgvProgram.ReadOnly = True
        ' Sorting is turned off so that the grid row order stays the playback order and the order
        ' in which SaveConfiguration writes the rows.
        For Each col As DataGridViewColumn In Me.dgvProgram.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.dgvProgram.AllowUserToAddRows = False
        Me.dgvProgram.AllowUserToDeleteRows = False

        '画面制御
        Me.btnEdit.Enabled = True
        Me.btnSave.Enabled = False
        Me.btnCancel.Enabled = False
        Me.EditToolStripMenuItem.Enabled = True
        Me.SaveToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Enabled = False
        Me.btnStart.Enabled = True
        Me.btnStop.Enabled = False
        Me.btnSetting.Enabled = True
        Me.StartToolStripMenuItem.Enabled = True
        Me.StopToolStripMenuItem.Enabled = False
        Me.ExitToolStripMenuItem.Enabled = True
        Me.SettingToolStripMenuItem.Enabled = True
        Me.StartToolStripContextMenuItem.Enabled = True
        Me.StopToolStripContextMenuItem.Enabled = False
        Me.ExitToolStripContextMenuItem.Enabled = True

        'データグリッドにプログラム定義を読み込む
        Call Me.LoadConfiguration(strProgramFile)

        '================================================================================ 
        'カウンタ・パラメタ初期化
        Dim intAutoStart As Integer
        Dim intIconStart As Integer

        '設定ファイルからパラメタを取得する
        intIconStart = CInt(My.Settings.ICONSTART)

        'タイマー関連
        Me.tmrCheck.Interval = 60000

        '自動開始する
        intAutoStart = CInt(My.Settings.AUTOSTART)

        ' intStop is reset here so that an auto-start begins with no stop request pending.
        intStop = 0

        ' Only the exact value 1 starts playback. Any other integer leaves the form idle, and a
        ' non-numeric setting makes CInt fail.
        If intAutoStart = 1 Then
            Call Me.StartToolStripMenuItem_Click(sender, e)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the controls to the idle state after playback and shows the cursor again. Together
    ''' with the final Cursor.Show in the start handler, this balances the two Cursor.Hide calls
    ''' made when playback starts.
    ''' </summary>
    Private Sub EnableScreen()
        '画面項目をEnableに設定する
        Me.btnEdit.Enabled = True
        Me.btnSave.Enabled = False
        Me.btnCancel.Enabled = False
        Me.EditToolStripMenuItem.Enabled = True
        Me.SaveToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Enabled = False
        Me.btnStart.Enabled = True
        Me.btnStop.Enabled = False
        Me.btnExit.Enabled = True
        Me.btnSetting.Enabled = True
        Me.StartToolStripMenuItem.Enabled = True
        Me.StopToolStripMenuItem.Enabled = False
        Me.ExitToolStripMenuItem.Enabled = True
        Me.SettingToolStripMenuItem.Enabled = True
        Me.StartToolStripContextMenuItem.Enabled = True
        Me.StopToolStripContextMenuItem.Enabled = False
        Me.ExitToolStripContextMenuItem.Enabled = True
        Me.btnStart.Focus()

        Cursor.Show()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Sets the playback state: only stop and exit stay usable, so editing, settings and a second
    ''' start are blocked while the row loop runs.
    ''' </summary>
    Private Sub DisableScreen()
        '画面項目をDisableに設定する
        'マウスカーソルを非表示にする
        Cursor.Hide()
        Me.btnEdit.Enabled = False
        Me.btnSave.Enabled = False
        Me.btnCancel.Enabled = False
        Me.EditToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Enabled = False
        Me.btnStart.Enabled = False
        Me.btnStop.Enabled = True
        Me.btnExit.Enabled = True
        Me.btnSetting.Enabled = False
        Me.StartToolStripMenuItem.Enabled = False
        Me.StopToolStripMenuItem.Enabled = True
        Me.ExitToolStripMenuItem.Enabled = True
        Me.SettingToolStripMenuItem.Enabled = False
        Me.StartToolStripContextMenuItem.Enabled = False
        Me.StopToolStripContextMenuItem.Enabled = True
        Me.ExitToolStripContextMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Ends the current page by setting intEnd. The timer is disabled so that it fires only once
    ''' per page, and PlayBrowser enables it again for the next page.
    ''' </summary>
    Private Sub tmrCheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCheck.Tick
        '表示時間が経過したら終了
        intEnd = 1
        tmrCheck.Enabled = False
    End Sub

    ''' <summary>
    ''' Raises the opacity from 0 to 1.0 in 0.05 steps. The UI thread sleeps throughout, so the fade
    ''' blocks other work for about 2.1 seconds.
    ''' </summary>
    Private Sub Fade_In(ByRef frmForm As Form)
        '--------------------------------------------------------------------------------
        'オブジェクト: オープニング動作
        'パラメタ    ：frmForm 表示するフォーム
        'リターン    ：
        '--------------------------------------------------------------------------------
        Dim intCount As Integer

        For intCount = 0 To 20
            frmForm.Opacity = 0.05 * intCount
            System.Threading.Thread.Sleep(100)
        Next intCount

    End Sub

    ''' <summary>
    ''' Lowers the opacity from 1.0 to 0 in 21 steps of 100 ms, on the UI thread, before PlayBrowser
    ''' closes the form.
    ''' </summary>
    Private Sub Fade_Out(ByRef frmForm As Form)
        '--------------------------------------------------------------------------------
        'オブジェクト: 終了時動作
        'パラメタ    ：frmForm 閉じるフォーム
        'リターン    ：
        '--------------------------------------------------------------------------------
        Dim intCount As Integer

        For intCount = 20 To 0 Step -1
            frmForm.Opacity = 0.05 * intCount
            System.Threading.Thread.Sleep(100)
        Next intCount

    End Sub

    ''' <summary>
    ''' Closes the log when the form closes. When logging is off, CloseLogFile returns without doing
    ''' anything.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call CloseLogFile()
        '終了時にトレイアイコンが残っていると、Mono は X 接続を閉じた後にそれを破棄して異常終了するため、先に隠す
        Me.NotifyIcon1.Visible = False
    End Sub

    ''' <summary>
    ''' Asks for confirmation before the form closes. If the answer is Yes, intStop is set so that
    ''' any running PlayBrowser and row loop exit on their next pass, and every browser page owned
    ''' by this form is closed. If the answer is No, closing is cancelled.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '--------------------------------------------------------------------------------
        'オブジェクト: フォームを閉じる
        'パラメタ    ：
        '              e 閉じるイベント
        'リターン    ：
        '--------------------------------------------------------------------------------

        Dim frm As Form
        Dim ret As DialogResult

        ret = MessageBox.Show("本当に終了しますか？", _
                                      My.Application.Info.Title, _
                                      MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button1)

        Select Case ret
            Case System.Windows.Forms.DialogResult.Yes
                '表示中のプログラムを中止する
                intStop = 1

                For Each frm In Me.OwnedForms
                    frm.Close()
                Next
            Case System.Windows.Forms.DialogResult.No
                e.Cancel = True
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Plays the grid rows in order and starts again at row 0 after the last row, so playback runs
    ''' until intStop is set. It opens a new log file with a timestamp for each run, disables the
    ''' controls, and calls PlayBrowser for each row. When stopped, it closes the owned pages,
    ''' closes the log and restores the controls. An empty grid skips the loop and stops at once.
    ''' </summary>
    Private Sub StartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: プログラム開始ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        '================================================================================
        '変数の定義	
        Dim Row As Integer                  '現在行
        Dim strLogFile As String            'ログファイルパス
        'プログラムパラメタ
        Dim strUrl As String                'プログラムURL
        Dim strTime As String               '時間
        Dim strScroll As String             'スクロール
        Dim strScrollSPeed As String        'スクロール速度
        Dim strEffectStart As String        '効果（開始）
        Dim strEffectEnd As String          '効果（終了）
        ' Ten entries indexed by speed minus 1, so speeds 1 to 9 give 1 to 3 px with 50, 10 or 1
        ' ms waits, and speed 10 gives 4 px every 20 ms.
        Dim SCROLLSPEEDTBL(9) As SCROLLSPEED    'スクロールスピードテーブル
        Dim frm As Form

        Me.tsStatus.Text = "プログラムを開始しました！(" & Format(Now, "yyyy/MM/dd HH:mm:ss") & ")"

        'マウスカーソルを非表示にする
        Cursor.Hide()

        strLogFile = My.Settings.LOGFOLDER _
                            & "\" _
                            & My.Settings.LOG_FILE_PRE _
                            & Format(Now, "yyyyMMddHHmmss") _
                        & "." _
                        & My.Settings.LOG_FILE_EXT
        ' The file name includes the start time down to the second, so each run writes a new file.
        ' Logging is skipped entirely when LOGSAVE is 0.
        Call OpenLogFile(strLogFile)

        '================================================================================
        '画面設定
        Call DisableScreen()

        '================================================================================
        'カウンタ・パラメタ初期化
        strUrl = ""
        strTime = ""
        strScroll = ""
        strScrollSPeed = ""
        strEffectStart = ""
        strEffectEnd = ""

        SCROLLSPEEDTBL(0).pixel = 1
        SCROLLSPEEDTBL(0).wait = 50
        SCROLLSPEEDTBL(1).pixel = 1
        SCROLLSPEEDTBL(1).wait = 10
        SCROLLSPEEDTBL(2).pixel = 1
        SCROLLSPEEDTBL(2).wait = 1
        SCROLLSPEEDTBL(3).pixel = 2
        SCROLLSPEEDTBL(3).wait = 50
        SCROLLSPEEDTBL(4).pixel = 2
        SCROLLSPEEDTBL(4).wait = 10
        SCROLLSPEEDTBL(5).pixel = 2
        SCROLLSPEEDTBL(5).wait = 1
        SCROLLSPEEDTBL(6).pixel = 3
        SCROLLSPEEDTBL(6).wait = 50
        SCROLLSPEEDTBL(7).pixel = 3
        SCROLLSPEEDTBL(7).wait = 10
        SCROLLSPEEDTBL(8).pixel = 3
        SCROLLSPEEDTBL(8).wait = 1
        SCROLLSPEEDTBL(9).pixel = 4
        SCROLLSPEEDTBL(9).wait = 20


        '================================================================================
        'プログラムテーブルをループして、表示を繰り返す
        intStop = 0
        ' intStop is reset before the loop so that an earlier stop does not end this run at once.
        Row = 0
        ' The bound is read again on every pass, but editing is disabled during playback, so the
        ' row count stays fixed.
        Do While Row <= dgvProgram.Rows.Count - 1
            '中止指示があればループを抜ける
            If intStop = 1 Then
                Exit Do
            End If

            ' The values are read from the grid each time, so the values in the grid are what is
            ' played, even if they differ from the file.
            strUrl = dgvProgram(1, Row).Value
            strTime = dgvProgram(2, Row).Value
            strScroll = dgvProgram(3, Row).Value
            strScrollSPeed = dgvProgram(4, Row).Value
            strEffectStart = dgvProgram(5, Row).Value
            strEffectEnd = dgvProgram(6, Row).Value

            '現在の行をハイライト表示
            dgvProgram(0, Row).Selected = True

            ' Rows that do not scroll store "N/A" as their speed. They are mapped to speed 3 so
            ' that the table lookup gets a valid index, and PlayBrowser ignores the speed when
            ' strScroll is not "する".
            If strScrollSPeed = "N/A" Then
                strScrollSPeed = "3"
            End If

            'サイネージ開始
            Call PlayBrowser(strUrl, strTime, strScroll, SCROLLSPEEDTBL(CInt(strScrollSPeed) - 1).pixel, SCROLLSPEEDTBL(CInt(strScrollSPeed) - 1).wait, strEffectStart, strEffectEnd, Row)

            '行インクリメント
            If Row = dgvProgram.Rows.Count - 1 Then
                ' Wraps from the last row back to row 0, which makes playback loop. With 3 rows
                ' the order is 0, 1, 2, 0, 1, and so on.
                Row = 0
            Else
                Row = Row + 1
            End If
        Loop

        ' The owned pages are closed only after the loop, because a stop request makes PlayBrowser
        ' dispose only its own current form.
        Me.tsStatus.Text = "プログラムを停止しています･･･(" & Format(Now, "yyyy/MM/dd HH:mm:ss") & ")"
        'タイマー設定を無効にする
        tmrCheck.Enabled = False

        '================================================================================
        '表示中のフォームを閉じる
        For Each frm In Me.OwnedForms
            frm.Close()
        Next

        Me.tsStatus.Text = "プログラムを停止しました！(" & Format(Now, "yyyy/MM/dd HH:mm:ss") & ")"
        ' Closes the log for this run. CloseLogFile writes the end time before closing.
        Call CloseLogFile()

        '================================================================================
        '画面制御
        Call EnableScreen()

        Me.Cursor = Cursors.Default
        Cursor.Show()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 終了ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only sets the stop flag, which the running loops read during their DoEvents calls. Playback
    ''' stops after this handler returns and the loops see the flag. The Cursor.Show call restores
    ''' the cursor that the current page hid.
    ''' </summary>
    Public Sub StopToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 停止ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        intStop = 1

        'マウスカーソルを表示する
        Cursor.Show()

    End Sub

    ''' <summary>
    ''' Enters edit mode: the grid becomes editable, the rows turn pink, and playback is blocked
    ''' until save or cancel returns the grid to read-only.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 編集ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        '画面制御
        Me.btnEdit.Enabled = False
        Me.btnSave.Enabled = True
        Me.btnCancel.Enabled = True
        Me.EditToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Enabled = True
        Me.CancelToolStripMenuItem.Enabled = True
        Me.StartToolStripMenuItem.Enabled = False
        Me.StopToolStripMenuItem.Enabled = False
        '編集中は新規行（*）も再生されてしまうため、開始ボタンとコンテキストメニューの開始も使えなくする
        Me.btnStart.Enabled = False
        Me.StartToolStripContextMenuItem.Enabled = False

        ' The pink background is the only visible sign of edit mode. Save and cancel reset it to
        ' Empty.
        dgvProgram.RowsDefaultCellStyle.BackColor = System.Drawing.Color.Pink
        Me.dgvProgram.ReadOnly = False
        Me.dgvProgram.AllowUserToAddRows = True
        Me.dgvProgram.AllowUserToDeleteRows = True

    End Sub

    ''' <summary>
    ''' Commits the edit to the file and leaves edit mode. Clearing CurrentCell ends the pending
    ''' cell edit and makes the grid validate the cell and the row, and a refusal sends focus back
    ''' to that row. The check below detects that refusal, and the save is then skipped so that no
    ''' invalid data is written.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 保存ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        '新規行（*）を選択したまま編集を終えると、Mono のデータグリッドは次の編集で最後の行を新規行として扱うため、選択を解除する
        Me.dgvProgram.CurrentCell = Nothing
        'セルまたは行の検証で拒否されて、その行に戻ったときは保存しない
        My.Application.DoEvents()
        ' Clearing the current cell above should leave no cell selected. A current cell here means
        ' validation put the user back on a refused row, so edit mode stays on.
        If Not Me.dgvProgram.CurrentCell Is Nothing Then
            Exit Sub
        End If

        '設定ファイルを保存する
        Call SaveConfiguration(strProgramFile)

        ' Leaving edit mode happens even if SaveConfiguration reported a failure, and the grid
        ' keeps the edited values.
        dgvProgram.RowsDefaultCellStyle.BackColor = System.Drawing.Color.Empty
        Me.dgvProgram.ReadOnly = True
        Me.dgvProgram.AllowUserToAddRows = False
        Me.dgvProgram.AllowUserToDeleteRows = False
        Me.btnEdit.Enabled = True
        Me.btnSave.Enabled = False
        Me.btnCancel.Enabled = False
        Me.EditToolStripMenuItem.Enabled = True
        Me.SaveToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Enabled = False
        Me.StartToolStripMenuItem.Enabled = True
        Me.StopToolStripMenuItem.Enabled = False
        Me.btnStart.Enabled = True
        Me.StartToolStripContextMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Discards the edits by reloading the file into the grid, then leaves edit mode. The reload
    ''' clears the grid, so any refused row that RowLeave is waiting to return to no longer exists.
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 取消しボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        '新規行（*）の選択を解除する（保存と同じ）
        Me.dgvProgram.CurrentCell = Nothing

        'データグリッドにプログラム定義を読み込む
        Call Me.LoadConfiguration(strProgramFile)

        dgvProgram.RowsDefaultCellStyle.BackColor = System.Drawing.Color.Empty
        Me.dgvProgram.ReadOnly = True
        Me.dgvProgram.AllowUserToAddRows = False
        Me.dgvProgram.AllowUserToDeleteRows = False

        '画面制御
        Me.btnEdit.Enabled = True
        Me.btnSave.Enabled = False
        Me.btnCancel.Enabled = False
        Me.EditToolStripMenuItem.Enabled = True
        Me.SaveToolStripMenuItem.Enabled = False
        Me.CancelToolStripMenuItem.Enabled = False
        Me.StartToolStripMenuItem.Enabled = True
        Me.StopToolStripMenuItem.Enabled = False
        Me.btnStart.Enabled = True
        Me.StartToolStripContextMenuItem.Enabled = True

    End Sub

    Private Sub HelpTopicsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpTopicsToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: ヘルプトピック表示
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call Help.ShowHelp(Me, HelpProvider1.HelpNamespace)

    End Sub

    Private Sub HelpVersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpVersionToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: バージョン表示
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call frmAbout.ShowDialog()

    End Sub

    Private Sub SettingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingToolStripMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: 設定ボタンをクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call frmSettings.ShowDialog()

    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        '開始ボタンをクリック
        Call Me.StartToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
        '停止ボタンをクリック
        Call Me.StopToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '終了ボタンをクリック
        Call Me.ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        '編集ボタンをクリック
        Call Me.EditToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '保存ボタンをクリック
        Call Me.SaveToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '取消しボタンをクリック
        Call Me.CancelToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        '設定ボタンをクリック
        Call Me.SettingToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ExitToolStripContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripContextMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: コンテキストメニューの終了をクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call Me.ExitToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub StartToolStripContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartToolStripContextMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: コンテキストメニューの開始をクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call Me.StartToolStripMenuItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Restores the window from the tray context menu and brings it to the front.
    ''' </summary>
    Private Sub MainToolStripContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainToolStripContextMenuItem.Click
        'コンテキストメニューのWebSignageを開くをクリック
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub StopToolStripContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopToolStripContextMenuItem.Click
        '--------------------------------------------------------------------------------
        'オブジェクト: コンテキストメニューの停止をクリック
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        Call Me.StopToolStripMenuItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Creates the log writer, replacing any file at that path. It writes in the system default
    ''' ANSI encoding and adds a header with the start time. If the file cannot be created, a
    ''' message is shown and sw stays as it was, so later writes fail quietly.
    ''' </summary>
    Private Sub OpenLogFile(ByVal strLogFile As String)
        '--------------------------------------------------------------------------------
        'オブジェクト: ログファイルをオープンする
        'パラメタ    ：strLogFile  ログファイル名
        'リターン    ：
        '--------------------------------------------------------------------------------

        If My.Settings.LOGSAVE = 0 Then
            Exit Sub
        End If

        Try
            ' Passing False for append means an existing file with the same name is overwritten.
            sw = New StreamWriter(strLogFile, False, System.Text.Encoding.Default)

            sw.WriteLine(My.Application.Info.Title)
            sw.WriteLine("==========================================================")
            sw.WriteLine(Format(Now, "yyyy/MM/dd") & " " & Format(Now, "HH:mm:ss") & "に開始")
            sw.WriteLine("==========================================================")
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("ログファイルの書き込みに失敗しました！" & vbCrLf & ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Appends one line of the current time, a tab, and the event text. In PlayBrowser the event
    ''' text is the URL of the row being shown.
    ''' </summary>
    Private Sub WriteLog(ByVal strEvent As String)
        '--------------------------------------------------------------------------------
        'オブジェクト: ログファイルを書き込む
        'パラメタ    ：strEvent イベント
        'リターン    ：
        '--------------------------------------------------------------------------------

        If My.Settings.LOGSAVE = 0 Then
            Exit Sub
        End If

        ' Any error, including a writer that was never created, is ignored so that logging cannot
        ' stop playback.
        On Error Resume Next

        sw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & vbTab & strEvent)

    End Sub

    ''' <summary>
    ''' Writes the end time and closes the writer. It is called both when playback stops and when
    ''' the form closes, and errors from a writer that is already closed or was never created are
    ''' ignored.
    ''' </summary>
    Private Sub CloseLogFile()
        '--------------------------------------------------------------------------------
        'オブジェクト: ログファイルをクローズする
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        If My.Settings.LOGSAVE = 0 Then
            Exit Sub
        End If

        On Error Resume Next

        sw.WriteLine("==========================================================")
        sw.WriteLine(Format(Now, "yyyy/MM/dd") & " " & Format(Now, "HH:mm:ss") & "に終了")
        sw.WriteLine("==========================================================")
        sw.Close()

    End Sub

    ''' <summary>
    ''' Runs after a cell edit. It records the row for RowValidating, warns about a zero time, and
    ''' keeps the Scroll and ScrollSpeed columns consistent. For example, setting Scroll to "しない"
    ''' sets the speed to "N/A", and choosing any speed other than "N/A" sets Scroll to "する".
    ''' </summary>
    Private Sub dgvProgram_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.CellEndEdit
        '--------------------------------------------------------------------------------
        'オブジェクト: データグリッドのセルの編集の終わりに発生
        'パラメタ    ：
        'リターン    ：
        '--------------------------------------------------------------------------------

        rowChanged = Me.dgvProgram.Rows(e.RowIndex)

        ' Column 2 is Time, column 3 is Scroll and column 4 is ScrollSpeed, the same order that
        ' LoadConfiguration and SaveConfiguration use.
        If e.ColumnIndex = 2 Then
            '時間のセルを編集したあと、時間にゼロが設定されていたらワーニング
            If Me.dgvProgram.Item(2, Me.dgvProgram.CurrentCell.RowIndex).Value = "0" Then
                ' The warning only informs the user. Zero remains a valid time, and PlayBrowser
                ' then leaves the timer off.
                MessageBox.Show("時間を0（ゼロ）に設定すると、スクロール「する」場合は画面の終わりまでスクロールした時点で次のプログラムに遷移します。" & vbCrLf & _
                "スクロール「しない」場合は同じ画面を表示し続けます。", _
                             My.Application.Info.Title, _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Information, _
                             MessageBoxDefaultButton.Button1)
            End If
        ElseIf e.ColumnIndex = 3 Then
            'スクロールのセルを編集したあと、
            'スクロール「しない」の場合はスクロールスピードを「N/A」に設定
            'スクロール「する」の場合はスクロールスピードを「3」に設定
            If Me.dgvProgram.Item(3, Me.dgvProgram.CurrentCell.RowIndex).Value = "しない" Then
                ' A non-scrolling row stores "N/A", which the start handler maps back to speed 3
                ' before the table lookup.
                Me.dgvProgram.Item(4, Me.dgvProgram.CurrentCell.RowIndex).Value = "N/A"
            Else
                Me.dgvProgram.Item(4, Me.dgvProgram.CurrentCell.RowIndex).Value = "3"
            End If
        ElseIf e.ColumnIndex = 4 Then
            'スクロールスピードのセルを編集したあと、「N/A」の場合はスクロールを「しない」、それ以外は「する」に設定
            If Me.dgvProgram.Item(4, Me.dgvProgram.CurrentCell.RowIndex).Value = "N/A" Then
                ' Any speed other than "N/A" means the row scrolls, so Scroll is set to match and
                ' cannot contradict the speed.
                Me.dgvProgram.Item(3, Me.dgvProgram.CurrentCell.RowIndex).Value = "しない"
            Else
                Me.dgvProgram.Item(3, Me.dgvProgram.CurrentCell.RowIndex).Value = "する"
            End If
        End If

    End Sub

    Private Sub dgvProgram_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvProgram.CellValidating

        ' The local variable is the grid that raised the event, and it hides the form's field of
        ' the same name inside this handler.
        Dim dgvProgram As DataGridView
        dgvProgram = DirectCast(sender, DataGridView)

        ' The new row is left to RowValidating, which checks every cell once the row is committed.
        'Mono のデータグリッドでは入力中の新規行はまだ新規行のままのため、入力された値はここで検証する
        If e.RowIndex = dgvProgram.NewRowIndex AndAlso Not dgvProgram.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        'Mono のデータグリッドは IsCurrentCellDirty を立てないため、元の値と異なる値も変更として扱う
        If Not dgvProgram.IsCurrentCellDirty AndAlso Convert.ToString(e.FormattedValue) = Convert.ToString(dgvProgram(e.ColumnIndex, e.RowIndex).FormattedValue) Then
            '変更処理がなければ戻って次の処理へ
            Exit Sub
        End If

        ' Only the Time column, colTime, is checked: an empty value, a non-numeric value, and a
        ' value below 0 or above 2147483.647 are refused. That upper bound is Integer.MaxValue
        ' milliseconds expressed in seconds, matching the conversion of seconds to milliseconds in
        ' PlayBrowser. Setting e.Cancel keeps the cell in edit mode.
        If dgvProgram.Columns(e.ColumnIndex).Name = "colTime" AndAlso e.FormattedValue.ToString() = "" Then
            '時間のセルの値がデータなしのときエラーメッセージ
            dgvProgram.Rows(e.RowIndex).ErrorText = "値が入力されていません。"
            MessageBox.Show("時間（秒）の値を入力してください！", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            e.Cancel = True
        ElseIf dgvProgram.Columns(e.ColumnIndex).Name = "colTime" AndAlso Not IsNumeric(e.FormattedValue) Then
            '時間のセルの値が数値以外の時はエラーメッセージ
            dgvProgram.Rows(e.RowIndex).ErrorText = "値が正しくありません。"
            MessageBox.Show("時間（秒）の値が不正です！", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            e.Cancel = True
        ElseIf (dgvProgram.Columns(e.ColumnIndex).Name = "colTime" AndAlso e.FormattedValue > 2147483.647) Or _
                (dgvProgram.Columns(e.ColumnIndex).Name = "colTime" AndAlso e.FormattedValue < 0) Then
            '時間のセルの値が規定範囲以外の時はエラーメッセージ
            dgvProgram.Rows(e.RowIndex).ErrorText = "値が正しくありません。"
            MessageBox.Show("時間（秒）の値が不正です！", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            e.Cancel = True
        End If

    End Sub

    Private Sub dgvProgram_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.CellValidated

        Dim dgvProgram As DataGridView
        dgvProgram = DirectCast(sender, DataGridView)

        ' Clear the row error in case the user presses ESC   
        dgvProgram.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    ''' <summary>
    ''' Refuses to leave a row while any of its cells is empty. A new row is always checked. An
    ''' existing row is checked only if the grid reports it dirty or CellEndEdit recorded it in
    ''' rowChanged. RowLeave also calls this with its own event arguments.
    ''' </summary>
    Private Sub dgvProgram_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvProgram.RowValidating

        Dim dgvProgram As DataGridView

        dgvProgram = DirectCast(sender, DataGridView)

        ' A row with all seven cells filled passes. A single empty cell sets e.Cancel, and the
        ' loop continues over the remaining cells without changing the outcome.
        If dgvProgram.CurrentRow.IsNewRow Then

            Dim cell As DataGridViewCell
            For Each cell In dgvProgram.Rows(e.RowIndex).Cells
                If cell.Value Is Nothing OrElse cell.Value.ToString = "" Then
                    dgvProgram.Rows(e.RowIndex).ErrorText = "すべてのセルに値を入力してください。"
                    e.Cancel = True
                End If
            Next cell
        ElseIf e.RowIndex <> dgvProgram.NewRowIndex Then
            ' rowChanged covers the Mono grid, which does not set IsCurrentRowDirty, so a row
            ' edited earlier is checked again until another edit replaces rowChanged.
            If Not dgvProgram.IsCurrentRowDirty AndAlso dgvProgram.CurrentRow IsNot rowChanged Then
                '変更処理がなければ戻って次の処理へ
                Exit Sub
            Else
                Dim cell As DataGridViewCell
                For Each cell In dgvProgram.Rows(e.RowIndex).Cells
                    If cell.Value Is Nothing OrElse cell.Value.ToString = "" Then
                        dgvProgram.Rows(e.RowIndex).ErrorText = _
                            "すべてのセルに値を入力してください。"
                        e.Cancel = True
                    End If
                Next cell
            End If
        End If

    End Sub

    Private Sub dgvProgram_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.RowLeave
        'Mono のデータグリッドは RowValidating を発生させないため、行を離れるときに同じ検証をして、拒否した行に戻る
        '（新規行は値を読めず、触れずに離れれば捨てられるため検証しない）
        Dim args As New DataGridViewCellCancelEventArgs(e.ColumnIndex, e.RowIndex)

        ' The new row is skipped because its values cannot be read here, and a new row left
        ' untouched is discarded by the grid.
        If e.RowIndex <> Me.dgvProgram.NewRowIndex Then
            Call dgvProgram_RowValidating(sender, args)
        End If
        If args.Cancel Then
            '取消しで読み込み直したなどで行がなくなっていれば戻らない
            Dim rowRefused As DataGridViewRow = Me.dgvProgram.Rows(e.RowIndex)
            ' Moving the current cell inside RowLeave would conflict with the row change that is
            ' under way, so it is queued with BeginInvoke and runs after the grid has finished
            ' changing rows. The DataGridView check skips rows removed in the meantime.
            Me.BeginInvoke(New MethodInvoker(Sub() If Not rowRefused.DataGridView Is Nothing Then Me.dgvProgram.CurrentCell = rowRefused.Cells(e.ColumnIndex)))
        End If

    End Sub

    Private Sub dgvProgram_RowValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.RowValidated

        Dim dgvProgram As DataGridView
        dgvProgram = DirectCast(sender, DataGridView)

        ' Clear the row error in case the user presses ESC.   
        dgvProgram.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    ''' <summary>
    ''' Entering an empty new row fills it with the same defaults as DefaultValuesNeeded. Checking
    ''' that cell 0 is empty keeps this from overwriting values already typed.
    ''' </summary>
    Private Sub dgvProgram_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.RowEnter
        'Mono のデータグリッドは DefaultValuesNeeded を発生させないため、空の新規行に入ったときに既定値を設定する
        If e.RowIndex = Me.dgvProgram.NewRowIndex AndAlso Me.dgvProgram(0, e.RowIndex).Value Is Nothing Then
            Call dgvProgram_DefaultValuesNeeded(sender, New DataGridViewRowEventArgs(Me.dgvProgram.Rows(e.RowIndex)))
        End If
    End Sub

    ''' <summary>
    ''' Only the new row is handled, and only while it is current and the grid supplied no value, so
    ''' other cells keep their normal formatting.
    ''' </summary>
    Private Sub dgvProgram_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvProgram.CellFormatting
        'Mono のデータグリッドは新規行のセルの値を返さないため、新規行にいる間は行の写しから設定済みの既定値を表示する
        If e.RowIndex = Me.dgvProgram.NewRowIndex AndAlso e.RowIndex = Me.dgvProgram.CurrentCellAddress.Y AndAlso e.Value Is Nothing Then
            ' The value is read from a clone of the row, and that copy holds the defaults set on
            ' entry. The row itself is not changed.
            e.Value = CType(Me.dgvProgram.Rows(e.RowIndex).Clone(), DataGridViewRow).Cells(e.ColumnIndex).Value
        End If
    End Sub

    ''' <summary>
    ''' Default values for a new row: a placeholder title and URL, 60 seconds, no scrolling with
    ''' speed "N/A", fade in and fade out. The Scroll and speed pair is already consistent, as
    ''' CellEndEdit requires.
    ''' </summary>
    Private Sub dgvProgram_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvProgram.DefaultValuesNeeded
        e.Row.Cells(0).Value = "タイトル"
        e.Row.Cells(1).Value = "http://"
        ' 60 is stored as an Integer, not a string. SaveConfiguration converts it to text, and
        ' CellEndEdit compares it with "0" through VB conversion.
        e.Row.Cells(2).Value = 60
        e.Row.Cells(3).Value = "しない"
        e.Row.Cells(4).Value = "N/A"
        e.Row.Cells(5).Value = "フェードイン"
        e.Row.Cells(6).Value = "フェードアウト"

    End Sub

    Private Sub dgvProgram_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.CellContentClick

    End Sub

    Private Sub dgvProgram_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvProgram.SelectionChanged

    End Sub

    Private Sub dgvProgram_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProgram.CellValueChanged

    End Sub

    ''' <summary>
    ''' Shows the cursor whenever the pointer enters the main form. Each call raises the display
    ''' count that Cursor.Hide lowers.
    ''' </summary>
    Private Sub frmMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Cursor.Show()
    End Sub

End Class
