Partial Class fMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _fMain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fMain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fMain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents ToolPicker1 As ToolPicker
    Friend WithEvents cboFontName As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents cboFontSize As Infragistics.Win.UltraWinEditors.UltraComboEditor
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraToolbar1 As New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim PopupMenuTool1 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("FileMenu")
        Dim PopupMenuTool2 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("EditMenu")
        Dim PopupMenuTool3 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("FormatMenu")
        Dim PopupMenuTool4 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ViewMenu")
        Dim PopupMenuTool5 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("DrawMenu")
        Dim PopupMenuTool6 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("InsertMenu")
        Dim PopupMenuTool7 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("HelpMenu")
        Dim UltraToolbar2 As New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim ButtonTool1 As New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool2 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim ButtonTool3 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool4 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool5 As New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintPreview")
        Dim ButtonTool6 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim ButtonTool7 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim ButtonTool8 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim ButtonTool9 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim ButtonTool10 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim UltraToolbar3 As New Infragistics.Win.UltraWinToolbars.UltraToolbar("Drawing")
        Dim StateButtonTool1 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Select")
        Dim StateButtonTool2 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rotate")
        Dim StateButtonTool3 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rectangle")
        Dim StateButtonTool4 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("RoundedRectangle")
        Dim StateButtonTool5 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Ellipse")
        Dim StateButtonTool6 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Pie")
        Dim StateButtonTool7 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Line")
        Dim StateButtonTool8 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Polygon")
        Dim StateButtonTool9 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Text")
        Dim StateButtonTool10 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("MultiText")
        Dim StateButtonTool11 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoxedText")
        Dim StateButtonTool12 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoundedText")
        Dim UltraToolbar4 As New Infragistics.Win.UltraWinToolbars.UltraToolbar("Format")
        Dim PopupColorPickerTool1 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("FillColour")
        Dim ButtonTool11 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FillStyle")
        Dim PopupColorPickerTool2 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("LineColour")
        Dim PopupMenuTool8 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("LineWidth")
        Dim UltraToolbar5 As New Infragistics.Win.UltraWinToolbars.UltraToolbar("Text")
        Dim ControlContainerTool1 As New Infragistics.Win.UltraWinToolbars.ControlContainerTool("FontName")
        Dim ControlContainerTool2 As New Infragistics.Win.UltraWinToolbars.ControlContainerTool("FontSize")
        Dim StateButtonTool13 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Bold")
        Dim StateButtonTool14 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Italic")
        Dim StateButtonTool15 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Underline")
        Dim StateButtonTool16 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignLeft")
        Dim StateButtonTool17 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignCentre")
        Dim StateButtonTool18 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignRight")
        Dim StateButtonTool19 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignTop")
        Dim StateButtonTool20 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignMiddle")
        Dim StateButtonTool21 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignBottom")
        Dim PopupColorPickerTool3 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("FontColour")
        Dim ButtonTool12 As New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool13 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim ButtonTool14 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool15 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SaveAs")
        Dim ButtonTool16 As New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeTemplate")
        Dim ButtonTool17 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool18 As New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintPreview")
        Dim ButtonTool19 As New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintSetup")
        Dim ButtonTool20 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU1")
        Dim ButtonTool21 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU2")
        Dim ButtonTool22 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU3")
        Dim ButtonTool23 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU4")
        Dim ButtonTool24 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim ButtonTool25 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim ButtonTool26 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim ButtonTool27 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim ButtonTool28 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim ButtonTool29 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim ButtonTool30 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool31 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool32 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Duplicate")
        Dim ButtonTool33 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BringToFront")
        Dim ButtonTool34 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SendToBack")
        Dim ButtonTool35 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BringForward")
        Dim ButtonTool36 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SendBackward")
        Dim ButtonTool37 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FlipHor")
        Dim ButtonTool38 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FlipVer")
        Dim ButtonTool39 As New Infragistics.Win.UltraWinToolbars.ButtonTool("RotateLeft")
        Dim ButtonTool40 As New Infragistics.Win.UltraWinToolbars.ButtonTool("RotateRight")
        Dim ButtonTool41 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CentreHor")
        Dim ButtonTool42 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CentreVer")
        Dim ButtonTool43 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FillStyle")
        Dim ButtonTool44 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth0")
        Dim ButtonTool45 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth1")
        Dim ButtonTool46 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth2")
        Dim ButtonTool47 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth3")
        Dim ButtonTool48 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth5")
        Dim ButtonTool49 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth8")
        Dim StateButtonTool22 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("DisplayGrid")
        Dim StateButtonTool23 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("SnapToGrid")
        Dim StateButtonTool24 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rulers")
        Dim StateButtonTool25 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Select")
        Dim StateButtonTool26 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rotate")
        Dim StateButtonTool27 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rectangle")
        Dim StateButtonTool28 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("RoundedRectangle")
        Dim StateButtonTool29 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Ellipse")
        Dim StateButtonTool30 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Pie")
        Dim StateButtonTool31 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Line")
        Dim StateButtonTool32 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Polygon")
        Dim StateButtonTool33 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Text")
        Dim StateButtonTool34 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("MultiText")
        Dim StateButtonTool35 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoxedText")
        Dim StateButtonTool36 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoundedText")
        Dim ButtonTool50 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Image")
        Dim ButtonTool51 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Barcode")
        Dim ButtonTool52 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Counter")
        Dim ButtonTool53 As New Infragistics.Win.UltraWinToolbars.ButtonTool("DateTime")
        Dim ButtonTool54 As New Infragistics.Win.UltraWinToolbars.ButtonTool("ClipArt")
        Dim ButtonTool55 As New Infragistics.Win.UltraWinToolbars.ButtonTool("UserGuide")
        Dim ButtonTool56 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Register")
        Dim ButtonTool57 As New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim ButtonTool58 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CounterPropsRC")
        Dim ButtonTool59 As New Infragistics.Win.UltraWinToolbars.ButtonTool("DatePropsRC")
        Dim ButtonTool60 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BarcodePropsRC")
        Dim ControlContainerTool3 As New Infragistics.Win.UltraWinToolbars.ControlContainerTool("FontName")
        Dim ControlContainerTool4 As New Infragistics.Win.UltraWinToolbars.ControlContainerTool("FontSize")
        Dim StateButtonTool37 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Bold")
        Dim StateButtonTool38 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Italic")
        Dim StateButtonTool39 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Underline")
        Dim StateButtonTool40 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignLeft")
        Dim StateButtonTool41 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignCentre")
        Dim StateButtonTool42 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignRight")
        Dim StateButtonTool43 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignTop")
        Dim StateButtonTool44 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignMiddle")
        Dim StateButtonTool45 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("AlignBottom")
        Dim PopupColorPickerTool4 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("FontColour")
        Dim PopupColorPickerTool5 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("FillColour")
        Dim PopupColorPickerTool6 As New Infragistics.Win.UltraWinToolbars.PopupColorPickerTool("LineColour")
        Dim PopupMenuTool9 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("FileMenu")
        Dim ButtonTool61 As New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool62 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Open")
        Dim ButtonTool63 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool64 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SaveAs")
        Dim ButtonTool65 As New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeTemplate")
        Dim ButtonTool66 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool67 As New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintPreview")
        Dim ButtonTool68 As New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintSetup")
        Dim ButtonTool69 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU1")
        Dim ButtonTool70 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU2")
        Dim ButtonTool71 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU3")
        Dim ButtonTool72 As New Infragistics.Win.UltraWinToolbars.ButtonTool("MRU4")
        Dim ButtonTool73 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Exit")
        Dim PopupMenuTool10 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("EditMenu")
        Dim ButtonTool74 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Undo")
        Dim ButtonTool75 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Redo")
        Dim ButtonTool76 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim ButtonTool77 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim ButtonTool78 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim ButtonTool79 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool80 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool81 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Duplicate")
        Dim PopupMenuTool11 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("FormatMenu")
        Dim ButtonTool82 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BringToFront")
        Dim ButtonTool83 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SendToBack")
        Dim ButtonTool84 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BringForward")
        Dim ButtonTool85 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SendBackward")
        Dim ButtonTool86 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FlipHor")
        Dim ButtonTool87 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FlipVer")
        Dim ButtonTool88 As New Infragistics.Win.UltraWinToolbars.ButtonTool("RotateLeft")
        Dim ButtonTool89 As New Infragistics.Win.UltraWinToolbars.ButtonTool("RotateRight")
        Dim ButtonTool90 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CentreHor")
        Dim ButtonTool91 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CentreVer")
        Dim ButtonTool92 As New Infragistics.Win.UltraWinToolbars.ButtonTool("FillStyle")
        Dim PopupMenuTool12 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("LineWidth")
        Dim PopupMenuTool13 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ViewMenu")
        Dim StateButtonTool46 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("DisplayGrid")
        Dim StateButtonTool47 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("SnapToGrid")
        Dim StateButtonTool48 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rulers")
        Dim PopupMenuTool14 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("DrawMenu")
        Dim StateButtonTool49 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Select")
        Dim StateButtonTool50 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rotate")
        Dim StateButtonTool51 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Rectangle")
        Dim StateButtonTool52 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("RoundedRectangle")
        Dim StateButtonTool53 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Ellipse")
        Dim StateButtonTool54 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Pie")
        Dim StateButtonTool55 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Line")
        Dim StateButtonTool56 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Polygon")
        Dim StateButtonTool57 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("Text")
        Dim StateButtonTool58 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("MultiText")
        Dim StateButtonTool59 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoxedText")
        Dim StateButtonTool60 As New Infragistics.Win.UltraWinToolbars.StateButtonTool("BoundedText")
        Dim PopupMenuTool15 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("InsertMenu")
        Dim ButtonTool93 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Image")
        Dim ButtonTool94 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Barcode")
        Dim ButtonTool95 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Counter")
        Dim ButtonTool96 As New Infragistics.Win.UltraWinToolbars.ButtonTool("DateTime")
        Dim ButtonTool97 As New Infragistics.Win.UltraWinToolbars.ButtonTool("ClipArt")
        Dim PopupMenuTool16 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("HelpMenu")
        Dim ButtonTool98 As New Infragistics.Win.UltraWinToolbars.ButtonTool("UserGuide")
        Dim ButtonTool99 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Register")
        Dim ButtonTool100 As New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim PopupMenuTool17 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("LineWidth")
        Dim ButtonTool101 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth0")
        Dim ButtonTool102 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth1")
        Dim ButtonTool103 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth2")
        Dim ButtonTool104 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth3")
        Dim ButtonTool105 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth5")
        Dim ButtonTool106 As New Infragistics.Win.UltraWinToolbars.ButtonTool("LineWidth8")
        Dim PopupMenuTool18 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("RightClickMenu")
        Dim ButtonTool107 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Cut")
        Dim ButtonTool108 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Copy")
        Dim ButtonTool109 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool110 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BringToFront")
        Dim ButtonTool111 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SendToBack")
        Dim ButtonTool112 As New Infragistics.Win.UltraWinToolbars.ButtonTool("CounterPropsRC")
        Dim ButtonTool113 As New Infragistics.Win.UltraWinToolbars.ButtonTool("DatePropsRC")
        Dim ButtonTool114 As New Infragistics.Win.UltraWinToolbars.ButtonTool("BarcodePropsRC")
        Dim PopupMenuTool19 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("RightClickMenuNO")
        Dim ButtonTool115 As New Infragistics.Win.UltraWinToolbars.ButtonTool("Paste")
        Dim ButtonTool116 As New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._fMain_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fMain_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fMain_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.ToolPicker1 = New ToolPicker
        Me.cboFontName = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor
        Me.cboFontSize = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFontName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboFontName
        '
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(144, 21)
        Me.cboFontName.Text = "Arial"
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(48, 21)
        Me.cboFontSize.Text = "10"
        '
        'utmMain
        '
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.IsMainMenuBar = True
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Text = "Menu Bar"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, _
            PopupMenuTool2, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5, PopupMenuTool6, _
            PopupMenuTool7})
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        ButtonTool6.InstanceProps.IsFirstInGroup = True
        ButtonTool9.InstanceProps.IsFirstInGroup = True
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 1
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Text = "Standard"
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, _
            ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, _
            ButtonTool9, ButtonTool10})
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 2
        UltraToolbar3.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar3.Text = "Drawing"
        UltraToolbar3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool1, _
            StateButtonTool2, StateButtonTool3, StateButtonTool4, StateButtonTool5, StateButtonTool6, _
            StateButtonTool7, StateButtonTool8, StateButtonTool9, StateButtonTool10, StateButtonTool11, _
            StateButtonTool12})
        UltraToolbar4.DockedColumn = 0
        UltraToolbar4.DockedRow = 3
        UltraToolbar4.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar4.Text = "Format"
        UltraToolbar4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupColorPickerTool1, _
            ButtonTool11, PopupColorPickerTool2, PopupMenuTool8})
        StateButtonTool13.InstanceProps.IsFirstInGroup = True
        StateButtonTool16.InstanceProps.IsFirstInGroup = True
        StateButtonTool19.InstanceProps.IsFirstInGroup = True
        PopupColorPickerTool3.InstanceProps.IsFirstInGroup = True
        UltraToolbar5.DockedColumn = 0
        UltraToolbar5.DockedRow = 4
        UltraToolbar5.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar5.Text = "Text"
        UltraToolbar5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ControlContainerTool1, _
            ControlContainerTool2, StateButtonTool13, StateButtonTool14, StateButtonTool15, _
            StateButtonTool16, StateButtonTool17, StateButtonTool18, StateButtonTool19, _
            StateButtonTool20, StateButtonTool21, PopupColorPickerTool3})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, _
            UltraToolbar2, UltraToolbar3, UltraToolbar4, UltraToolbar5})
        ButtonTool12.SharedProps.Caption = "&New Label..."
        ButtonTool13.SharedProps.Caption = "&Open..."
        ButtonTool14.SharedProps.Caption = "&Save"
        ButtonTool15.SharedProps.Caption = "Save &As..."
        ButtonTool16.SharedProps.Caption = "Change &Template..."
        ButtonTool17.SharedProps.Caption = "&Print..."
        ButtonTool18.SharedProps.Caption = "Print Pre&view..."
        ButtonTool19.SharedProps.Caption = "Print Set&up..."
        ButtonTool20.SharedProps.Caption = "MRU1"
        ButtonTool20.SharedProps.Visible = False
        ButtonTool21.SharedProps.Caption = "MRU2"
        ButtonTool21.SharedProps.Visible = False
        ButtonTool22.SharedProps.Caption = "MRU3"
        ButtonTool22.SharedProps.Visible = False
        ButtonTool23.SharedProps.Caption = "MRU4"
        ButtonTool23.SharedProps.Visible = False
        ButtonTool24.SharedProps.Caption = "E&xit"
        ButtonTool25.SharedProps.Caption = "&Undo"
        ButtonTool26.SharedProps.Caption = "&Redo"
        ButtonTool27.SharedProps.Caption = "Cu&t"
        ButtonTool28.SharedProps.Caption = "&Copy"
        ButtonTool29.SharedProps.Caption = "&Paste"
        ButtonTool30.SharedProps.Caption = "&Delete"
        ButtonTool31.SharedProps.Caption = "Select &All"
        ButtonTool32.SharedProps.Caption = "D&uplicate"
        ButtonTool33.SharedProps.Caption = "Bring to &Front"
        ButtonTool34.SharedProps.Caption = "Send to &Back"
        ButtonTool35.SharedProps.Caption = "Bring F&orward"
        ButtonTool36.SharedProps.Caption = "Send Back&ward"
        ButtonTool37.SharedProps.Caption = "Flip &Horizontal"
        ButtonTool38.SharedProps.Caption = "Flip &Vertical"
        ButtonTool39.SharedProps.Caption = "Rotate &Left"
        ButtonTool40.SharedProps.Caption = "Rotate &Right"
        ButtonTool41.SharedProps.Caption = "Centre Hori&zontally"
        ButtonTool42.SharedProps.Caption = "Centre V&ertically"
        ButtonTool43.SharedProps.Caption = "Fill &Style..."
        ButtonTool44.SharedProps.Caption = "None"
        ButtonTool45.SharedProps.Caption = "1 pt"
        ButtonTool46.SharedProps.Caption = "2 pt"
        ButtonTool47.SharedProps.Caption = "3 pt"
        ButtonTool48.SharedProps.Caption = "5 pt"
        ButtonTool49.SharedProps.Caption = "8 pt"
        StateButtonTool22.SharedProps.Caption = "&Grid"
        StateButtonTool22.Checked = True
        StateButtonTool23.SharedProps.Caption = "&Snap to Grid"
        StateButtonTool23.Checked = True
        StateButtonTool24.SharedProps.Caption = "&Rulers"
        StateButtonTool24.Checked = True
        StateButtonTool25.SharedProps.Caption = "Select"
        StateButtonTool25.OptionSetKey = "DrawTools"
        StateButtonTool25.Checked = True
        StateButtonTool26.SharedProps.Caption = "Rotate"
        StateButtonTool26.OptionSetKey = "DrawTools"
        StateButtonTool27.SharedProps.Caption = "Rectangle"
        StateButtonTool27.OptionSetKey = "DrawTools"
        StateButtonTool28.SharedProps.Caption = "Rounded Rectangle"
        StateButtonTool28.OptionSetKey = "DrawTools"
        StateButtonTool29.SharedProps.Caption = "Ellipse"
        StateButtonTool29.OptionSetKey = "DrawTools"
        StateButtonTool30.SharedProps.Caption = "Pie"
        StateButtonTool30.OptionSetKey = "DrawTools"
        StateButtonTool31.SharedProps.Caption = "Line"
        StateButtonTool31.OptionSetKey = "DrawTools"
        StateButtonTool32.SharedProps.Caption = "Polygon"
        StateButtonTool32.OptionSetKey = "DrawTools"
        StateButtonTool33.SharedProps.Caption = "Text"
        StateButtonTool33.OptionSetKey = "DrawTools"
        StateButtonTool34.SharedProps.Caption = "Multi-line Text"
        StateButtonTool34.OptionSetKey = "DrawTools"
        StateButtonTool35.SharedProps.Caption = "Boxed Text"
        StateButtonTool35.OptionSetKey = "DrawTools"
        StateButtonTool36.SharedProps.Caption = "Bounded Text"
        StateButtonTool36.OptionSetKey = "DrawTools"
        ButtonTool50.SharedProps.Caption = "&Image..."
        ButtonTool51.SharedProps.Caption = "&Barcode..."
        ButtonTool52.SharedProps.Caption = "&Counter..."
        ButtonTool53.SharedProps.Caption = "&Date/Time..."
        ButtonTool54.SharedProps.Caption = "Clip &Art..."
        ButtonTool55.SharedProps.Caption = "&User Guide"
        ButtonTool56.SharedProps.Caption = "&Register..."
        ButtonTool57.SharedProps.Caption = "&About The Labeler"
        ButtonTool58.SharedProps.Caption = "Counter Properties..."
        ButtonTool59.SharedProps.Caption = "Date/Time Properties..."
        ButtonTool60.SharedProps.Caption = "Barcode Properties..."
        ControlContainerTool3.SharedProps.Caption = "Font"
        ControlContainerTool3.Control = Me.cboFontName
        ControlContainerTool4.SharedProps.Caption = "Size"
        ControlContainerTool4.Control = Me.cboFontSize
        StateButtonTool37.SharedProps.Caption = "B"
        StateButtonTool38.SharedProps.Caption = "I"
        StateButtonTool39.SharedProps.Caption = "U"
        StateButtonTool40.SharedProps.Caption = "Left"
        StateButtonTool40.OptionSetKey = "HAlign"
        StateButtonTool41.SharedProps.Caption = "Centre"
        StateButtonTool41.OptionSetKey = "HAlign"
        StateButtonTool42.SharedProps.Caption = "Right"
        StateButtonTool42.OptionSetKey = "HAlign"
        StateButtonTool43.SharedProps.Caption = "Top"
        StateButtonTool43.OptionSetKey = "VAlign"
        StateButtonTool44.SharedProps.Caption = "Middle"
        StateButtonTool44.OptionSetKey = "VAlign"
        StateButtonTool45.SharedProps.Caption = "Bottom"
        StateButtonTool45.OptionSetKey = "VAlign"
        PopupColorPickerTool4.SharedProps.Caption = "Font Colour"
        PopupColorPickerTool5.SharedProps.Caption = "Fill Colour"
        PopupColorPickerTool6.SharedProps.Caption = "Line Colour"
        ButtonTool65.InstanceProps.IsFirstInGroup = True
        ButtonTool66.InstanceProps.IsFirstInGroup = True
        ButtonTool69.InstanceProps.IsFirstInGroup = True
        ButtonTool73.InstanceProps.IsFirstInGroup = True
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool61, _
            ButtonTool62, ButtonTool63, ButtonTool64, ButtonTool65, ButtonTool66, ButtonTool67, _
            ButtonTool68, ButtonTool69, ButtonTool70, ButtonTool71, ButtonTool72, ButtonTool73})
        PopupMenuTool9.SharedProps.Caption = "&File"
        ButtonTool76.InstanceProps.IsFirstInGroup = True
        ButtonTool80.InstanceProps.IsFirstInGroup = True
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool74, _
            ButtonTool75, ButtonTool76, ButtonTool77, ButtonTool78, ButtonTool79, ButtonTool80, _
            ButtonTool81})
        PopupMenuTool10.SharedProps.Caption = "&Edit"
        ButtonTool86.InstanceProps.IsFirstInGroup = True
        ButtonTool90.InstanceProps.IsFirstInGroup = True
        ButtonTool92.InstanceProps.IsFirstInGroup = True
        PopupMenuTool11.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool82, _
            ButtonTool83, ButtonTool84, ButtonTool85, ButtonTool86, ButtonTool87, ButtonTool88, _
            ButtonTool89, ButtonTool90, ButtonTool91, ButtonTool92, PopupMenuTool12})
        PopupMenuTool11.SharedProps.Caption = "F&ormat"
        PopupMenuTool13.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool46, _
            StateButtonTool47, StateButtonTool48})
        PopupMenuTool13.SharedProps.Caption = "&View"
        StateButtonTool51.InstanceProps.IsFirstInGroup = True
        StateButtonTool57.InstanceProps.IsFirstInGroup = True
        PopupMenuTool14.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool49, _
            StateButtonTool50, StateButtonTool51, StateButtonTool52, StateButtonTool53, _
            StateButtonTool54, StateButtonTool55, StateButtonTool56, StateButtonTool57, _
            StateButtonTool58, StateButtonTool59, StateButtonTool60})
        PopupMenuTool14.SharedProps.Caption = "&Tools"
        ButtonTool97.InstanceProps.IsFirstInGroup = True
        PopupMenuTool15.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool93, _
            ButtonTool94, ButtonTool95, ButtonTool96, ButtonTool97})
        PopupMenuTool15.SharedProps.Caption = "&Insert"
        ButtonTool100.InstanceProps.IsFirstInGroup = True
        PopupMenuTool16.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool98, _
            ButtonTool99, ButtonTool100})
        PopupMenuTool16.SharedProps.Caption = "&Help"
        PopupMenuTool17.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool101, _
            ButtonTool102, ButtonTool103, ButtonTool104, ButtonTool105, ButtonTool106})
        PopupMenuTool17.SharedProps.Caption = "Line &Width"
        ButtonTool110.InstanceProps.IsFirstInGroup = True
        ButtonTool112.InstanceProps.IsFirstInGroup = True
        PopupMenuTool18.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool107, _
            ButtonTool108, ButtonTool109, ButtonTool110, ButtonTool111, ButtonTool112, ButtonTool113, _
            ButtonTool114})
        PopupMenuTool18.SharedProps.Caption = "Object"
        PopupMenuTool19.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool115, _
            ButtonTool116})
        PopupMenuTool19.SharedProps.Caption = "Label"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool12, _
            ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18, _
            ButtonTool19, ButtonTool20, ButtonTool21, ButtonTool22, ButtonTool23, ButtonTool24, _
            ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30, _
            ButtonTool31, ButtonTool32, ButtonTool33, ButtonTool34, ButtonTool35, ButtonTool36, _
            ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41, ButtonTool42, _
            ButtonTool43, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, ButtonTool48, _
            ButtonTool49, StateButtonTool22, StateButtonTool23, StateButtonTool24, StateButtonTool25, _
            StateButtonTool26, StateButtonTool27, StateButtonTool28, StateButtonTool29, _
            StateButtonTool30, StateButtonTool31, StateButtonTool32, StateButtonTool33, _
            StateButtonTool34, StateButtonTool35, StateButtonTool36, ButtonTool50, ButtonTool51, _
            ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57, _
            ButtonTool58, ButtonTool59, ButtonTool60, ControlContainerTool3, ControlContainerTool4, _
            StateButtonTool37, StateButtonTool38, StateButtonTool39, StateButtonTool40, _
            StateButtonTool41, StateButtonTool42, StateButtonTool43, StateButtonTool44, _
            StateButtonTool45, PopupColorPickerTool4, PopupColorPickerTool5, PopupColorPickerTool6, _
            PopupMenuTool9, PopupMenuTool10, PopupMenuTool11, PopupMenuTool13, PopupMenuTool14, _
            PopupMenuTool15, PopupMenuTool16, PopupMenuTool17, PopupMenuTool18, PopupMenuTool19})
        '
        '_fMain_Toolbars_Dock_Area_Left
        '
        Me._fMain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._fMain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._fMain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 120)
        Me._fMain_Toolbars_Dock_Area_Left.Name = "_fMain_Toolbars_Dock_Area_Left"
        Me._fMain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 424)
        Me._fMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_fMain_Toolbars_Dock_Area_Right
        '
        Me._fMain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._fMain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._fMain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(800, 120)
        Me._fMain_Toolbars_Dock_Area_Right.Name = "_fMain_Toolbars_Dock_Area_Right"
        Me._fMain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 424)
        Me._fMain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_fMain_Toolbars_Dock_Area_Top
        '
        Me._fMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._fMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._fMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._fMain_Toolbars_Dock_Area_Top.Name = "_fMain_Toolbars_Dock_Area_Top"
        Me._fMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(800, 120)
        Me._fMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_fMain_Toolbars_Dock_Area_Bottom
        '
        Me._fMain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._fMain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._fMain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 544)
        Me._fMain_Toolbars_Dock_Area_Bottom.Name = "_fMain_Toolbars_Dock_Area_Bottom"
        Me._fMain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(800, 0)
        Me._fMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'UltraStatusBar1
        '
        Me.UltraStatusBar1.Location = New System.Drawing.Point(0, 544)
        Me.UltraStatusBar1.Name = "UltraStatusBar1"
        UltraStatusPanel1.Key = "tooltip"
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        Me.UltraStatusBar1.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1})
        Me.UltraStatusBar1.Size = New System.Drawing.Size(800, 23)
        Me.UltraStatusBar1.TabIndex = 5
        '
        'ToolPicker1
        '
        Me.ToolPicker1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolPicker1.Location = New System.Drawing.Point(0, 120)
        Me.ToolPicker1.Name = "ToolPicker1"
        Me.ToolPicker1.Size = New System.Drawing.Size(96, 424)
        Me.ToolPicker1.TabIndex = 6
        '
        'fMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(800, 740)
        Me.Controls.Add(Me.ToolPicker1)
        Me.Controls.Add(Me._fMain_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._fMain_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._fMain_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._fMain_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.UltraStatusBar1)
        Me.IsMdiContainer = True
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "The Labeler"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFontName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
