Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Joins a test's main window to the program as Labeler.Main does, answers the modal dialogs that
''' the program opens, and works the mouse on a control.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' A shown fMain that Labeler.MainForm returns, as after Labeler.Main has started.
    ''' </summary>
    Public Function StartMain() As fMain
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo("TheLabeler.Exe.Config"))
        ' Labeler.Main makes the Labels folder before it shows the main window.
        IO.Directory.CreateDirectory(Application.StartupPath & "\Labels")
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
    ''' Runs answer on the modal dialog of type T (Form: any, such as a message box) as soon as the
    ''' call that follows shows it.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) d.Modal)
                                 If dlg Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 tmr.Dispose()
                                 answer(dlg)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' File > New with fTemplateCreate answered: a sheet of across x down labels of the given size
    ''' in inches and shape (0 rectangle, 1 rounded, 2 ellipse). Returns the new active label.
    ''' </summary>
    Public Function NewLabel(ByVal f As fMain, Optional ByVal across As Integer = 2, Optional ByVal down As Integer = 5, _
                             Optional ByVal width As Single = 3.5, Optional ByVal height As Single = 2, _
                             Optional ByVal shape As Integer = 0) As fLabel
        WhenShown(Of fTemplateCreate)(Sub(dlg)
                                          dlg.nedNumLabelsHor.Text = across.ToString
                                          dlg.nedNumLabelsVer.Text = down.ToString
                                          dlg.nedSizeHor.Text = width.ToString
                                          dlg.nedSizeVer.Text = height.ToString
                                          dlg.cboShape.SelectedIndex = shape
                                          dlg.btnOK.PerformClick()
                                      End Sub)
        f.ProcessTool("New")
        Application.DoEvents()
        Return CType(f.ActiveMdiChild, fLabel)
    End Function

    ''' <summary>
    ''' Raises a mouse event on a control as the user's mouse does (OnMouseDown, OnMouseMove,
    ''' OnMouseUp, OnMouseDoubleClick), at client coordinates.
    ''' </summary>
    Public Sub Mouse(ByVal c As Control, ByVal sEvent As String, ByVal x As Integer, ByVal y As Integer, _
                     Optional ByVal button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod(sEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, _
            New Object() {New MouseEventArgs(button, 1, x, y, 0)})
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    Public Sub Drag(ByVal c As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Mouse(c, "OnMouseDown", x1, y1)
        Mouse(c, "OnMouseMove", (x1 + x2) \ 2, (y1 + y2) \ 2)
        Mouse(c, "OnMouseMove", x2, y2)
        Mouse(c, "OnMouseUp", x2, y2)
    End Sub

    ''' <summary>
    ''' Types text into a control as the keyboard does: a key press per character.
    ''' </summary>
    Public Sub TypeText(ByVal c As Control, ByVal text As String)
        For Each ch As Char In text
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, _
                New Object() {New KeyPressEventArgs(ch)})
        Next
    End Sub

    ''' <summary>
    ''' Types over the text in a combo box's edit box (Mono keeps it in textbox_ctrl) as the keyboard
    ''' does once the box has the focus: a key press, then the character in place of the selection.
    ''' </summary>
    Public Sub TypeOver(ByVal cbo As ComboBox, ByVal text As String)
        cbo.Focus()
        Dim tb As TextBox = GetType(ComboBox).GetField("textbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cbo)
        tb.SelectAll()
        For Each ch As Char In text
            TypeText(tb, ch)
            tb.SelectedText = ch
        Next
    End Sub

    Public Sub PressKey(ByVal c As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, _
            New Object() {New KeyEventArgs(key)})
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

End Module
