' Stand-in web engine, not a renderer: Mono's WebBrowser control has no engine on Debian.
' With MONO_BROWSER_ENGINE=webkit, Mono.WebBrowser loads this assembly (mono-webkit) and creates
' Mono.WebKit.WebBrowser as its IWebBrowser. This stand-in fetches each page over HTTP and raises
' the load events when the fetch succeeded, so that DocumentCompleted, Document, Window.ScrollTo
' and Body.ScrollIntoView work. It draws nothing.
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports Mono.WebBrowser

''' <summary>
''' A Visual Basic class cannot implement IWebBrowser (BC31084), so creating this class hands out
''' the transparent proxy of an Engine, which answers every interface of the engine by name.
''' </summary>
<Engine.EngineAttribute()> _
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

Public Class Engine
    Inherits RealProxy
    Implements Runtime.Remoting.IRemotingTypeInfo

    Dim dicHandler As New Dictionary(Of String, [Delegate])  'エンジンのイベントハンドラ
    Dim wcPage As Net.WebClient                             '読み込み中のページ

    <AttributeUsage(AttributeTargets.Class)> _
    Public Class EngineAttribute
        Inherits ProxyAttribute
        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Engine(serverType).GetTransparentProxy()
        End Function
    End Class

    Public Sub New(ByVal serverType As Type)
        MyBase.New(serverType)
    End Sub

    Public Property TypeName As String Implements Runtime.Remoting.IRemotingTypeInfo.TypeName

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements Runtime.Remoting.IRemotingTypeInfo.CanCastTo
        ' IWebBrowser, INavigation, IDocument, IWindow and IElement are all this proxy.
        Return True
    End Function

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim mcm As IMethodCallMessage
        Dim typReturn As Type
        Dim objReturn As Object = Nothing
        Dim strEvent As String

        If TypeOf msg Is IConstructionCallMessage Then
            Return EnterpriseServicesHelper.CreateConstructionReturnMessage(DirectCast(msg, IConstructionCallMessage), GetTransparentProxy())
        End If

        mcm = DirectCast(msg, IMethodCallMessage)
        typReturn = DirectCast(mcm.MethodBase, MethodInfo).ReturnType
        If mcm.MethodName = "Load" Then
            ' The control subscribes to the engine's events only when Load succeeds.
            objReturn = True
        ElseIf mcm.MethodName = "Go" AndAlso TypeOf mcm.GetArg(0) Is String Then
            Call Navigate(CStr(mcm.GetArg(0)))
        ElseIf mcm.MethodName = "Stop" Or mcm.MethodName = "Shutdown" Then
            If wcPage IsNot Nothing Then wcPage.CancelAsync()
        ElseIf mcm.MethodName.StartsWith("add_") Then
            strEvent = mcm.MethodName.Substring(4)
            dicHandler(strEvent) = [Delegate].Combine(GetHandler(strEvent), DirectCast(mcm.GetArg(0), [Delegate]))
        ElseIf mcm.MethodName.StartsWith("remove_") Then
            strEvent = mcm.MethodName.Substring(7)
            dicHandler(strEvent) = [Delegate].Remove(GetHandler(strEvent), DirectCast(mcm.GetArg(0), [Delegate]))
        ElseIf typReturn.IsInterface Then
            ' Document, Window, Body, Navigation: the same proxy again.
            objReturn = GetTransparentProxy()
        ElseIf typReturn.IsValueType AndAlso typReturn IsNot GetType(Void) Then
            objReturn = Activator.CreateInstance(typReturn)
        End If

        Return New ReturnMessage(objReturn, Nothing, 0, mcm.LogicalCallContext, mcm)
    End Function

    Private Function GetHandler(ByVal strEvent As String) As [Delegate]
        Dim dlg As [Delegate] = Nothing
        dicHandler.TryGetValue(strEvent, dlg)
        Return dlg
    End Function

    Private Sub RaiseEngineEvent(ByVal strEvent As String, ByVal e As EventArgs)
        Dim dlg As [Delegate] = GetHandler(strEvent)
        If dlg IsNot Nothing Then dlg.DynamicInvoke(GetTransparentProxy(), e)
    End Sub

    Private Sub Navigate(ByVal strUrl As String)
        '--------------------------------------------------------------------------------
        'オブジェクト: ページを読み込み、成功したら読み込み完了のイベントを発生させる
        '              完了は呼び出し元（UI スレッド）で通知される
        '--------------------------------------------------------------------------------
        If wcPage IsNot Nothing Then wcPage.CancelAsync()
        RaiseEngineEvent("LoadStarted", New LoadStartedEventArgs(strUrl, ""))

        wcPage = New Net.WebClient()
        AddHandler wcPage.DownloadStringCompleted, _
            Sub(sender As Object, e As Net.DownloadStringCompletedEventArgs)
                If e.Cancelled OrElse e.Error IsNot Nothing Then Exit Sub
                RaiseEngineEvent("LoadCommited", New LoadCommitedEventArgs(strUrl))
                RaiseEngineEvent("LoadFinished", New LoadFinishedEventArgs(strUrl))
            End Sub
        wcPage.DownloadStringAsync(New Uri(strUrl))
    End Sub
End Class
