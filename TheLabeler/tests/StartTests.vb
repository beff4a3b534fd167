Imports System.IO
Imports Microsoft.Win32

Public Class StartTests

    ''' <summary>
    ''' Labeler.Main as the program starts: log4net from TheLabeler.Exe.Config, the Labels folder,
    ''' the splash closed once the main window has loaded.
    ''' </summary>
    <Fact>
    Public Sub MainShowsTheMainWindowAfterTheSplash()
        ' Both flags start at the value that fails their assert, so the test fails if the tick
        ' never reaches a loaded main window.
        Dim bShown As Boolean = False
        Dim bSplashOpen As Boolean = True
        Dim tmr As New Timer With {.Interval = 100}
        ' Every 100 ms, inside the message loop that Main runs, this waits until the main form
        ' exists, has loaded and the loop is running. It then stops itself, records the form's
        ' visibility and whether any fSplash is still open, and closes the form.
        AddHandler tmr.Tick, Sub()
                                 Dim f As fMain = Labeler.MainForm
                                 If f Is Nothing OrElse Not f.bIsLoaded OrElse Not Application.MessageLoop Then Exit Sub
                                 tmr.Stop()
                                 bShown = f.Visible
                                 bSplashOpen = Application.OpenForms.OfType(Of fSplash)().Any()
                                 f.Close()
                             End Sub
        tmr.Start()
        Labeler.Main()
        ' These asserts run only after Labeler.Main has returned.
        Assert.True(bShown)
        Assert.False(bSplashOpen)
        Assert.True(File.Exists("TheLabeler.log"))
        Assert.True(Directory.Exists(Application.StartupPath & "/Labels"))
    End Sub

    ''' <summary>
    ''' Help's User Guide (its path read from the registry at start) and the registration link go
    ''' to the desktop, which a stand-in xdg-open first on PATH records.
    ''' </summary>
    <Fact>
    Public Sub HelpHandsTheUserGuideAndTheRegistrationSiteToTheDesktop()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "labeler-desktop")
        Directory.CreateDirectory(dir)
        Dim opened As String = Path.Combine(dir, "opened.txt")
        ' Deleting the record first keeps lines from an earlier run out of the comparison.
        File.Delete(opened)
        ' This script appends its first argument as one line to opened.txt. chmod makes it
        ' executable, and putting dir first on PATH makes it the xdg-open that is found.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & opened & "'" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x " & Path.Combine(dir, "xdg-open")) With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\DorneNix\TheLabeler\UserGuide")
        Dim guide As String = Path.Combine(dir, "UserGuide.pdf")
        File.WriteAllText(guide, "%PDF-1.4")
        key.SetValue("Path", guide)
        key.Close()

        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim f As fMain = Labeler.MainForm
                                 If f Is Nothing OrElse Not f.bIsLoaded OrElse Not Application.MessageLoop Then Exit Sub
                                 tmr.Stop()
                                 f.ProcessTool("UserGuide")
                                 ' This is armed before ProcessTool("Register") shows fLinks
                                 ' modally. It invokes the protected OnLinkClicked on lnkUSA's
                                 ' first link and then clicks OK.
                                 WhenShown(Of fLinks)(Sub(dlg)
                                                          Call GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                              .Invoke(dlg.lnkUSA, New Object() {New LinkLabelLinkClickedEventArgs(dlg.lnkUSA.Links(0))})
                                                          dlg.btnOK.PerformClick()
                                                      End Sub)
                                 f.ProcessTool("Register")
                                 f.Close()
                             End Sub
        tmr.Start()
        Labeler.Main()
        ' The key is removed once Main returns, so later tests do not read this guide path.
        Registry.CurrentUser.DeleteSubKeyTree("Software\DorneNix\TheLabeler\UserGuide")

        Dim lines() As String = {}
        ' The opens may finish after Main returns, so this rereads the file up to 50 times, 100 ms
        ' apart (about 5 s), until two lines are there.
        For i As Integer = 1 To 50
            If File.Exists(opened) Then lines = File.ReadAllLines(opened)
            If lines.Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The order matters: the guide from UserGuide comes first, then the link from Register.
        Assert.Equal(New String() {guide, _
                                   "http://www.registration-site.example/us/index.php?main_page=login"}, lines)
    End Sub

End Class
