Imports System.IO
Imports BTIS.MetaDraw
Imports ZXing

Public Class BarcodeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so every
    ''' test starts from its own main window.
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

    ' The Barcode tool with frmBarCode answered as a user does: text, type, then Insert.
    Private Sub RunBarcodeTool(ByVal text As String, ByVal type As Integer)
        ' Deleting the old image first means Decode reads only what this run wrote; if nothing is
        ' written, the Bitmap constructor throws on the missing file instead of reading an earlier
        ' barcode.
        File.Delete("barcode.jpg")
        ' The answers are registered before ProcessTool opens the dialog, and btnOk is pressed
        ' last so both choices are in place when the barcode is inserted.
        WhenShown(Of frmBarCode)(Sub(dlg)
                                     dlg.txtBarText.Text = text
                                     dlg.cboBarType.SelectedIndex = type
                                     dlg.btnOk.PerformClick()
                                 End Sub)
        f.ProcessTool("Barcode")
        ' DoEvents lets the window messages queued by the tool run before the caller reads the
        ' canvas or the image file.
        Application.DoEvents()
    End Sub

    Private Shared Function Decode() As String
        Using bmp As New Bitmap("barcode.jpg")
            Dim r As Result = New BarcodeReader().Decode(bmp)
            ' ZXing returns Nothing when it finds no barcode in the image, so Decode gives Nothing
            ' for an unreadable picture rather than throwing.
            Return If(r Is Nothing, Nothing, r.Text)
        End Using
    End Function

    <Fact>
    Public Sub BarcodeToolInsertsTheEnteredBarcodeAsATaggedPicture()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        ' n starts at the label's object count and grows by one each pass, so every insert must
        ' add exactly one object.
        Dim n As Integer = canvas.ObjCount(ObjHandle.mdBackground)
        ' Code 128, EAN-13 and Code 39 by their places in the type list.
        For Each c In {Tuple.Create("Abc-42xyz", 7), Tuple.Create("5901234123457", 11), Tuple.Create("HELLO-123", 2)}
            RunBarcodeTool(c.Item1, c.Item2)
            Assert.Equal(c.Item1, Decode())
            n += 1
            Assert.Equal(n, canvas.ObjCount(ObjHandle.mdBackground))
            Assert.Equal(1, canvas.FindObjectTags("bartext", c.Item1))
            Assert.Equal(ObjectTypes.mdPicture, canvas.ObjType)
            ' Narrower than half the label, it keeps its own size.
            Using bmp As New Bitmap("barcode.jpg")
                ' The upper bound is half the label width by integer division, e.g. a canvas 501
                ' wide allows 1 to 250 pixels.
                Assert.InRange(bmp.Width, 1, canvas.Width \ 2)
                Assert.Equal(bmp.Size, canvas.ObjGetBounds(CoordType.mdLogical).Size)
            End Using
            Assert.True(CBool(canvas.ObjTags("Barcode")))
            Assert.Equal(c.Item2, CInt(canvas.ObjTags("bartype")))
            Assert.Equal(0, CInt(canvas.ObjTags("code128set")))
            Assert.Equal(0, CInt(canvas.ObjTags("align")))
        Next
    End Sub

    <Fact>
    Public Sub TextTheSymbologyRefusesIsReportedAndDrawnAsNoBarcode()
        NewLabel(f)
        Dim textOk As Boolean = True
        File.Delete("barcode.jpg")
        WhenShown(Of frmBarCode)(Sub(dlg)
                                     ' EAN-13 with a wrong check digit.
                                     dlg.txtBarText.Text = "5901234123456"
                                     dlg.cboBarType.SelectedIndex = 11
                                     ' IsBarTextOk is read after text and type are set, so it
                                     ' judges this text as EAN-13 before Insert is pressed.
                                     textOk = dlg.axBarcode.IsBarTextOk
                                     dlg.btnOk.PerformClick()
                                 End Sub)
        f.ProcessTool("Barcode")
        Application.DoEvents()
        Assert.False(textOk)
        ' The image must exist, or Decode throws; Nothing here means a picture was written but
        ' holds no barcode ZXing can read.
        Assert.Null(Decode())
    End Sub

    <Fact>
    Public Sub BarcodePropertiesReopensWithTheStoredValuesAndReplacesInPlace()
        Dim canvas As MetaDraw = NewLabel(f).Template1.Label
        RunBarcodeTool("5901234123457", 11)
        Dim r As Rectangle = canvas.ObjGetBounds(CoordType.mdClientArea)
        ' Centre of the barcode in client pixels, e.g. bounds at (10, 20) sized 101 by 41 give
        ' (60, 40).
        Dim cx As Integer = r.X + r.Width \ 2, cy As Integer = r.Y + r.Height \ 2
        Drag(canvas, cx, cy, cx + 40, cy + 30)
        Dim before As New Rectangle(canvas.ObjLeft, canvas.ObjTop, canvas.ObjRight - canvas.ObjLeft, canvas.ObjBottom - canvas.ObjTop)
        Assert.NotEqual(0, before.Left)
        Dim n As Integer = canvas.ObjCount(ObjHandle.mdBackground)

        Dim shown As String = Nothing
        WhenShown(Of frmBarCode)(Sub(dlg)
                                     ' Captures what the dialog opened with, joined by | so one
                                     ' assert checks text, type, Code 128 set and alignment
                                     ' together.
                                     shown = dlg.txtBarText.Text & "|" & dlg.cboBarType.SelectedIndex & "|" & dlg.cboCode128Set.SelectedIndex & "|" & dlg.cboAlign.SelectedIndex
                                     dlg.txtBarText.Text = "HELLO-123"
                                     dlg.cboBarType.SelectedIndex = 2
                                     dlg.cboAlign.SelectedIndex = 2
                                     dlg.btnOk.PerformClick()
                                 End Sub)
        ' The right-click falls on the barcode at its moved centre, ahead of BarcodePropsRC.
        Mouse(canvas, "OnMouseUp", cx + 40, cy + 30, MouseButtons.Right)
        f.ProcessTool("BarcodePropsRC")
        Application.DoEvents()

        Assert.Equal("5901234123457|11|0|0", shown)
        Assert.Equal("HELLO-123", Decode())
        ' The same count and the old text gone show the edit replaced the barcode rather than
        ' adding a second one.
        Assert.Equal(n, canvas.ObjCount(ObjHandle.mdBackground))
        Assert.Equal(0, canvas.FindObjectTags("bartext", "5901234123457"))
        Assert.Equal(1, canvas.FindObjectTags("bartext", "HELLO-123"))
        ' The new barcode keeps the old one's box, even though its text and type differ.
        Assert.Equal(before, New Rectangle(canvas.ObjLeft, canvas.ObjTop, canvas.ObjRight - canvas.ObjLeft, canvas.ObjBottom - canvas.ObjTop))
        Assert.Equal(2, CInt(canvas.ObjTags("bartype")))
        Assert.Equal(2, CInt(canvas.ObjTags("align")))
    End Sub

End Class
