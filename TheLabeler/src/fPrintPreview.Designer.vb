Partial Class fPrintPreview
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _fPrintPreview_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fPrintPreview_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fPrintPreview_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _fPrintPreview_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager
        Me.components = New System.ComponentModel.Container()
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintSetup")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Appearance1 = New Infragistics.Win.Appearance
        resources = New System.Resources.ResourceManager(GetType(fPrintPreview))
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintSetup")
        Appearance2 = New Infragistics.Win.Appearance
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._fPrintPreview_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fPrintPreview_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fPrintPreview_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(0, 24)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(592, 566)
        Me.PrintPreviewControl1.TabIndex = 0
        Me.PrintPreviewControl1.Zoom = 0.3
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.MdiMergeable = False
        Me.UltraToolbarsManager1.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Text = "Standard"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        Me.UltraToolbarsManager1.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.UltraToolbarsManager1.ToolbarSettings.PaddingLeft = 10
        Me.UltraToolbarsManager1.ToolbarSettings.PaddingRight = 10
        Me.UltraToolbarsManager1.ToolbarSettings.ToolSpacing = 10
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance1
        ButtonTool3.SharedProps.Caption = "Print..."
        ButtonTool3.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool4.SharedProps.Caption = "Setup..."
        ButtonTool4.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.UltraToolbarsManager1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
        '
        '_fPrintPreview_Toolbars_Dock_Area_Left
        '
        Me._fPrintPreview_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._fPrintPreview_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._fPrintPreview_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._fPrintPreview_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fPrintPreview_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._fPrintPreview_Toolbars_Dock_Area_Left.Name = "_fPrintPreview_Toolbars_Dock_Area_Left"
        Me._fPrintPreview_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 566)
        Me._fPrintPreview_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_fPrintPreview_Toolbars_Dock_Area_Right
        '
        Me._fPrintPreview_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._fPrintPreview_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._fPrintPreview_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._fPrintPreview_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fPrintPreview_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(592, 24)
        Me._fPrintPreview_Toolbars_Dock_Area_Right.Name = "_fPrintPreview_Toolbars_Dock_Area_Right"
        Me._fPrintPreview_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 566)
        Me._fPrintPreview_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_fPrintPreview_Toolbars_Dock_Area_Top
        '
        Me._fPrintPreview_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._fPrintPreview_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._fPrintPreview_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._fPrintPreview_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fPrintPreview_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._fPrintPreview_Toolbars_Dock_Area_Top.Name = "_fPrintPreview_Toolbars_Dock_Area_Top"
        Me._fPrintPreview_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(592, 24)
        Me._fPrintPreview_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_fPrintPreview_Toolbars_Dock_Area_Bottom
        '
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 590)
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.Name = "_fPrintPreview_Toolbars_Dock_Area_Bottom"
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(592, 0)
        Me._fPrintPreview_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'fPrintPreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 590)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me._fPrintPreview_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._fPrintPreview_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._fPrintPreview_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._fPrintPreview_Toolbars_Dock_Area_Bottom)
        Me.Name = "fPrintPreview"
        Me.Text = "Print Preview"
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
