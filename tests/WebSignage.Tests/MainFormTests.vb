''' <summary>frmMain's own jobs: start, load, edit, save, cancel, settings, autostart and exit.</summary>
Public Class MainFormTests
    Inherits UiTest

    ''' <summary>
    ''' Columns in grid order: Title, Url, Time, Scroll, ScrollSpeed, EffectStart, EffectEnd. No
    ''' test in this class plays these two rows.
    ''' </summary>
    Private ReadOnly rowNews As String() = {"お知らせ", "http://127.0.0.1:1/news.html", "10", "しない", "N/A", "フェードイン", "フェードアウト"}
    ''' <summary>
    ''' Unlike rowNews, this row scrolls, at speed 5.
    ''' </summary>
    Private ReadOnly rowGuide As String() = {"案内", "http://127.0.0.1:1/guide.html", "0", "する", "5", "なし", "なし"}

    <Fact>
    Public Sub StartOpensMainFormThroughMyApplicationBehindRegistration()
        ' Stays -1 if Idle never sees a visible frmMain, so the row-count assert fails.
        Dim intRows As Integer = -1
        WriteProgram(rowNews, rowGuide)
        ' Steps in order: cancel the registration dialog, then answer Yes to the exit question.
        Using d As New Dialogs(Dialogs.CancelRegistration, Dialogs.Answer(DialogResult.Yes))
            d.Idle = Function()
                         Dim frm = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                         If frm Is Nothing OrElse Not frm.Visible Then Return False
                         intRows = frm.dgvProgram.Rows.Count
                         ' Moves the window so the exit can be seen saving the new position.
                         frm.Location = New Drawing.Point(40, 30)
                         ' Posted rather than called, so the close happens after the timer tick
                         ' returns and the exit question is handled by Dialogs.
                         frm.BeginInvoke(New MethodInvoker(AddressOf frm.Close))
                         Return True
                     End Function
            ' Runs the real startup path with no arguments. It returns only once the main form has
            ' closed.
            Global.WebSignage.My.MyProject.Application.Run(New String() {})
            ' Exactly two dialogs: the registration form at startup and one exit confirmation.
            Assert.Equal({"frmRegistration", "本当に終了しますか？"}, d.Shown)
        End Using
        Assert.Equal(2, intRows)
        ' The exit saves the moved position; the settings left at their defaults come back as they were.
        Settings.Reload()
        Assert.Equal(New Drawing.Point(40, 30), Settings.Pos)
        Assert.Equal({"0", "0", "30", "C:\Temp"}, {Settings.ICONSTART, Settings.AUTOSTART, Settings.HTTPTIMEOUT, Settings.LOGFOLDER})
    End Sub

    <Fact>
    Public Sub LoadFillsTheGridInFileOrder()
        WriteProgram(rowNews, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            ' OpenMain already asserts that the registration form came first.
            Dim frm = OpenMain(d)
            ' Only the registration form appeared, so the file loaded without a message.
            Assert.Equal(1, d.Shown.Count)
            Assert.Equal(2, frm.dgvProgram.Rows.Count)
            ' Grid column i holds field i of the row array, so the file order and the column order
            ' both show here.
            Assert.Equal(rowNews, Enumerable.Range(0, 7).Select(Function(i) CStr(frm.dgvProgram(i, 0).Value)))
            Assert.Equal(rowGuide, Enumerable.Range(0, 7).Select(Function(i) CStr(frm.dgvProgram(i, 1).Value)))
            ' The grid opens read-only. Edits need the Edit button.
            Assert.True(frm.dgvProgram.ReadOnly)
            ' Not playing yet, so Start is on and Stop is off, and the tray menu matches the
            ' buttons.
            Assert.True(frm.btnStart.Enabled And Not frm.btnStop.Enabled)
            Assert.True(frm.StartToolStripContextMenuItem.Enabled And Not frm.StopToolStripContextMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LoadRefusesAFileWithoutProgramsOrAnEntryWithoutUrl()
        ' The path in the message is built from Application.StartupPath with a backslash.
        Dim strMessage = "設定ファイル（" & Application.StartupPath & "\Program.xml）の内容が正しくありません！"
        ' A root with no Program element is one of the refused cases.
        File.WriteAllText(ProgramFile, "<WebSignage></WebSignage>")
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Assert.Equal({"frmRegistration", strMessage}, d.Shown)
            ' Nothing is loaded from an empty file.
            Assert.Equal(0, frm.dgvProgram.Rows.Count)
        End Using

        ' The broken row sits between two good ones.
        WriteProgram(rowNews, {"壊れた行", "", "10", "しない", "N/A", "なし", "なし"}, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Assert.Equal({"frmRegistration", strMessage}, d.Shown)
            ' Loading stops at the row with the empty Url: rowNews is kept and rowGuide after it
            ' is not.
            Assert.Equal(1, frm.dgvProgram.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditRefusesABadTimeAndLinksTheScrollCells()
        WriteProgram(rowNews, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Dim dgv = frm.dgvProgram
            ' Edit makes the grid writable, allows a new row and swaps which buttons are enabled.
            frm.btnEdit.PerformClick()
            Assert.False(dgv.ReadOnly)
            Assert.True(dgv.AllowUserToAddRows And frm.btnSave.Enabled And frm.btnCancel.Enabled And Not frm.btnEdit.Enabled)

            ' Types into the Time cell and clicks the next row; a refused value keeps the cell until Esc.
            For Each strTime In {"abc", "", "-1", "45"}
                ' Four values in turn. Three are refused with a message each; "45" passes.
                TypeInto(dgv, 2, 0, strTime)
                dgv.CurrentCell = dgv(2, 1)
                ' A refused value keeps the cell in edit mode, so it is cancelled before the next
                ' value is typed.
                If dgv.IsCurrentCellInEditMode Then dgv.CancelEdit()
            Next
            ' "abc" and "-1" give the invalid-value message and "" gives the enter-a-value
            ' message. "45" shows nothing.
            Assert.Equal({"frmRegistration", "時間（秒）の値が不正です！", "時間（秒）の値を入力してください！", "時間（秒）の値が不正です！"}, d.Shown)

            ' Turning scrolling on fills the speed cell, here with "3".
            TypeInto(dgv, 3, 0, "する")
            dgv.EndEdit()
            Assert.Equal("3", CStr(dgv(4, 0).Value))
            ' Setting the speed to "N/A" turns scrolling back off: the two cells keep each other
            ' consistent.
            TypeInto(dgv, 4, 0, "N/A")
            dgv.EndEdit()
            Assert.Equal("しない", CStr(dgv(3, 0).Value))
            frm.btnSave.PerformClick()
        End Using
        ' Only the accepted "45" reaches the file.
        Assert.Equal("45", XDocument.Load(ProgramFile).Root.Element("Program").Element("Time").Value)
    End Sub

    <Fact>
    Public Sub TheNewRowShowsTheDefaultsAndSaveAddsItComplete()
        WriteProgram(rowNews)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Dim dgv = frm.dgvProgram
            frm.btnEdit.PerformClick()
            ' Making the new row current shows its default values.
            dgv.CurrentCell = dgv(0, dgv.NewRowIndex)
            ' The defaults as the grid formats them, compared in column order.
            Assert.Equal({"タイトル", "http://", "60", "しない", "N/A", "フェードイン", "フェードアウト"}, dgv.CurrentRow.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))
            ' The Time check holds for a value typed into the new row as well.
            TypeInto(dgv, 2, dgv.NewRowIndex, "abc")
            ' EndEdit returns False while the typed value is refused.
            Assert.False(dgv.EndEdit())
            dgv.CancelEdit()
            Assert.Equal({"frmRegistration", "時間（秒）の値が不正です！"}, d.Shown)
            ' Typing a title commits the new row. Its other cells keep their defaults.
            TypeInto(dgv, 0, dgv.NewRowIndex, "ロビー")
            dgv.EndEdit()
            frm.btnSave.PerformClick()
        End Using
        Dim programs = XDocument.Load(ProgramFile).Root.Elements("Program")
        Assert.Equal({"お知らせ", "ロビー"}, programs.Select(Function(p) p.Attribute("Title").Value))
        ' The defaults are saved as real values, not left blank.
        Assert.Equal({"http://", "60", "しない", "N/A", "フェードイン", "フェードアウト"}, programs(1).Elements().Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub ARowWithAnEmptiedCellIsRefusedAndNeverSaved()
        WriteProgram(rowNews, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Dim dgv = frm.dgvProgram
            frm.btnEdit.PerformClick()
            ' An existing row, left for the next one; then a new row whose first edit empties its URL.
            For Each intRow In {0, dgv.NewRowIndex}
                TypeInto(dgv, 1, intRow, "")
                ' Tries to leave for row 1. For row 0 that is the next row; for the new row (2) it
                ' is the row above.
                dgv.CurrentCell = dgv(1, 1)
                Application.DoEvents()
                ' The move is refused, so the current cell stays on the row with the empty cell.
                Assert.Equal(intRow, dgv.CurrentCell.RowIndex)
                Assert.Equal("すべてのセルに値を入力してください。", dgv.Rows(intRow).ErrorText)
                ' Save is ignored while a row is in error, so the grid stays in edit mode.
                frm.btnSave.PerformClick()
                Assert.False(dgv.ReadOnly)
            Next
        End Using
        ' Neither emptied Url reaches the file. It still holds the two original Urls.
        Assert.Equal({rowNews(1), rowGuide(1)}, XDocument.Load(ProgramFile).Root.Elements("Program").Select(Function(p) p.Element("Url").Value))
    End Sub

    <Fact>
    Public Sub SaveWritesTheLayoutThatLoadReadsAndCancelDropsTheEdits()
        WriteProgram(rowNews, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            frm.btnEdit.PerformClick()
            ' Playing while editing would reach the new row (*) and fail on its empty cells.
            Assert.False(frm.btnStart.Enabled Or frm.StartToolStripContextMenuItem.Enabled)
            ' Assigned directly, without the editing control.
            frm.dgvProgram(0, 1).Value = "フロア案内"
            frm.btnSave.PerformClick()
            ' Save ends edit mode: the grid is read-only again, Edit is on and Save is off.
            Assert.True(frm.dgvProgram.ReadOnly And frm.btnEdit.Enabled And Not frm.btnSave.Enabled)
            Assert.True(frm.btnStart.Enabled And frm.StartToolStripContextMenuItem.Enabled)

            frm.btnEdit.PerformClick()
            frm.dgvProgram(0, 0).Value = "捨てる変更"
            ' Cancel reloads the last saved state. The unsaved title goes and the saved one stays.
            frm.btnCancel.PerformClick()
            Assert.True(frm.btnStart.Enabled And frm.StartToolStripContextMenuItem.Enabled)
            Assert.Equal("お知らせ", CStr(frm.dgvProgram(0, 0).Value))
            Assert.Equal("フロア案内", CStr(frm.dgvProgram(0, 1).Value))
            ' Still two rows: the added row is gone after cancel.
            Assert.Equal(2, frm.dgvProgram.Rows.Count)
            ' Neither save nor cancel showed a message.
            Assert.Equal(1, d.Shown.Count)
        End Using
        Dim x = XDocument.Load(ProgramFile)
        Assert.Equal({"お知らせ", "フロア案内"}, x.Root.Elements("Program").Select(Function(p) p.Attribute("Title").Value))
        ' Only the title of the second program changed. Its other elements are as written.
        Assert.Equal(rowGuide.Skip(1), x.Root.Elements("Program")(1).Elements().Select(Function(e) e.Value))
    End Sub

    <Fact>
    Public Sub SaveAndCancelKeepEveryProgramAfterTheNewRowWasCurrent()
        WriteProgram(rowNews, rowGuide)
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            Dim dgv = frm.dgvProgram
            ' Once ending with Save and once with Cancel. After each, a clean edit and save must
            ' write the same two programs.
            For Each btnEnd In {frm.btnSave, frm.btnCancel}
                frm.btnEdit.PerformClick()
                ' Visiting the new row without typing must not add an empty program.
                dgv.CurrentCell = dgv(0, dgv.NewRowIndex)
                btnEnd.PerformClick()
                frm.btnEdit.PerformClick()
                frm.btnSave.PerformClick()
                Assert.Equal(2, XDocument.Load(ProgramFile).Root.Elements("Program").Count())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SettingsShowsAndSavesTheSettingsAndRefusesANonNumericTimeout()
        Dim strShown As String = Nothing
        ' Set in memory only. The settings form must show this value.
        Settings.HTTPTIMEOUT = "7"
        WriteProgram(rowNews)
        ' Each call builds one step: fill the settings form with the given timeout and press its
        ' Save.
        Dim fillForm = Function(strTimeout As String) As Action(Of Form)
                           Return Sub(f)
                                      Dim frm = DirectCast(f, frmSettings)
                                      ' Keeps only the value from the first time the form was
                                      ' shown.
                                      If strShown Is Nothing Then strShown = frm.txtHttpTimeout.Text
                                      frm.chkAutoStart.Checked = True
                                      frm.chkLogSave.Checked = True
                                      frm.lblLogFolder.Text = TempFolder
                                      frm.txtHttpTimeout.Text = strTimeout
                                      frm.btnSave.PerformClick()
                                  End Sub
                       End Function
        ' The "abc" try is refused and its message answered. The " 15 " try is saved and the
        ' restart notice answered.
        Using d As New Dialogs(Dialogs.CancelRegistration, fillForm("abc"), Dialogs.Answer(DialogResult.OK), fillForm(" 15 "), Dialogs.Answer(DialogResult.OK))
            Dim frm = OpenMain(d)
            frm.btnSetting.PerformClick()
            ' frmSettings is noted twice because it comes back on top after the message box.
            Assert.Equal({"frmRegistration", "frmSettings", "タイムアウトは数字（秒）を指定してください。", "frmSettings", "新しい設定を反映するにはプログラムの再起動が必要です。"}, d.Shown)
        End Using
        Assert.Equal("7", strShown)
        ' Reload proves the values were saved, not just held in memory.
        Settings.Reload()
        ' The surrounding spaces in " 15 " are trimmed before saving.
        Assert.Equal({"1", "1", TempFolder, "15"}, {Settings.AUTOSTART, Settings.LOGSAVE, Settings.LOGFOLDER, Settings.HTTPTIMEOUT})
    End Sub

    <Fact>
    Public Sub AutostartPlaysOnLoad()
        Dim blnPlaying As Boolean
        Using server As New PageServer
            ' With autostart on, loading the form starts playback itself.
            Settings.AUTOSTART = "1"
            WriteProgram({"ページ", server.Url & "a.html", "1", "しない", "N/A", "なし", "なし"})
            Using d As New Dialogs(Dialogs.CancelRegistration)
                Dim frm As frmMain = Nothing
                Dim dtmLimit = Now.AddSeconds(30)
                d.Idle = Function()
                             ' Playback runs inside frm.Show, so OpenMain has not returned yet and
                             ' the form is found here instead.
                             frm = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                             If frm Is Nothing Then Return False
                             If Now > dtmLimit Then frm.intStop = 1     'gives up; the asserts below then fail
                             ' An owned form means a page is on screen. Stop is then clicked once,
                             ' after noting that it was enabled.
                             If frm.OwnedForms.Length > 0 AndAlso frm.intStop = 0 Then
                                 blnPlaying = frm.btnStop.Enabled
                                 frm.btnStop.PerformClick()
                             End If
                             ' Idle ends once playback has taken the stop request.
                             Return frm.intStop = 1
                         End Function
                frm = OpenMain(d)
                ' After Stop, Start is enabled again.
                Assert.True(frm.btnStart.Enabled)
            End Using
            Assert.True(blnPlaying)
            ' The first page asked for is the first row's page.
            Assert.Equal("/a.html", server.Requests.First())
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAndNoKeepsTheWindowAndTrayIconWhileYesClosesBoth()
        WriteProgram(rowNews)
        Using d As New Dialogs(Dialogs.CancelRegistration, Dialogs.Answer(DialogResult.No), Dialogs.Answer(DialogResult.Yes))
            Dim frm = OpenMain(d)
            ' Answered No: the window and the tray icon both stay.
            frm.btnExit.PerformClick()
            Assert.True(frm.Visible And frm.NotifyIcon1.Visible)
            ' The tray menu's Exit asks the same question. This time it is answered Yes.
            frm.ExitToolStripMenuItem.PerformClick()
            ' The tray icon goes before the program ends; Mono would otherwise dispose it after the X connection is gone.
            Assert.False(frm.Visible Or frm.NotifyIcon1.Visible)
            ' One question for each exit attempt, after the registration form.
            Assert.Equal({"frmRegistration", "本当に終了しますか？", "本当に終了しますか？"}, d.Shown)
        End Using
    End Sub

    ''' <summary>Clicks a cell and types a value into it, as F2 and typing do.</summary>
    Private Shared Sub TypeInto(dgv As DataGridView, intColumn As Integer, intRow As Integer, strText As String)
        dgv.CurrentCell = dgv(intColumn, intRow)
        ' BeginEdit(True) selects the whole cell text, so the new text replaces it.
        dgv.BeginEdit(True)
        ' Only the editor holds the text. Checks run when the cell is left or EndEdit is called.
        dgv.EditingControl.Text = strText
    End Sub
End Class
