Imports System.Diagnostics

''' <summary>
''' Start-up tests. RunModal hands each modal window to the handler once, and the handler must close
''' it or the test waits. The launcher test instead drives a separate process through xdotool.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheAboutBoxThenTheUnregisteredMainWindowReady()
        ' The key file is deleted first so that Main starts without one. The asserts below expect
        ' Main to write a key file holding 0 and to report the program as unregistered.
        Dim keyFile As String = IO.Path.Combine(Application.StartupPath, "registeration.key")
        IO.File.Delete(keyFile)
        Dim title As String = Nothing
        Dim ready As Boolean
        ' Two modal forms are expected: the about box, then the main window. Any third form counts
        ' as an unexpected message.
        Dim titles = RunModal(Sub()
                                  ' a new main window, as at a real start, whatever other tests did to theirs
                                  If m.Visible Then m.Hide()
                                  m = New frmMain
                                  modMain.Main()
                                  ' closing disposes it, so the later tests get a new one
                                  m = New frmMain
                              End Sub,
                              Sub(f)
                                  If TypeOf f Is frmAbout Then
                                      Click(f, "picOut_Click")
                                  ElseIf f Is m Then
                                      title = m.Text
                                      ' Ready means no graph is shown, New and Open are usable,
                                      ' Save is not, and Register Now is offered. And evaluates
                                      ' every term without short-circuiting.
                                      ready = Not m.TabControl.Visible And m.MenuFileNew.Enabled And m.MenuFileOpen.Enabled And Not m.MenuFileSave.Enabled And m.MenuHelpRegisterNow.Visible
                                      ' closed as a user does; an unmodified window closes without a message
                                      m.Close()
                                  Else
                                      ' a message that keeps the window open: the test ends and fails on the count
                                      Answer(f, "OK")
                                      m.DialogResult = DialogResult.Cancel
                                  End If
                              End Sub)
        Assert.Equal(2, titles.Count)
        Assert.False(Registered)
        Assert.Equal("0", IO.File.ReadAllText(keyFile).Trim())
        ' The title has two spaces after the program name and ends with the unregistered mark.
        Assert.StartsWith("Interaction!  ", title)
        Assert.EndsWith(" unregistered", title)
        Assert.True(ready)
    End Sub

    <Fact>
    Public Sub MainWindowStaysEnabledAfterACancelledWizardAndTheAboutBox()
        Dim enabled As New List(Of Boolean)
        Dim titles = RunModal(Sub()
                                  If m.Visible Then m.Hide()
                                  m = New frmMain
                                  ' shown as Main shows it after the splash
                                  m.ShowDialog()
                                  m = New frmMain
                              End Sub,
                              Sub(f)
                                  If TypeOf f Is frmAbout Then
                                      Click(f, "picOut_Click")
                                  ElseIf TypeOf f Is frmNewGraphWizard Then
                                      Click(f, "btnCancel_Click")
                                  ElseIf f Is m Then
                                      ' Click runs the handler synchronously. The wizard it opens
                                      ' is modal, so the call returns only after the RunModal
                                      ' timer has seen the wizard and the handler above has
                                      ' cancelled it. The about box on the next call works the
                                      ' same way.
                                      Click(m, "MenuFileNew_Click")
                                      enabled.Add(m.Enabled)
                                      Click(m, "MenuHelpAbout_Click")
                                      enabled.Add(m.Enabled)
                                      m.Close()
                                      ' a window that stays open fails on the list instead of waiting
                                      enabled.Add(Not m.Visible)
                                      m.DialogResult = DialogResult.Cancel
                                  Else
                                      Answer(f, "OK")
                                      m.DialogResult = DialogResult.Cancel
                                  End If
                              End Sub)
        ' There are three titles: the main window, the wizard and the about box, each seen once.
        Assert.Equal(3, titles.Count)
        Assert.Equal({True, True, True}, enabled)
    End Sub

    <Fact>
    Public Sub LauncherEndsInItsOnlineHelpMessage()
        ' Runs the launcher under mono from the folder next to the test assembly. The path is
        ' quoted so spaces in it stay one argument.
        Dim launcher As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(IO.Path.GetDirectoryName(DataPath), "InteractionOnlineHelpLauncher.exe") & """") With {.UseShellExecute = False})
        Try
            Dim window As String = ""
            ' Polls up to 60 times at 500 ms, about 30 seconds, for a window whose name is exactly
            ' Online Help. xdotool prints nothing until that window exists.
            For i As Integer = 1 To 60
                window = Xdotool("search --name ""^Online Help$""").Trim()
                If window <> "" Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.NotEqual("", window)
            ' Return is sent to the first window id found. The launcher must then exit with code 0
            ' within 20 seconds.
            Xdotool("key --window " & window.Split(CChar(vbLf))(0) & " Return")
            Assert.True(launcher.WaitForExit(20000))
            Assert.Equal(0, launcher.ExitCode)
        Finally
            ' A launcher still running after a failed assert is killed so it does not outlive the
            ' test.
            If Not launcher.HasExited Then launcher.Kill()
        End Try
    End Sub

    Private Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to the end before waiting, so a full pipe cannot block xdotool.
        ' The output lists one window id per line.
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function
End Class
