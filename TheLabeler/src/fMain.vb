Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Printing

''' <summary>
''' The MDI main window. Its menus, toolbars and tool palette send every tool to the Template of the
''' active label (fLabel); it also runs the file, print and help commands.
''' </summary>
Public Class fMain

    ''' <summary>
    ''' Set when the window has loaded; Labeler.Main keeps the splash up until then.
    ''' </summary>
    Public bIsLoaded As Boolean = False
    ''' <summary>
    ''' Template sets this False while it shows the selected object's colours in the colour
    ''' pickers, so those changes are not sent back to the object.
    ''' </summary>
    Public ProcessToolClick As Boolean = True
    ''' <summary>
    ''' Every path a label was saved to, oldest first; the File menu shows the latest four.
    ''' </summary>
    Public MRUList As New ArrayList
    Private mruPaths As New ArrayList
    Private Const MRUCount As Integer = 4

    ''' <summary>
    ''' Tools that act on the selected objects.
    ''' </summary>
    Private ReadOnly selectionTools() As String = {"Cut", "Copy", "Delete", "Duplicate", "BringToFront", _
        "SendToBack", "BringForward", "SendBackward", "FlipHor", "FlipVer", "RotateLeft", "RotateRight", _
        "CentreHor", "CentreVer", "FillColour", "FillStyle", "LineColour", "LineWidth"}
    Private ReadOnly textTools() As String = {"FontName", "FontSize", "Bold", "Italic", "Underline", _
        "AlignLeft", "AlignCentre", "AlignRight", "AlignTop", "AlignMiddle", "AlignBottom", "FontColour"}

    ' The label being printed or previewed and where its printing has got to.
    Private fPrintLabel As fLabel
    Private nPrintPages As Integer
    Private nPrintDirection As Integer
    Private nPageNum As Integer
    Private bIsPreview As Boolean
    Private fPreview As fPrintPreview

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Window "

    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = MRUCount To 1 Step -1
            Dim sPath As String = GetSetting(Application.ProductName, "MRU", "File" & i, "")
            If sPath <> "" Then MRUList.Add(sPath)
        Next
        ShowMRU()
        For Each sFont As String In New String() {"6", "8", "9", "10", "11", "12", "14", "16", "18", "20", _
                                                   "24", "28", "36", "48", "72"}
            cboFontSize.Items.Add(sFont)
        Next
        SetTextTools(False)
        SetButtonState(False, "Select")
        SetButtonState(False, "Copy")
        SetButtonState(False, "Undo")
        SetButtonState(False, "Redo")
        bIsLoaded = True
    End Sub

    Private Sub fMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        For i As Integer = 1 To mruPaths.Count
            SaveSetting(Application.ProductName, "MRU", "File" & i, CStr(mruPaths(i - 1)))
        Next
    End Sub

    ''' <summary>
    ''' Shows the latest saved paths, newest first, as File menu entries MRU1 to MRU4.
    ''' </summary>
    Private Sub ShowMRU()
        mruPaths.Clear()
        For i As Integer = MRUList.Count - 1 To 0 Step -1
            If mruPaths.Count < MRUCount AndAlso Not mruPaths.Contains(MRUList(i)) Then mruPaths.Add(MRUList(i))
        Next
        For i As Integer = 1 To MRUCount
            With utmMain.Tools("MRU" & i).SharedProps
                .Visible = i <= mruPaths.Count
                If .Visible Then .Caption = "&" & i & " " & CStr(mruPaths(i - 1))
            End With
        Next
    End Sub

    Private Function ActiveLabel() As fLabel
        Return TryCast(Me.ActiveMdiChild, fLabel)
    End Function

    Private Sub ShowError(ByVal sMessage As String)
        Labeler.LogMessage(sMessage, True)
        MessageBox.Show(sMessage, "The Labeler", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Enables the text toolbar, which applies only to a selected text object.
    ''' </summary>
    Public Sub SetTextTools(ByVal bState As Boolean)
        For Each sKey As String In textTools
            utmMain.Tools(sKey).SharedProps.Enabled = bState
        Next
    End Sub

    ''' <summary>
    ''' "Select" enables the tools that need a selection; "Cut" or "Copy" the Paste tool, since the
    ''' clipboard then holds objects; any other key enables that tool, such as Undo and Redo.
    ''' </summary>
    Public Sub SetButtonState(ByVal bState As Boolean, ByVal sTool As String)
        Select Case sTool
            Case "Select"
                For Each sKey As String In selectionTools
                    utmMain.Tools(sKey).SharedProps.Enabled = bState
                Next
            Case "Cut", "Copy"
                utmMain.Tools("Paste").SharedProps.Enabled = bState
            Case Else
                utmMain.Tools(sTool).SharedProps.Enabled = bState
        End Select
    End Sub

#End Region

#Region " Tools "

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles utmMain.ToolClick
        ProcessTool(e.Tool.Key)
    End Sub

    ''' <summary>
    ''' Palette button names stand for these tools.
    ''' </summary>
    Private Sub ToolPicker1_ToolSelected(ByVal sTool As String) Handles ToolPicker1.ToolSelected
        Dim sKey As String
        Select Case sTool
            Case "bPointer" : sKey = "Select"
            Case "bRotate" : sKey = "Rotate"
            Case "bRec" : sKey = "Rectangle"
            Case "bRoundRec" : sKey = "RoundedRectangle"
            Case "bOval" : sKey = "Ellipse"
            Case "bPie" : sKey = "Pie"
            Case "bLine" : sKey = "Line"
            Case "bPoly" : sKey = "Polygon"
            Case "bText" : sKey = "Text"
            Case "bMulti" : sKey = "MultiText"
            Case "bImage" : sKey = "Image"
            Case "bBarcode" : sKey = "Barcode"
            Case "bCounter" : sKey = "Counter"
            Case Else : sKey = "DateTime"
        End Select
        If TypeOf utmMain.Tools(sKey) Is StateButtonTool Then CType(utmMain.Tools(sKey), StateButtonTool).Checked = True
        ProcessTool(sKey)
    End Sub

    ''' <summary>
    ''' A name or size that the user picks or types applies to the selected text; Template's own fill,
    ''' which shows the selected text's font while the label has the focus, is left alone.
    ''' </summary>
    Private Sub cboFontName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFontName.ValueChanged
        If cboFontName.ContainsFocus AndAlso ActiveLabel() IsNot Nothing Then ActiveLabel().Template1.ProcessNewFontName(cboFontName.Text)
    End Sub

    Private Sub cboFontSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFontSize.ValueChanged
        If cboFontSize.ContainsFocus AndAlso ActiveLabel() IsNot Nothing Then ActiveLabel().Template1.ProcessNewFontSize(cboFontSize.Text)
    End Sub

    ''' <summary>
    ''' Runs the tool with this key as a click on it does, with the state its tool shows.
    ''' </summary>
    Public Sub ProcessTool(ByVal sKey As String)
        Try
            Select Case sKey
                Case "New" : NewLabel()
                Case "Open" : OpenLabel(New GUICommands().Open())
                Case "MRU1", "MRU2", "MRU3", "MRU4" : OpenLabel(CStr(mruPaths(CInt(sKey.Substring(3)) - 1)))
                Case "Exit" : Me.Close()
                Case "About"
                    Dim fAbout As New frmAbout
                    fAbout.ShowDialog()
                Case "Register"
                    Dim fLink As New fLinks
                    fLink.ShowDialog()
                Case "UserGuide"
                    If Labeler.UserGuidePath = "" Then
                        ShowError("The user guide is not installed.")
                    Else
                        Labeler.OpenOnDesktop(Labeler.UserGuidePath)
                    End If
                Case Else
                    If ActiveLabel() IsNot Nothing Then ProcessLabelTool(ActiveLabel(), sKey)
            End Select
        Catch ex As Exception
            ShowError("Error occured performing the requested action: " & ex.Message)
        End Try
    End Sub

    Private Sub ProcessLabelTool(ByVal fLab As fLabel, ByVal sKey As String)
        Dim tpl As Template = fLab.Template1
        Dim tool As ToolBase = utmMain.Tools(sKey)
        Select Case sKey
            Case "Save" : SaveLabel(fLab, False)
            Case "SaveAs" : SaveLabel(fLab, True)
            Case "ChangeTemplate" : ChangeTemplate(fLab)
            Case "Print" : PrintLabel(fLab)
            Case "PrintPreview" : PreviewLabel(fLab)
            Case "PrintSetup" : TakePrintChoices(fLab, New fPrint, False)
            Case "ClipArt" : InsertClipArt(tpl)
            Case "Select", "Rotate", "Rectangle", "RoundedRectangle", "Ellipse", "Pie", "Line", "Polygon", _
                 "Text", "MultiText", "BoxedText", "BoundedText", "Image", "Barcode", "Counter", "DateTime"
                tpl.ProcessTools(sKey)
            Case "Cut", "Copy", "Paste", "Delete", "SelectAll", "Duplicate", "Undo", "Redo"
                tpl.ProcessEditTools(sKey)
            Case "BringToFront", "SendToBack", "BringForward", "SendBackward", "FlipHor", "FlipVer", _
                 "RotateLeft", "RotateRight", "CentreHor", "CentreVer"
                tpl.ProcessFormatTools(sKey)
            Case "DisplayGrid", "SnapToGrid", "Rulers"
                tpl.ProcessViewTools(sKey, CType(tool, StateButtonTool).Checked)
            Case "Bold", "Italic", "Underline"
                tpl.ProcessFontStyle(sKey, CType(tool, StateButtonTool).Checked)
            Case "AlignLeft", "AlignCentre", "AlignRight"
                tpl.ProcessAlignHor(sKey)
            Case "AlignTop", "AlignMiddle", "AlignBottom"
                tpl.ProcessAlignVer(sKey)
            Case "FontColour", "FillColour", "LineColour"
                If Not ProcessToolClick Then Exit Sub
                Dim colour As Color = CType(tool, PopupColorPickerTool).SelectedColor
                If sKey = "FontColour" Then
                    tpl.ProcessNewFontColour(colour)
                ElseIf sKey = "FillColour" Then
                    tpl.ProcessFillColour(colour)
                Else
                    tpl.ProcessLineColour(colour)
                End If
            Case "FillStyle" : tpl.ProcessFillStyle()
            Case "LineWidth0", "LineWidth1", "LineWidth2", "LineWidth3", "LineWidth5", "LineWidth8"
                tpl.ProcessLineWidth(CSng(sKey.Substring(9)))
            Case "CounterPropsRC" : tpl.ProcessAddCounter(False)
            Case "DatePropsRC" : tpl.ProcessAddDate(False)
            Case "BarcodePropsRC" : tpl.ProcessAddBarcode(False)
        End Select
    End Sub

    Private Sub InsertClipArt(ByVal tpl As Template)
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Image Files |*.bmp;*.gif;*.jpg;*.jpeg;*.wmf;*.png;*.emf"
        If Labeler.ClipArtPath <> "" Then dlg.InitialDirectory = Labeler.ClipArtPath
        If dlg.ShowDialog() = DialogResult.OK Then tpl.InsertPicture(dlg.FileName)
    End Sub

#End Region

#Region " Labels "

    ''' <summary>
    ''' Makes a template in fTemplateCreate and opens a new label drawn for it.
    ''' </summary>
    Public Sub NewLabel()
        Dim fTem As New fTemplateCreate
        If fTem.CreateTemplate() Then ShowLabel(New fLabel, fTem.Template, 0)
    End Sub

    Private Sub ShowLabel(ByVal fLab As fLabel, ByVal oTem As FileClasses.Files.Templates, ByVal nOrientation As Integer)
        fLab.MdiParent = Me
        fLab.MyTemplate = oTem
        fLab.nTemplateOrientation = nOrientation
        If fLab.Text = "Label" Then fLab.Text = oTem.Name & " " & oTem.Number
        fLab.Template1.LoadTemplate(oTem)
        fLab.WindowState = FormWindowState.Maximized
        fLab.Show()
        fLab.FitLabel()
    End Sub

    ''' <summary>
    ''' Opens a saved label with the template it was drawn for. Returns Nothing when it can't.
    ''' </summary>
    Public Function OpenLabel(ByVal sPath As String) As fLabel
        If sPath = String.Empty Then Return Nothing
        Dim fLab As New fLabel
        ' The label file gives the orientation digit followed by the template's file name.
        Dim sInfo As String = fLab.Template1.LoadTemplate(sPath)
        If sInfo = String.Empty Then Return Nothing
        Dim oTem As FileClasses.Files.Templates = New FileClasses.Files().FindTemplate(sInfo.Substring(1))
        If oTem Is Nothing Then
            ShowError("The template " & sInfo.Substring(1) & " of " & sPath & " could not be found.")
            Return Nothing
        End If
        fLab.LabelSavePath = sPath
        fLab.LabelSaveName = IO.Path.GetFileNameWithoutExtension(sPath.Replace("\", "/"))
        fLab.Text = fLab.LabelSaveName
        ShowLabel(fLab, oTem, CInt(sInfo.Substring(0, 1)))
        Return fLab
    End Function

    ''' <summary>
    ''' Saves the label, asking for a path the first time or for Save As. Returns False when it was
    ''' not saved.
    ''' </summary>
    Public Function SaveLabel(ByVal fLab As fLabel, ByVal bSaveAs As Boolean) As Boolean
        Dim bSaved As Boolean
        If bSaveAs Then
            bSaved = fLab.Template1.SaveTemplateAs()
        Else
            bSaved = fLab.Template1.SaveTemplate()
        End If
        If bSaved Then
            fLab.Text = fLab.LabelSaveName
            Labeler.LogMessage("Saved " & fLab.LabelSavePath, False)
            ShowMRU()
        End If
        Return bSaved
    End Function

    ''' <summary>
    ''' Makes a new template from the label's one and moves the label onto it.
    ''' </summary>
    Public Sub ChangeTemplate(ByVal fLab As fLabel)
        Dim fTem As New fTemplateCreate(fLab.MyTemplate)
        If Not fTem.CreateTemplate() Then Exit Sub
        fLab.Template1.ResizeObjects(fLab.MyTemplate, fTem.Template)
        fLab.Template1.ChangeTemplate(fTem.Template)
        fLab.FitLabel()
        fLab.IsDirty = True
    End Sub

#End Region

#Region " Printing "

    ''' <summary>
    ''' Asks fPrint for the printer, copies, direction and labels, then prints one sheet per copy.
    ''' </summary>
    Public Sub PrintLabel(ByVal fLab As fLabel)
        Dim objPrint As New fPrint
        If Not TakePrintChoices(fLab, objPrint, False) Then Exit Sub
        Dim doc As PrintDocument = NewPrintDocument(fLab, objPrint, False)
        doc.Print()
    End Sub

    ''' <summary>
    ''' Shows the sheets as PrintLabel would print them, with every label drawn.
    ''' </summary>
    Public Sub PreviewLabel(ByVal fLab As fLabel)
        Dim objPrint As New fPrint
        If Not TakePrintChoices(fLab, objPrint, True) Then Exit Sub
        fPreview = New fPrintPreview(NewPrintDocument(fLab, objPrint, True))
        AddHandler fPreview.UltraToolbarsManager1.ToolClick, AddressOf Preview_ToolClick
        fPreview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows fPrint and gives the label its choices. Returns False when it was cancelled.
    ''' </summary>
    Private Function TakePrintChoices(ByVal fLab As fLabel, ByVal objPrint As fPrint, ByVal bPreview As Boolean) As Boolean
        nPrintPages = objPrint.PrintProperties(bPreview)
        If nPrintPages = 0 Then Return False
        Dim nLabels As Integer = CInt(fLab.MyTemplate.NumLabelsAcross * fLab.MyTemplate.NumLabelsDown)
        fLab.LabelsPrint = objPrint.PrintArray
        ' The sheet map fills PrintArray only when its tab was shown; labels it has not seen print.
        Do While fLab.LabelsPrint.Count < nLabels
            Dim lbl As New LabelsToPrint
            lbl.Number = fLab.LabelsPrint.Count + 1
            lbl.Print = True
            fLab.LabelsPrint.Add(lbl)
        Loop
        fLab.sLeftAdj = CSng(Val(objPrint.txtAdjLeft.Text))
        fLab.sTopAdj = CSng(Val(objPrint.txtAdjTop.Text))
        Return True
    End Function

    Private Function NewPrintDocument(ByVal fLab As fLabel, ByVal objPrint As fPrint, ByVal bPreview As Boolean) As PrintDocument
        fPrintLabel = fLab
        nPrintDirection = objPrint.cboPosition.SelectedIndex
        bIsPreview = bPreview
        Dim doc As New PrintDocument
        doc.DocumentName = fLab.Text
        If objPrint.sPrinter <> "" Then doc.PrinterSettings.PrinterName = objPrint.sPrinter
        AddHandler doc.BeginPrint, AddressOf Document_BeginPrint
        AddHandler doc.PrintPage, AddressOf Document_PrintPage
        Return doc
    End Function

    Private Sub Document_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        nPageNum = 0
    End Sub

    ''' <summary>
    ''' Each copy is one sheet; counters run on from sheet to sheet and Template resets them after
    ''' the last one.
    ''' </summary>
    Private Sub Document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        nPageNum += 1
        e.HasMorePages = nPageNum < nPrintPages
        If nPrintDirection = 1 Then
            fPrintLabel.Template1.SendObjectsToDeviceHor(e.Graphics, e, bIsPreview, nPageNum)
        Else
            fPrintLabel.Template1.SendObjectsToDevice(e.Graphics, e, bIsPreview, nPageNum)
        End If
    End Sub

    ''' <summary>
    ''' Runs after fPrintPreview's own handler, which has read Setup's copies and direction.
    ''' </summary>
    Private Sub Preview_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs)
        Select Case e.Tool.Key
            Case "PrintSetup"
                If fPreview.PrintCopies = 0 Then Exit Sub
                nPrintPages = fPreview.PrintCopies
                nPrintDirection = fPreview.PrintDirection
                fPreview.PrintPreviewControl1.InvalidatePreview()
            Case "Print"
                ' Mono's preview leaves its preview controller on the document, so name the printing one.
                Dim doc As PrintDocument = fPreview.PrintPreviewControl1.Document
                doc.PrintController = New StandardPrintController
                bIsPreview = False
                doc.Print()
                bIsPreview = True
        End Select
    End Sub

#End Region

End Class
