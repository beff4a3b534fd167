Imports System.IO

Public Class StartTests

    ''' <summary>
    ''' Labeler.Main as the program starts: log4net from TheLabeler.Exe.Config, the Labels folder,
    ''' the splash closed once the main window has loaded.
    ''' </summary>
    <Fact>
    Public Sub MainShowsTheMainWindowAfterTheSplash()
        Dim bShown As Boolean = False
        Dim bSplashOpen As Boolean = True
        Dim tmr As New Timer With {.Interval = 100}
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
        Assert.True(bShown)
        Assert.False(bSplashOpen)
        Assert.True(File.Exists("TheLabeler.log"))
        Assert.True(Directory.Exists(Application.StartupPath & "/Labels"))
    End Sub

End Class
