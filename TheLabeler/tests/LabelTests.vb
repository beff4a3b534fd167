Imports System.IO
Imports BTIS.MetaDraw
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' The label jobs as a user does them from the main window: each tool goes through
''' fMain.ProcessTool, the palette or a dialog to the label's Template.
''' </summary>
Public Class LabelTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh main window for each test, since xUnit creates one instance of the class per test
    ''' and disposes it afterwards.
    ''' </summary>
    Private ReadOnly f As fMain = StartMain()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing skips the save prompt that closing a changed label shows.
        For Each child As Form In f.MdiChildren
            child.Dispose()
        Next
        f.Close()
        f.Dispose()
    End Sub

    Private Sub Run(ByVal sKey As String)
        f.ProcessTool(sKey)
        ' RaiseIdle fires Application.Idle at once, so whatever the program does on Idle has run
        ' before the test reads tool states.
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    Private Sub Check(ByVal sKey As String, ByVal bChecked As Boolean)
        ' Checked is set before ProcessTool runs, so the tool acts on the new state:
        ' Check("DisplayGrid", False) leaves no grid and True brings the lines back, as
        ' ViewToolsSwitchGridSnapAndRulers shows.
        CType(f.utmMain.Tools(sKey), StateButtonTool).Checked = bChecked
        Run(sKey)
    End Sub

    Private Sub DrawRectangle(ByVal canvas As MetaDraw, ByVal x As Integer, ByVal y As Integer)
        Run("Rectangle")
        ' The drag spans 100 by 60 client pixels from (x, y), so rectangles at (20, 20) and (60,
        ' 40) overlap between (60, 40) and (120, 80).
        Drag(canvas, x, y, x + 100, y + 60)
    End Sub

    Private Sub AddText(ByVal canvas As MetaDraw, ByVal text As String)
        Run("Text")
        ' Down and up at one point, with no drag, put the text at (200, 150), the spot that later
        ' clicks aim for.
        Mouse(canvas, "OnMouseDown", 200, 150)
        Mouse(canvas, "OnMouseUp", 200, 150)
        TypeText(canvas, text)
        PressKey(canvas, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Walks the label's objects as Template does and makes the one of this type current.
    ''' </summary>
    Private Function Find(ByVal canvas As MetaDraw, ByVal type As ObjectTypes) As Boolean
        ' Starting from the background and moving to its last object, the walk steps back with
        ' mdPrevious until Current falls below mdFirst.
        canvas.Current = ObjHandle.mdBackground
        canvas.ObjMove(ObjMove.mdLast)
        Do Until canvas.Current < ObjHandle.mdFirst
            ' On a match the object stays current, so the caller's reads of Text or ObjTags go to
            ' it; with no match False is returned after the walk.
            If canvas.ObjType = type Then Return True
            canvas.ObjMove(ObjMove.mdPrevious)
        Loop
        Return False
    End Function

    <Fact>
    Public Sub NewLabelSavesTheTemplateAndShowsTheLabelAtItsProportions()
        ' The arguments give 2 across, 5 down and a 4 by 2 template, as the asserts bear out:
        ' TempWidth 4 and a canvas ratio of 4 / 2 = 2.
        Dim fLab As fLabel = NewLabel(f, 2, 5, 4, 2)
        Assert.Equal(4.0!, fLab.MyTemplate.TempWidth)
        Assert.True(File.Exists(Application.StartupPath & "/Templates/Custom/" & fLab.MyTemplate.Filename))
        Dim canvas As MetaDraw = fLab.Template1.Label
        ' The 0.05 margin allows for rounding the canvas to whole pixels.
        Assert.InRange(canvas.Width / canvas.Height, 1.95, 2.05)
        Assert.Equal(canvas.Left, fLab.picTopRuler.Left)
        ' Each ruler lines up with the canvas edge it measures.
        Assert.Equal(canvas.Top, fLab.picLeftRuler.Top)
    End Sub

    <Fact>
    Public Sub RoundedTemplateGetsAnOutlineAndOverflowIsWarned()
        Dim bWarned As Boolean
        WhenShown(Of fTemplateCreate)(Sub(dlg)
                                          dlg.cboShape.SelectedIndex = 1
                                          dlg.UltraButton1.PerformClick()
                                          ' lblError is read right after UltraButton1 and before
                                          ' UltraButton2 and OK, the moment the warning must be
                                          ' visible.
                                          bWarned = dlg.lblError.Visible
                                          dlg.UltraButton2.PerformClick()
                                          dlg.btnOK.PerformClick()
                                      End Sub)
        Run("New")
        Assert.True(bWarned)
        Dim fLab As fLabel = CType(f.ActiveMdiChild, fLabel)
        Assert.Equal(2.0!, fLab.MyTemplate.NumLabelsAcross)
        Dim canvas As MetaDraw = fLab.Template1.Label
        ' Exactly one object is tagged Outline, and the bounds check reads that object, which must
        ' cover the whole picture from (0, 0).
        Assert.Equal(1, canvas.FindObjectTags("*", "Outline"))
        Assert.Equal(New Rectangle(0, 0, canvas.PicXSize, canvas.PicYSize), canvas.ObjGetBounds(CoordType.mdLogical))
        Assert.Equal(fLab.BackColor, canvas.PicBackColor)
    End Sub

    <Fact>
    Public Sub MenuAndPaletteToolsDrawTheirShapes()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        Assert.Equal(ObjectTypes.mdRectangle, canvas.ObjType)
        ' Undo becomes available as soon as the first shape is drawn.
        Assert.True(f.utmMain.Tools("Undo").SharedProps.Enabled)
        f.ToolPicker1.bOval.PerformClick()
        ' The palette button and the menu tool share one state: clicking bOval checks Ellipse.
        Assert.True(CType(f.utmMain.Tools("Ellipse"), StateButtonTool).Checked)
        Drag(canvas, 200, 100, 300, 160)
        Assert.Equal(ObjectTypes.mdEllipse, canvas.ObjType)
        Assert.Equal(2, canvas.ObjCount(ObjHandle.mdBackground))
        ' Drawing ends in Select mode with the Select tool shown.
        Assert.Equal(EditMode.mdSelect, canvas.EditMode)
        Assert.True(CType(f.utmMain.Tools("Select"), StateButtonTool).Checked)
    End Sub

    <Fact>
    Public Sub PaletteHoverShowsItsHintInTheStatusBar()
        NewLabel(f)
        ' OnMouseEnter is protected, so reflection calls it to simulate a hover without a real
        ' pointer.
        GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(f.ToolPicker1.bPointer, New Object() {EventArgs.Empty})
        Assert.StartsWith("Select Tool", f.UltraStatusBar1.Panels("tooltip").Text)
    End Sub

    <Fact>
    Public Sub ToolPropsShowsTheColoursItIsGiven()
        ' Colours are compared by ToArgb because Color equality also compares names, and a
        ' returned colour need not be the named Color.Red.
        Dim props As New ToolProps With {.ObjForeColor = Color.Red, .ObjBackColor = Color.Blue}
        Using host As New Form
            host.Controls.Add(props)
            host.Show()
            Assert.Equal(Color.Red.ToArgb, props.GetForeColor.ToArgb)
            Assert.Equal(Color.Blue.ToArgb, props.GetBackColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub TypedTextEnablesTheTextToolbarWhichFormatsIt()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        ' With no text on the label the text toolbar starts disabled.
        Assert.False(f.utmMain.Tools("Bold").SharedProps.Enabled)
        AddText(canvas, "Hello")
        Assert.Equal(ObjectTypes.mdText, canvas.ObjType)
        Assert.Equal("Hello", canvas.Text)
        Assert.True(f.utmMain.Tools("Bold").SharedProps.Enabled)
        Check("Bold", True)
        Run("AlignCentre")
        Run("AlignBottom")
        TypeOver(f.cboFontSize, "20")
        TypeOver(f.cboFontName, "Courier New")
        ' All five formats apply to the one text, which AddText left current.
        Assert.True(canvas.FontBold)
        Assert.Equal(TextHAlign.mdAlignCentre, canvas.TextHAlign)
        Assert.Equal(TextVAlign.mdAlignBottom, canvas.TextVAlign)
        Assert.Equal(20.0!, canvas.FontSize)
        Assert.Equal("Courier New", canvas.FontName)
        ' Text formats leave a shape alone.
        DrawRectangle(canvas, 20, 200)
        Check("Italic", True)
        Assert.False(canvas.FontItalic)
    End Sub

    <Fact>
    Public Sub ListedFontSizeTypedIntoTheTextToolbarSizesTheText()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        AddText(canvas, "Hello")
        TypeOver(f.cboFontSize, "20")
        Assert.Equal(20.0!, canvas.FontSize)
        ' Selected again, a text at 10.5 keeps its size; the toolbar shows it rounded.
        TypeOver(f.cboFontSize, "10.5")
        ' A click near the bottom-right corner, away from the text, clears the selection; the
        ' click at (230, 185) then picks the text placed at (200, 150) again, which reloads the
        ' toolbar.
        Mouse(canvas, "OnMouseDown", canvas.Width - 5, canvas.Height - 5)
        Mouse(canvas, "OnMouseUp", canvas.Width - 5, canvas.Height - 5)
        Mouse(canvas, "OnMouseDown", 230, 185)
        Mouse(canvas, "OnMouseUp", 230, 185)
        Assert.Equal("10", f.cboFontSize.Text)
        Assert.Equal(10.5!, canvas.FontSize)
    End Sub

    <Fact>
    Public Sub TextFromAnotherProgramPastesAfterAnObjectCopy()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 200)
        ' Copying the rectangle first sets up the case the test names: an object copy before the
        ' outside text arrives.
        Run("Copy")
        ' Ctrl+V appends another program's text to the selected text. xclip stays to serve the
        ' clipboard, answering every format with its text.
        Using p As Process = Process.Start(New ProcessStartInfo("xclip", "-selection clipboard") With {.UseShellExecute = False, .RedirectStandardInput = True})
            ' The text goes in on standard input; closing it ends the input so xclip can take the
            ' clipboard.
            p.StandardInput.Write("hi")
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
        AddText(canvas, "Say ")
        PressKey(canvas, Keys.V Or Keys.Control)
        Assert.Equal("Say hi", canvas.Text)
        ' With no program holding the clipboard, and again with a picture on it, Ctrl+V adds nothing.
        Process.Start("pkill", "-x xclip").WaitForExit()
        PressKey(canvas, Keys.V Or Keys.Control)
        Assert.Equal("Say hi", canvas.Text)
        Dim png As String = Path.Combine(Path.GetTempPath(), "clip.png")
        Call New Bitmap(4, 4).Save(png, Imaging.ImageFormat.Png)
        ' With -t image/png xclip offers the blank 4 by 4 PNG as an image, not as text.
        Process.Start("xclip", "-selection clipboard -t image/png -i " & png).WaitForExit()
        PressKey(canvas, Keys.V Or Keys.Control)
        Assert.Equal("Say hi", canvas.Text)
    End Sub

    <Fact>
    Public Sub EditToolsCopyPasteDeleteUndoRedoAndArrowKeys()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        Dim rc As Rectangle = canvas.ObjGetBounds(CoordType.mdLogical)
        Assert.False(f.utmMain.Tools("Paste").SharedProps.Enabled)
        Run("Copy")
        Assert.True(f.utmMain.Tools("Paste").SharedProps.Enabled)
        Run("Paste")
        Assert.Equal(2, canvas.ObjCount(ObjHandle.mdBackground))
        ' The pasted copy sits 10 logical units right of and below the original, e.g. a rectangle
        ' at (30, 40) pastes at (40, 50).
        Assert.Equal(rc.X + 10, canvas.ObjLeft)
        Assert.Equal(rc.Y + 10, canvas.ObjTop)
        Run("Delete")
        Assert.Equal(1, canvas.ObjCount(ObjHandle.mdBackground))
        Assert.False(f.utmMain.Tools("Cut").SharedProps.Enabled)
        ' Undo brings the deleted copy back, and Redo then deletes it again.
        Run("Undo")
        Assert.Equal(2, canvas.ObjCount(ObjHandle.mdBackground))
        Assert.True(f.utmMain.Tools("Redo").SharedProps.Enabled)
        Run("Redo")
        Assert.Equal(1, canvas.ObjCount(ObjHandle.mdBackground))
        Run("Duplicate")
        Assert.Equal(2, canvas.ObjCount(ObjHandle.mdBackground))
        Dim client As Rectangle = canvas.ObjGetBounds(CoordType.mdClientArea)
        PressKey(canvas, Keys.Right)
        PressKey(canvas, Keys.Down)
        ' Each arrow press moves the object 2 client pixels along its axis: Right then Down takes
        ' (x, y) to (x + 2, y + 2).
        Assert.Equal(New Point(client.X + 2, client.Y + 2), canvas.ObjGetBounds(CoordType.mdClientArea).Location)
        ' Select All groups everything; clearing the selection splits the automatic group again.
        Run("SelectAll")
        ' Grouped, the two objects count as one child of the background.
        Assert.Equal(1, canvas.ObjCount(ObjHandle.mdBackground))
        ' A click in an empty corner clears the selection.
        Mouse(canvas, "OnMouseDown", canvas.Width - 5, canvas.Height - 5)
        Mouse(canvas, "OnMouseUp", canvas.Width - 5, canvas.Height - 5)
        Assert.Equal(2, canvas.ObjCount(ObjHandle.mdBackground))
    End Sub

    <Fact>
    Public Sub FormatToolsCentreRotateAndReorder()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        ' first holds the handle of the first rectangle while it is still current, for comparison
        ' with the hit test later.
        Dim first As ObjHandle = canvas.Current
        Dim rc As Rectangle = canvas.ObjGetBounds(CoordType.mdLogical)
        DrawRectangle(canvas, 60, 40)
        ' The first rectangle covers (20, 20) to (120, 80) and the second (60, 40) to (160, 100);
        ' (30, 30) lies in the first alone and selects it, and (90, 70) lies in both, where
        ' BringToFront must put the first on top.
        Mouse(canvas, "OnMouseDown", 30, 30)
        Mouse(canvas, "OnMouseUp", 30, 30)
        Run("BringToFront")
        Assert.Equal(first, canvas.ObjectsHitTest(90, 70))
        Run("CentreHor")
        Run("CentreVer")
        ' The middle of the control's client area in logical units; the object's centre may be off
        ' by one for rounding.
        Dim xMid As Integer = canvas.ClientToLogicX(canvas.ClientWidth(ClientFlags.mdClientThisControl) / 2)
        Dim yMid As Integer = canvas.ClientToLogicY(canvas.ClientHeight(ClientFlags.mdClientThisControl) / 2)
        Assert.InRange((canvas.ObjLeft + canvas.ObjRight) / 2, xMid - 1, xMid + 1)
        Assert.InRange((canvas.ObjTop + canvas.ObjBottom) / 2, yMid - 1, yMid + 1)
        Run("RotateLeft")
        Dim turned As Rectangle = canvas.ObjGetBounds(CoordType.mdLogical)
        ' A quarter turn trades rc's width and height.
        Assert.Equal(New Size(rc.Height, rc.Width), turned.Size)
    End Sub

    <Fact>
    Public Sub ViewToolsSwitchGridSnapAndRulers()
        Dim fLab As fLabel = NewLabel(f)
        Check("DisplayGrid", False)
        Check("SnapToGrid", False)
        Check("Rulers", False)
        ' Turned off, the grid shows nothing and objects no longer snap.
        Assert.Equal(GridView.mdShowNothing, fLab.Template1.Label.GridShow)
        Assert.False(fLab.Template1.Label.GridAlign)
        Assert.False(fLab.picTopRuler.Visible Or fLab.picLeftRuler.Visible)
        Check("DisplayGrid", True)
        Assert.Equal(GridView.mdShowLines, fLab.Template1.Label.GridShow)
    End Sub

    <Fact>
    Public Sub FillAndLineToolsStyleTheSelectedObject()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        ' The picker's colour is set before Run because ProcessTool takes the colour from the
        ' tool.
        CType(f.utmMain.Tools("FillColour"), PopupColorPickerTool).SelectedColor = Color.Red
        Run("FillColour")
        CType(f.utmMain.Tools("LineColour"), PopupColorPickerTool).SelectedColor = Color.Blue
        Run("LineColour")
        Run("LineWidth3")
        Assert.Equal(Color.Red.ToArgb, canvas.FillColor.ToArgb)
        Assert.Equal(Color.Blue.ToArgb, canvas.LineColor.ToArgb)
        Assert.Equal(3.0!, canvas.LineWidth)
        Run("LineWidth0")
        ' Width 0 turns into no line at all rather than a line of width 0.
        Assert.Equal(LineStyle.mdNoLine, canvas.LineStyle)
        ' While Template shows an object's colours, the pickers send nothing back.
        f.ProcessToolClick = False
        CType(f.utmMain.Tools("FillColour"), PopupColorPickerTool).SelectedColor = Color.Green
        Run("FillColour")
        f.ProcessToolClick = True
        ' Red from before remains, so the green sent while ProcessToolClick was False never
        ' reached the object.
        Assert.Equal(Color.Red.ToArgb, canvas.FillColor.ToArgb)
        WhenShown(Of fFillStyles)(Sub(dlg)
                                      dlg.FillStylePicker1.cboFillStyle.SelectedIndex = 6
                                      dlg.cboShadowPattern.SelectedIndex = 1
                                      dlg.cboShadowPosition.SelectedIndex = 3
                                      dlg.btnOK.PerformClick()
                                  End Sub)
        Run("FillStyle")
        ' The dialog's list places map to mdCross and a shadow offset of -5 by -5, per the
        ' asserts.
        Assert.Equal(FillStyle.mdCross, canvas.FillStyle)
        Assert.Equal(1, canvas.ObjShadow)
        Assert.Equal(-5, canvas.ObjShadowOfsX)
        Assert.Equal(-5, canvas.ObjShadowOfsY)
    End Sub

    <Fact>
    Public Sub PatternIsDrawnInTheDialogsForeColourOnItsBackColour()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        WhenShown(Of fFillStyles)(Sub(dlg)
                                      dlg.FillStylePicker1.cboFillStyle.SelectedIndex = 2
                                      dlg.picForeColour.Color = Color.Red
                                      dlg.picBackColour.Color = Color.Lime
                                      dlg.CheckBox1.Checked = True
                                      dlg.btnOK.PerformClick()
                                  End Sub)
        Run("FillStyle")
        Dim rc As Rectangle = canvas.ObjGetBounds(CoordType.mdClientArea)
        Dim nFore, nBack As Integer
        Using bmp As New Bitmap(canvas.Width, canvas.Height)
            canvas.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            ' A column down the middle of the rectangle, 4 pixels in from top and bottom to skip
            ' its border, counts fore and back pixels.
            For y As Integer = rc.Top + 4 To rc.Bottom - 4
                Dim c As Integer = bmp.GetPixel(rc.X + rc.Width \ 2, y).ToArgb
                If c = Color.Red.ToArgb Then nFore += 1
                If c = Color.Lime.ToArgb Then nBack += 1
            Next
        End Using
        ' Horizontal lines in the fore colour, the back colour between them.
        Assert.InRange(nFore, 1, nBack - 1)
    End Sub

    <Fact>
    Public Sub OneDragIsOneUndoStep()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        DrawRectangle(canvas, 20, 20)
        Dim rc As Rectangle = canvas.ObjGetBounds(CoordType.mdLogical)
        ' The drag starts at (40, 40), inside the rectangle drawn from (20, 20), so it moves the
        ' shape; one Undo must then restore rc exactly.
        Drag(canvas, 40, 40, 200, 120)
        Assert.NotEqual(rc, canvas.ObjGetBounds(CoordType.mdLogical))
        Run("Undo")
        Assert.Equal(rc, canvas.ObjGetBounds(CoordType.mdLogical))
    End Sub

    <Fact>
    Public Sub DraggedTextTakesTheSizeOfTheDrag()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        AddText(canvas, "Clicked")
        Dim nClicked As Single = canvas.FontSize
        Run("Text")
        ' A 40 by 100 drag box instead of a click; the text entered into it must come out larger
        ' than the clicked one.
        Drag(canvas, 20, 20, 60, 120)
        TypeText(canvas, "Dragged")
        PressKey(canvas, Keys.Enter)
        Assert.True(canvas.FontSize > nClicked)
    End Sub

    <Fact>
    Public Sub CounterAndDateAreInsertedAndEditedFromTheRightClickMenu()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        WhenShown(Of fCounter)(Sub(dlg)
                                   dlg.numStart.Value = 5
                                   dlg.numIncrement.Value = 2
                                   dlg.txtPrefix.Text = "No. "
                                   dlg.btnInsert.PerformClick()
                               End Sub)
        Run("Counter")
        ' Find leaves the counter current for the reads of Text and ObjTags.
        Assert.True(Find(canvas, ObjectTypes.mdText))
        Assert.Equal("No. 5", canvas.Text)
        Assert.True(canvas.ObjTags("Counter"))
        Assert.Equal(2, CInt(canvas.ObjTags("Increment")))
        Dim at As Rectangle = canvas.ObjGetBounds(CoordType.mdClientArea)
        ' A right-click 2 pixels inside the counter's corner opens the menu for it, showing the
        ' counter's entry and not the date's.
        Mouse(canvas, "OnMouseUp", at.X + 2, at.Y + 2, MouseButtons.Right)
        Assert.True(f.utmMain.Tools("CounterPropsRC").SharedProps.Visible)
        Assert.False(f.utmMain.Tools("DatePropsRC").SharedProps.Visible)
        Dim oldStart As Object = Nothing, oldPrefix As String = Nothing
        WhenShown(Of fCounter)(Sub(dlg)
                                   oldStart = dlg.numStart.Value
                                   oldPrefix = dlg.txtPrefix.Text
                                   dlg.numStart.Value = 7
                                   dlg.btnInsert.PerformClick()
                               End Sub)
        Run("CounterPropsRC")
        ' The dialog reopens with the stored start and prefix, read before they are changed.
        Assert.Equal(5, CInt(oldStart))
        Assert.Equal("No. ", oldPrefix)
        Assert.Equal("No. 7", canvas.Text)
        ' Still one object: the edit rewrote the counter in place.
        Assert.Equal(1, canvas.ObjCount(ObjHandle.mdBackground))
        WhenShown(Of fDate)(Sub(dlg)
                                dlg.cboFormat.Text = "yyyy-MM-dd"
                                dlg.btnInsert.PerformClick()
                            End Sub)
        Run("DateTime")
        ' The date, inserted last, is the background's last object, so this makes it current.
        canvas.Current = ObjHandle.mdBackground
        canvas.ObjMove(ObjMove.mdLast)
        Assert.Equal(Date.Now.ToString("yyyy-MM-dd"), canvas.Text)
        Assert.Equal("yyyy-MM-dd", canvas.ObjTags("DateFormat"))
        Dim oldFormat As String = Nothing
        WhenShown(Of fDate)(Sub(dlg)
                                oldFormat = dlg.cboFormat.Text
                                dlg.cboFormat.Text = "dd/MM/yyyy"
                                dlg.btnInsert.PerformClick()
                            End Sub)
        ' The same point now hits the date, which lies over the counter, so the menu offers the
        ' date's properties.
        Mouse(canvas, "OnMouseUp", at.X + 2, at.Y + 2, MouseButtons.Right)
        Assert.True(f.utmMain.Tools("DatePropsRC").SharedProps.Visible)
        Run("DatePropsRC")
        Assert.Equal("yyyy-MM-dd", oldFormat)
        Assert.Equal(Date.Now.ToString("dd/MM/yyyy"), canvas.Text)
        ' A counter and then a date inserted straight after it: Delete takes the date alone.
        WhenShown(Of fCounter)(Sub(dlg) dlg.btnInsert.PerformClick())
        Run("Counter")
        WhenShown(Of fDate)(Sub(dlg) dlg.btnInsert.PerformClick())
        Run("DateTime")
        Run("Delete")
        ' Counter and date make 2, another pair makes 4, and Delete removing just the date leaves
        ' 3.
        Assert.Equal(3, canvas.ObjCount(ObjHandle.mdBackground))
    End Sub

    <Fact>
    Public Sub InsertedPictureKeepsItsSize()
        Dim fLab As fLabel = NewLabel(f)
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "clipart.png")
        Using bmp As New Bitmap(40, 30)
            bmp.Save(sFile, Imaging.ImageFormat.Png)
        End Using
        ' InsertPicture is called on the Template directly, with no file dialog.
        fLab.Template1.InsertPicture(sFile)
        Dim canvas As MetaDraw = fLab.Template1.Label
        Assert.Equal(ObjectTypes.mdPicture, canvas.ObjType)
        ' The 40 by 30 picture keeps its pixel size in logical units.
        Assert.Equal(New Size(40, 30), canvas.ObjGetBounds(CoordType.mdLogical).Size)
    End Sub

    <Fact>
    Public Sub SavedLabelOpensAgainFromTheMRUList()
        Dim fLab As fLabel = NewLabel(f, 3, 4, 2.5, 1)
        Dim canvas As MetaDraw = fLab.Template1.Label
        AddText(canvas, "Saved text")
        DrawRectangle(canvas, 20, 20)
        Dim sPath As String = Application.StartupPath & "\Labels\saved.lbl"
        fLab.LabelSavePath = sPath
        Run("Save")
        Assert.True(File.Exists(sPath))
        Assert.False(fLab.IsDirty)
        ' The window title is the file name without folder or extension.
        Assert.Equal("saved", fLab.Text)
        ' The caption puts & before 1, making 1 the menu item's access key.
        Assert.Equal("&1 " & sPath, f.utmMain.Tools("MRU1").SharedProps.Caption)
        Assert.Contains("Saved " & sPath, ReadLog())
        fLab.Close()
        ' The label was closed first, so MRU1 must open a new window from the file.
        Run("MRU1")
        Dim fOpen As fLabel = CType(f.ActiveMdiChild, fLabel)
        Assert.NotSame(fLab, fOpen)
        Assert.Equal(fLab.MyTemplate.Filename, fOpen.MyTemplate.Filename)
        Assert.Equal(3.0!, fOpen.MyTemplate.NumLabelsAcross)
        Dim opened As MetaDraw = fOpen.Template1.Label
        Assert.Equal(2, opened.ObjCount(ObjHandle.mdBackground))
        Assert.True(Find(opened, ObjectTypes.mdText))
        Assert.Equal("Saved text", opened.Text)
        Assert.InRange(opened.Width / opened.Height, 2.45, 2.55)
        ' A file that is back when Retry is pressed opens.
        fOpen.Close()
        File.Move(sPath, sPath & ".away")
        ' The message box shown for the missing file gets its answer here; moving the file back
        ' inside the handler means Retry finds it.
        WhenShown(Of Form)(Sub(box)
                               File.Move(sPath & ".away", sPath)
                               box.DialogResult = DialogResult.Retry
                           End Sub)
        Run("MRU1")
        Dim fRetried As fLabel = Assert.IsType(Of fLabel)(f.ActiveMdiChild)
        Assert.Equal(fLab.MyTemplate.Filename, fRetried.MyTemplate.Filename)
    End Sub

    Private Function ReadLog() As String
        ' FileShare.ReadWrite lets the log open even while the program still has it open for
        ' writing.
        Using s As New FileStream(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TheLabeler.log"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Return New StreamReader(s).ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub ClosingADirtyLabelAsksToSaveAndCancelKeepsItOpen()
        Dim fLab As fLabel = NewLabel(f)
        DrawRectangle(fLab.Template1.Label, 20, 20)
        Assert.True(fLab.IsDirty)
        Dim sAsked As String = Nothing
        WhenShown(Of Form)(Sub(box)
                               sAsked = box.Text
                               ' Cancel answers the save prompt, whose caption is the program's
                               ' name.
                               box.DialogResult = DialogResult.Cancel
                           End Sub)
        fLab.Close()
        Assert.Equal("The Labeler", sAsked)
        Assert.False(fLab.IsDisposed)
        Assert.True(fLab.Visible)
    End Sub

    <Fact>
    Public Sub ChangeTemplateKeepsTheShapeAndScalesTextByTheRatioOfTheWidths()
        ' The extra argument 1 gives the template Shape 1, which the last assert expects to
        ' survive the change.
        Dim fLab As fLabel = NewLabel(f, 2, 5, 4, 2, 1)
        Dim canvas As MetaDraw = fLab.Template1.Label
        AddText(canvas, "Scale me")
        Dim nSize As Single = canvas.FontSize
        WhenShown(Of fTemplateCreate)(Sub(dlg)
                                          ' Width 4 becomes 2 at the same height 2, so the canvas
                                          ' turns square and text scales by 2 / 4, e.g. size 12 to
                                          ' 6.
                                          dlg.nedSizeHor.Text = "2"
                                          dlg.btnOK.PerformClick()
                                      End Sub)
        Run("ChangeTemplate")
        Assert.Equal(2.0!, fLab.MyTemplate.TempWidth)
        Assert.InRange(canvas.Width / canvas.Height, 0.95, 1.05)
        Assert.True(Find(canvas, ObjectTypes.mdText))
        Assert.Equal(nSize / 2, canvas.FontSize)
        Assert.Equal(1, fLab.MyTemplate.Shape)
    End Sub

End Class
