''' <summary>Playback through frmBrowser and the web engine stand-in, its log and the tray menu.</summary>
Public Class PlaybackTests
    Inherits UiTest

    <Fact>
    Public Sub PlayShowsLoadedPagesInOrderSkipsAnUnreachableOneLogsThemAndStops()
        Dim blnTrayDuringPlay As Boolean() = Nothing
        Using server As New PageServer
            ' Logging goes into the test's own folder, so exactly one log file is expected there.
            Settings.LOGSAVE = "1"
            Settings.LOGFOLDER = TempFolder
            ' A 1-second timeout keeps the wait on the unreachable row short.
            Settings.HTTPTIMEOUT = "1"
            ' Row A shows for 1 s. The second row points at a port with no listener. Row B scrolls
            ' and then fades out.
            WriteProgram({"A", server.Url & "a.html", "1", "しない", "N/A", "なし", "なし"},
                         {"不達", "http://127.0.0.1:" & PageServer.FreePort() & "/none.html", "1", "しない", "N/A", "なし", "なし"},
                         {"B", server.Url & "b.html", "0", "する", "10", "なし", "フェードアウト"})
            Using d As New Dialogs(Dialogs.CancelRegistration)
                Dim frm = OpenMain(d)
                Dim mnuTray = frm.NotifyIcon1.ContextMenuStrip
                Dim dtmLimit = Now.AddSeconds(30)
                d.Idle = Function()
                             If Now > dtmLimit Then frm.intStop = 1     'gives up; the asserts below then fail
                             ' Stop once playback has wrapped back to the first row and shows it.
                             If blnTrayDuringPlay Is Nothing AndAlso server.Requests.Count >= 3 AndAlso frm.OwnedForms.Length > 0 Then
                                 ' During playback the tray menu has Start off and Stop on.
                                 blnTrayDuringPlay = {frm.StartToolStripContextMenuItem.Enabled, frm.StopToolStripContextMenuItem.Enabled}
                                 mnuTray.Items("StopToolStripContextMenuItem").PerformClick()
                             End If
                             Return frm.intStop = 1
                         End Function
                ' Playback runs inside this click. It returns only after the Stop from Idle.
                mnuTray.Items("StartToolStripContextMenuItem").PerformClick()

                ' The unreachable row uses another port, so this server sees only A, B and A
                ' again.
                Assert.Equal({"/a.html", "/b.html", "/a.html"}, server.Requests)
                Assert.Equal({False, True}, blnTrayDuringPlay)
                Assert.True(frm.btnStart.Enabled And frm.btnEdit.Enabled And Not frm.btnStop.Enabled)
                Assert.True(frm.StartToolStripContextMenuItem.Enabled And Not frm.StopToolStripContextMenuItem.Enabled)
                ' Stopping closes the page form.
                Assert.Empty(frm.OwnedForms)
                Assert.Equal(1, d.Shown.Count)
            End Using
            ' Read in the system default encoding.
            Dim lines = File.ReadAllLines(Directory.GetFiles(TempFolder).Single(), Text.Encoding.Default)
            Assert.EndsWith("に開始", lines(2))
            Assert.Equal({server.Url & "a.html", server.Url & "b.html", server.Url & "a.html"}, lines.Skip(4).Take(3).Select(Function(l) l.Split(ControlChars.Tab)(1)))
            Assert.EndsWith("に終了", lines(8))
            ' Ten lines in all, with the end line at index 8.
            Assert.Equal(10, lines.Length)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsPlaybackWhenNoPageOpensWithinTheTimeout()
        Dim blnStopClicked As Boolean
        ' A timeout of 0 makes the page wait end at once, so playback keeps moving.
        Settings.HTTPTIMEOUT = "0"
        WriteProgram({"不達", "http://127.0.0.1:" & PageServer.FreePort() & "/none.html", "1", "しない", "N/A", "なし", "なし"})
        Using d As New Dialogs(Dialogs.CancelRegistration)
            Dim frm = OpenMain(d)
            d.Idle = Function()
                         ' Runs on the first tick with no dialog open, which happens only while
                         ' playback is pumping messages.
                         frm.btnStop.PerformClick()
                         blnStopClicked = True
                         Return True
                     End Function
            ' The Stop above comes only while playback pumps messages; else this stops it after 10 s, and the test fails.
            Using tmrLimit As New Threading.Timer(Sub(o) frm.intStop = 1, Nothing, 10000, Threading.Timeout.Infinite)
                frm.btnStart.PerformClick()
            End Using
            ' Confirms that Stop came from Idle and not from the timer.
            Assert.True(blnStopClicked)
            ' After stopping, the buttons are back to the idle state.
            Assert.True(frm.btnStart.Enabled And Not frm.btnStop.Enabled)
        End Using
    End Sub
End Class
