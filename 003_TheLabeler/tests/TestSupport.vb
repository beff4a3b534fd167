Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins a test's main window to the program as Labeler.Main does, and answers the modal dialogs
''' that the program opens.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' A shown fMain that Labeler.MainForm returns, as after Labeler.Main has started.
    ''' </summary>
    Public Function StartMain() As fMain
        Dim f As New fMain
        Dim app As New Labeler
        GetType(Labeler).GetField("mMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(app, f)
        GetType(Labeler).GetField("mApplication", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, app)
        f.WindowState = FormWindowState.Normal
        f.Size = New Size(1100, 850)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs answer on the dialog of type T as soon as the call that follows shows it.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                 If dlg Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 tmr.Dispose()
                                 answer(dlg)
                             End Sub
        tmr.Start()
    End Sub

End Module
