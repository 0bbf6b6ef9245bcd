''' <summary>The registration check, its dialog and the version dialog that shows the registration.</summary>
Public Class RegistrationTests
    Inherits UiTest

    <Fact>
    Public Sub CheckRegistrationRefusesBlankAndWrongInputWithoutThrowing()
        Assert.False(basRegistration.CheckRegistration("", ""))
        ' Nothing is refused rather than throwing, because Trim turns it into "".
        Assert.False(basRegistration.CheckRegistration(Nothing, Nothing))
        ' A code of the right length and form is still refused when it does not match the name.
        Assert.False(basRegistration.CheckRegistration("山田太郎", "0123456789ABCDEF0123"))
    End Sub

    <Fact>
    Public Sub RegisterRefusesAWrongOrBlankPairAndKeepsNothing()
        Dim strMessage = "登録名またはパスワードが正しくありません。"
        Dim fill = Function(strName As String, strPassword As String) As Action(Of Form)
                       Return Sub(f)
                                  Dim frm = DirectCast(f, frmRegistration)
                                  frm.txtName.Text = strName
                                  frm.txtPassword.Text = strPassword
                                  frm.btnRegister.PerformClick()
                              End Sub
                   End Function
        ' Module fields outlive each test, so the name is cleared before the check.
        basRegistration.strRegistrationName = ""
        ' Wrong pair and its message, blank pair and its message, then Cancel. A refused pair
        ' leaves the form open, so it is noted again each time.
        Using d As New Dialogs(fill("山田太郎", "0123456789ABCDEF0123"), Dialogs.Answer(DialogResult.OK), fill("", ""), Dialogs.Answer(DialogResult.OK), Dialogs.CancelRegistration)
            Using frm As New frmRegistration
                frm.ShowDialog()
            End Using
            ' The form comes back on top after each message and is noted three times.
            Assert.Equal({"frmRegistration", strMessage, "frmRegistration", strMessage, "frmRegistration"}, d.Shown)
        End Using
        ' Neither refused pair was stored in memory or in the settings.
        Assert.Equal("", basRegistration.strRegistrationName)
        ' The settings were emptied in the constructor and are still empty.
        Assert.Equal("", Settings.REGISTRATIONNAME)
        Assert.Equal("", Settings.REGISTRATIONPASSWORD)
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTitleVersionAndUnregistered()
        Dim strTexts As String() = Nothing
        WriteProgram({"A", "http://127.0.0.1:1/", "1", "しない", "N/A", "なし", "なし"})
        Using d As New Dialogs(Dialogs.CancelRegistration,
                               Sub(f)
                                   Dim frm = DirectCast(f, frmAbout)
                                   strTexts = {frm.lblTitle.Text, frm.lblVersion.Text, frm.lblRegistration.Text}
                                   frm.btnOK.PerformClick()
                               End Sub)
            ' Opens the version dialog from frmMain's Help menu.
            OpenMain(d).HelpVersionToolStripMenuItem.PerformClick()
            Assert.Equal({"frmRegistration", "frmAbout"}, d.Shown)
        End Using
        ' Title and version come from the assembly, and the blank name takes the unregistered
        ' branch.
        Assert.Equal({"WebSignage", "バージョン 1.0.0.0", "登録名：未登録"}, strTexts)
    End Sub
End Class
