Imports System.Drawing.Printing
Imports BTIS.MetaDraw

''' <summary>
''' Printing as fMain joins it: fPrint's choices, then Template's pages drawn on a 100 dpi bitmap
''' (one pixel a hundredth of an inch) as Document_PrintPage draws a printer's page. The sheet is
''' 2 x 5 labels of 3.5" x 2" with NewLabel's margins and no spacing.
''' </summary>
Public Class PrintTests
    Implements IDisposable

    Private ReadOnly f As fMain = StartMain()
    Private fLab As fLabel
    Private hCounter As ObjHandle

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each child As Form In f.MdiChildren
            CType(child, fLabel).IsDirty = False
        Next
        f.Close()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' A new label with a counter from nStart by 1 to nEnd between sPrefix and sSuffix, inserted as
    ''' Insert > Counter does, and Print Setup answered by answer.
    ''' </summary>
    Private Sub CountedLabel(ByVal nEnd As Integer, ByVal answer As Action(Of fPrint), _
                             Optional ByVal sPrefix As String = "", Optional ByVal sSuffix As String = "", _
                             Optional ByVal nStart As Integer = 1)
        fLab = NewLabel(f, 2, 5, 3.5, 2)
        WhenShown(Of fCounter)(Sub(dlg)
                                   dlg.numStart.Value = nStart
                                   dlg.numEnd.Value = nEnd
                                   dlg.txtPrefix.Text = sPrefix
                                   dlg.txtSuffix.Text = sSuffix
                                   dlg.btnInsert.PerformClick()
                               End Sub)
        f.ProcessTool("Counter")
        ' The counter is the label's only object.
        fLab.Template1.Label.Current = ObjHandle.mdTemplate
        fLab.Template1.Label.ObjMove(ObjMove.mdLast)
        hCounter = fLab.Template1.Label.Current
        WhenShown(Of fPrint)(Sub(dlg)
                                 ' The labels print where the template puts them, whatever was saved.
                                 dlg.txtAdjLeft.Text = "0"
                                 dlg.txtAdjTop.Text = "0"
                                 answer(dlg)
                             End Sub)
        f.ProcessTool("PrintSetup")
    End Sub

    Private Function PrintPage(ByVal nPage As Integer, ByVal bMore As Boolean, Optional ByVal bPreview As Boolean = False, _
                               Optional ByVal bHor As Boolean = False) As Bitmap
        Dim bmp As New Bitmap(850, 1100)
        bmp.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), Nothing)
            e.HasMorePages = bMore
            If bHor Then
                fLab.Template1.SendObjectsToDeviceHor(g, e, bPreview, nPage)
            Else
                fLab.Template1.SendObjectsToDevice(g, e, bPreview, nPage)
            End If
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' The dark pixels in the corner of label (col, row), dx pixels to its right, where the counter
    ''' sits; "" when blank.
    ''' </summary>
    Private Function Ink(ByVal bmp As Bitmap, ByVal col As Integer, ByVal row As Integer, Optional ByVal dx As Integer = 0) As String
        Dim x0 As Integer = CInt((fLab.MyTemplate.LeftMargin + col * fLab.MyTemplate.TempWidth) * 100) + dx
        Dim y0 As Integer = CInt((fLab.MyTemplate.TopMargin + row * fLab.MyTemplate.TempHeight) * 100)
        Dim sb As New Text.StringBuilder
        For y As Integer = 0 To 39
            For x As Integer = 0 To 119
                If bmp.GetPixel(x0 + x, y0 + y).R < 128 Then sb.Append(x & "," & y & " ")
            Next
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The ink of the first label drawn alone where the template puts it, its counter reading sText.
    ''' </summary>
    Private Function Shows(ByVal sText As String) As String
        Dim canvas As MetaDraw = fLab.Template1.Label
        canvas.Current = hCounter
        canvas.Text = sText
        canvas.ExportLeft = CInt(fLab.MyTemplate.LeftMargin * 1440)
        canvas.ExportTop = CInt(fLab.MyTemplate.TopMargin * 1440)
        Dim bmp As New Bitmap(850, 1100)
        bmp.SetResolution(100, 100)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            canvas.ExportDC(g)
        End Using
        Return Ink(bmp, 0, 0)
    End Function

    Private Function CounterText() As String
        fLab.Template1.Label.Current = hCounter
        Return fLab.Template1.Label.Text
    End Function

    <Fact>
    Public Sub PagesShowTheLabelsCountedDownEachColumnAndLeaveTheOneSwitchedOffBlank()
        ' Print Setup: the map's third label (first column, third row) is clicked off.
        CountedLabel(20, Sub(dlg)
                             dlg.TabControl1.SelectedIndex = 1
                             Dim third As LabelsToPrint = CType(dlg.PrintArray(2), LabelsToPrint)
                             Mouse(dlg.pnlPic, "OnMouseDown", CInt(third.X) + 5, CInt(third.Y) + 5)
                             dlg.btnPrint.PerformClick()
                         End Sub)
        Dim preview As Bitmap = PrintPage(1, False, True)
        Dim printed As Bitmap = PrintPage(1, False)
        Dim expected() As Integer = {1, 2, 0, 3, 4, 5, 6, 7, 8, 9}
        For i As Integer = 0 To 9
            Assert.Equal(Shows(i + 1), Ink(preview, i \ 5, i Mod 5))
            Assert.Equal(If(expected(i) = 0, "", Shows(expected(i))), Ink(printed, i \ 5, i Mod 5))
        Next
        ' The demo watermark of an unregistered copy crosses the top margin, above every label.
        Assert.True(Enumerable.Range(0, 850).Any(Function(x) printed.GetPixel(x, 20).R < 250))
        ' A left adjustment of a quarter inch moves the labels a quarter inch.
        fLab.sLeftAdj = 0.25
        Assert.Equal(Shows(1), Ink(PrintPage(1, False), 0, 0, 25))
    End Sub

    <Fact>
    Public Sub CountersRunOnToPage2StopPastTheirEndAndResetAfterTheLastPage()
        ' Print Setup answered without opening the map: every label prints.
        CountedLabel(13, Sub(dlg) dlg.btnPrint.PerformClick())
        PrintPage(1, True)
        Assert.Equal("10", CounterText())
        Dim page2 As Bitmap = PrintPage(2, False)
        Assert.Equal("1", CounterText())
        Assert.Equal(Shows(11), Ink(page2, 0, 0))
        Assert.Equal(Shows(13), Ink(page2, 0, 2))
        For i As Integer = 3 To 9
            Assert.Equal("", Ink(page2, i \ 5, i Mod 5))
        Next
    End Sub

    <Fact>
    Public Sub CounterPrintsItsPrefixAndSuffixAroundEachNumberUpToItsEnd()
        CountedLabel(12, Sub(dlg) dlg.btnPrint.PerformClick(), "SN-", "/B", 5)
        Dim page As Bitmap = PrintPage(1, False)
        ' After the last page the counter shows its start again.
        Assert.Equal("SN-5/B", CounterText())
        Assert.Equal(Shows("SN-5/B"), Ink(page, 0, 0))
        Assert.Equal(Shows("SN-11/B"), Ink(page, 1, 1))
        Assert.Equal(Shows("SN-12/B"), Ink(page, 1, 2))
        Assert.Equal("", Ink(page, 1, 3))
    End Sub

    <Fact>
    Public Sub AcrossThenDownCountsAlongEachRowAndSkipsTheLabelSwitchedOffInTheMap()
        CountedLabel(20, Sub(dlg)
                             dlg.cboPosition.SelectedIndex = 1
                             dlg.btnPrint.PerformClick()
                         End Sub)
        ' The map's second label is the first column's second row.
        fLab.LabelsPrint(1) = New LabelsToPrint With {.Number = 2, .Print = False}
        Dim page As Bitmap = PrintPage(1, False, False, True)
        Assert.Equal(Shows(2), Ink(page, 1, 0))
        Assert.Equal("", Ink(page, 0, 1))
        Assert.Equal(Shows(3), Ink(page, 1, 1))
        Assert.Equal(Shows(9), Ink(page, 1, 4))
    End Sub

    <Fact>
    Public Sub PrintSetupListsPrintersKeepsItsAdjustmentsAndItsMapTogglesLabels()
        fLab = NewLabel(f)
        Dim sPrinter As String = Nothing, bListed As Boolean, drawn As Color, sLeft As String = Nothing, nEntries As Integer
        WhenShown(Of fPrint)(Sub(dlg)
                                 sPrinter = dlg.ComboBox1.Text
                                 bListed = dlg.ComboBox1.Items.Contains(sPrinter)
                                 dlg.txtAdjLeft.Text = "0.25"
                                 dlg.TabControl1.SelectedIndex = 1
                                 Application.DoEvents()
                                 Dim second As LabelsToPrint = CType(dlg.PrintArray(1), LabelsToPrint)
                                 Mouse(dlg.pnlPic, "OnMouseDown", CInt(second.X) + 5, CInt(second.Y) + 5)
                                 ' Shown again, the map keeps one entry a label, and the switch.
                                 dlg.TabControl1.SelectedIndex = 0
                                 dlg.TabControl1.SelectedIndex = 1
                                 nEntries = dlg.PrintArray.Count
                                 Dim bmp As New Bitmap(dlg.pnlPic.Width, dlg.pnlPic.Height)
                                 dlg.pnlPic.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                                 drawn = bmp.GetPixel(CInt(second.X) + 10, CInt(second.Y) + 10)
                                 dlg.btnPrint.PerformClick()
                             End Sub)
        f.ProcessTool("PrintSetup")
        ' Opened again it shows the saved adjustment; Cancel answers 0 copies (and saves "0" back).
        WhenShown(Of fPrint)(Sub(dlg)
                                 sLeft = dlg.txtAdjLeft.Text
                                 dlg.txtAdjLeft.Text = "0"
                                 dlg.btnCancel.PerformClick()
                             End Sub)
        Assert.Equal(0, New fPrint().PrintProperties(False))
        Assert.Equal("0.25", sLeft)
        Assert.Equal(0.25!, fLab.sLeftAdj)
        Assert.Equal(New PrinterSettings().PrinterName, sPrinter)
        Assert.True(bListed)
        Assert.Equal(10, nEntries)
        Assert.Equal(Color.Red.ToArgb, drawn.ToArgb)
        Assert.False(CType(fLab.LabelsPrint(1), LabelsToPrint).Print)
        Assert.True(CType(fLab.LabelsPrint(0), LabelsToPrint).Print)
    End Sub

End Class
