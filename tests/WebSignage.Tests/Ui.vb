Imports System.Net
Imports System.Xml.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the modal dialogs that the program opens while a test drives it: each new top modal
''' form is noted in Shown (its type name, or a message box's text, copied with Ctrl+C as a user
''' can) and handed to the next step.
''' With no step left it is closed. Idle runs while no dialog is open, until it returns True.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Public Idle As Func(Of Boolean)
    Private ReadOnly steps As Queue(Of Action(Of Form))
    Private WithEvents tmrWatch As New Timer With {.Interval = 100}
    Private frmLast As Form
    Private dtmCopied As Date?      'when Ctrl+C was pressed on the message box in front

    Public Sub New(ParamArray steps() As Action(Of Form))
        Me.steps = New Queue(Of Action(Of Form))(steps)
        tmrWatch.Start()
    End Sub

    Private Sub tmrWatch_Tick(sender As Object, e As EventArgs) Handles tmrWatch.Tick
        Dim frmTop As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If frmTop Is Nothing Then
            frmLast = Nothing
            If Idle IsNot Nothing AndAlso Idle() Then Idle = Nothing
        ElseIf frmTop IsNot frmLast AndAlso frmTop.GetType().Assembly IsNot GetType(frmMain).Assembly Then
            ' A message box: Ctrl+C copies it, and a later tick finds the text on the clipboard.
            frmLast = frmTop
            dtmCopied = Now
            Clipboard.Clear()
            Diagnostics.Process.Start("xdotool", "key ctrl+c").WaitForExit()
        ElseIf frmTop IsNot frmLast OrElse (dtmCopied.HasValue AndAlso (Clipboard.ContainsText() OrElse Now > dtmCopied.Value.AddSeconds(10))) Then
            frmLast = frmTop
            ' The copy holds the caption and then the text, each between dashed lines; Nothing if none came.
            Shown.Add(If(dtmCopied.HasValue, Clipboard.GetText().Split({"---------------------------"}, StringSplitOptions.None).ElementAtOrDefault(2)?.Trim(), frmTop.GetType().Name))
            dtmCopied = Nothing
            ' The step runs after this tick, so that a dialog it opens is seen by the next ones.
            Dim stepNext As Action(Of Form) = If(steps.Count > 0, steps.Dequeue(), Sub(f) f.Close())
            frmTop.BeginInvoke(stepNext, frmTop)
        End If
    End Sub

    Public Shared Function Answer(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Public Shared ReadOnly CancelRegistration As Action(Of Form) = Sub(f) DirectCast(f, frmRegistration).btnCancel.PerformClick()

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrWatch.Dispose()
    End Sub
End Class

''' <summary>
''' Each test starts as on a new install, with no saved settings, and writes the Program.xml that
''' frmMain reads from the test host's folder; the file is removed afterwards.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Friend ReadOnly Settings As Global.WebSignage.My.MySettings = Global.WebSignage.My.MySettings.Default
    Protected ReadOnly ProgramFile As String = Path.Combine(Application.StartupPath, "Program.xml")
    Protected ReadOnly TempFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly forms As New List(Of Form)

    ''' <summary>Mono keeps user settings under XDG_DATA_HOME; the tests keep theirs in a folder of their own.</summary>
    Private Shared ReadOnly SettingsFolder As String = Path.Combine(Path.GetTempPath(), "WebSignage.Tests.settings")

    Shared Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", SettingsFolder)
    End Sub

    Protected Sub New()
        ' As on a new install: nothing saved, every setting at its default.
        If Directory.Exists(SettingsFolder) Then Directory.Delete(SettingsFolder, True)
        Settings.Reload()
        Directory.CreateDirectory(TempFolder)
    End Sub

    ''' <summary>Rows of Title, Url, Time, Scroll, ScrollSpeed, EffectStart, EffectEnd.</summary>
    Protected Sub WriteProgram(ParamArray rows()() As String)
        Dim x = <WebSignage><%= From r In rows Select
                                <Program Title=<%= r(0) %>>
                                    <Url><%= r(1) %></Url><Time><%= r(2) %></Time><Scroll><%= r(3) %></Scroll>
                                    <ScrollSpeed><%= r(4) %></ScrollSpeed><EffectStart><%= r(5) %></EffectStart><EffectEnd><%= r(6) %></EffectEnd>
                                </Program> %></WebSignage>
        x.Save(ProgramFile)
    End Sub

    ''' <summary>Shows frmMain as the program does, cancelling the registration dialog first.</summary>
    Friend Function OpenMain(d As Dialogs) As frmMain
        Dim frm As New frmMain
        forms.Add(frm)
        frm.Show()
        Assert.Equal("frmRegistration", d.Shown.First())
        Return frm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        forms.ForEach(Sub(f) f.Dispose())
        File.Delete(ProgramFile)
        Directory.Delete(TempFolder, True)
    End Sub
End Class

''' <summary>Serves small HTML pages on 127.0.0.1 and notes the paths asked for, in order.</summary>
Friend Class PageServer
    Implements IDisposable

    Public ReadOnly Requests As New List(Of String)
    Public ReadOnly Url As String = "http://127.0.0.1:" & FreePort() & "/"
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        listener.Prefixes.Add(Url)
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    ''' <summary>A port with nothing listening on it.</summary>
    Public Shared Function FreePort() As Integer
        Dim tcp As New Sockets.TcpListener(IPAddress.Loopback, 0)
        tcp.Start()
        FreePort = DirectCast(tcp.LocalEndpoint, IPEndPoint).Port
        tcp.Stop()
    End Function

    Private Sub Serve(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = listener.EndGetContext(ar)
        Catch ex As Exception
            Exit Sub    'stopped
        End Try
        listener.BeginGetContext(AddressOf Serve, Nothing)
        SyncLock Requests
            Requests.Add(ctx.Request.Url.AbsolutePath)
        End SyncLock
        Dim body = Text.Encoding.UTF8.GetBytes("<html><body><p>" & ctx.Request.Url.AbsolutePath & "</p></body></html>")
        ctx.Response.ContentType = "text/html; charset=utf-8"
        ctx.Response.OutputStream.Write(body, 0, body.Length)
        ctx.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
