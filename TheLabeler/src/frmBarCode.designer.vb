Partial Class frmBarCode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboBarType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtBarText As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboCode128Set As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboAlign As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents picBackColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents picForeColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents nedHeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents nedWidth As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkTransparent As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkShowGuard As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkShowQuietZone As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkShowText As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents axBarcode As AxQuabeVex.AxActiveBC
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnFont As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents picTextColor As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboTextAlign As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents chkTextTop As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkShowStop As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkCalcCheck As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkShowCheck As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkEANTextInterval As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBarCode))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.picBackColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.picForeColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.nedHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.nedWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboAlign = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboCode128Set = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboBarType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtBarText = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkShowQuietZone = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkShowGuard = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkTransparent = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.axBarcode = New AxQuabeVex.AxActiveBC
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnFont = New Infragistics.Win.Misc.UltraButton
        Me.cboTextAlign = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.picTextColor = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.chkShowText = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkCalcCheck = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkShowStop = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkTextTop = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkShowCheck = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkEANTextInterval = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnOk = New Infragistics.Win.Misc.UltraButton
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.picBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCode128Set, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBarType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.axBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.cboTextAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.picBackColor)
        Me.UltraTabPageControl1.Controls.Add(Me.picForeColor)
        Me.UltraTabPageControl1.Controls.Add(Me.nedHeight)
        Me.UltraTabPageControl1.Controls.Add(Me.nedWidth)
        Me.UltraTabPageControl1.Controls.Add(Me.Label9)
        Me.UltraTabPageControl1.Controls.Add(Me.Label8)
        Me.UltraTabPageControl1.Controls.Add(Me.cboAlign)
        Me.UltraTabPageControl1.Controls.Add(Me.cboCode128Set)
        Me.UltraTabPageControl1.Controls.Add(Me.cboBarType)
        Me.UltraTabPageControl1.Controls.Add(Me.txtBarText)
        Me.UltraTabPageControl1.Controls.Add(Me.Label7)
        Me.UltraTabPageControl1.Controls.Add(Me.Label6)
        Me.UltraTabPageControl1.Controls.Add(Me.Label5)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.Label2)
        Me.UltraTabPageControl1.Controls.Add(Me.Label1)
        Me.UltraTabPageControl1.Controls.Add(Me.chkShowQuietZone)
        Me.UltraTabPageControl1.Controls.Add(Me.chkShowGuard)
        Me.UltraTabPageControl1.Controls.Add(Me.chkTransparent)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(596, 326)
        '
        'picBackColor
        '
        Me.picBackColor.Color = System.Drawing.Color.Silver
        Me.picBackColor.Location = New System.Drawing.Point(128, 176)
        Me.picBackColor.Name = "picBackColor"
        Me.picBackColor.Size = New System.Drawing.Size(104, 21)
        Me.picBackColor.TabIndex = 24
        Me.picBackColor.Text = "Silver"
        '
        'picForeColor
        '
        Me.picForeColor.Color = System.Drawing.Color.Black
        Me.picForeColor.Location = New System.Drawing.Point(128, 144)
        Me.picForeColor.Name = "picForeColor"
        Me.picForeColor.Size = New System.Drawing.Size(104, 21)
        Me.picForeColor.TabIndex = 23
        Me.picForeColor.Text = "Black"
        '
        'nedHeight
        '
        Me.nedHeight.Location = New System.Drawing.Point(440, 288)
        Me.nedHeight.Name = "nedHeight"
        Me.nedHeight.Size = New System.Drawing.Size(24, 21)
        Me.nedHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nedHeight.TabIndex = 22
        '
        'nedWidth
        '
        Me.nedWidth.Location = New System.Drawing.Point(360, 288)
        Me.nedWidth.Name = "nedWidth"
        Me.nedWidth.Size = New System.Drawing.Size(24, 21)
        Me.nedWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.nedWidth.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(312, 288)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 23)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Width"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(392, 288)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 23)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Height"
        '
        'cboAlign
        '
        Me.cboAlign.Location = New System.Drawing.Point(128, 112)
        Me.cboAlign.Name = "cboAlign"
        Me.cboAlign.Size = New System.Drawing.Size(72, 21)
        Me.cboAlign.TabIndex = 13
        Me.cboAlign.Text = "UltraComboEditor4"
        '
        'cboCode128Set
        '
        Me.cboCode128Set.Location = New System.Drawing.Point(128, 80)
        Me.cboCode128Set.Name = "cboCode128Set"
        Me.cboCode128Set.Size = New System.Drawing.Size(72, 21)
        Me.cboCode128Set.TabIndex = 11
        Me.cboCode128Set.Text = "UltraComboEditor2"
        '
        'cboBarType
        '
        Me.cboBarType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboBarType.Location = New System.Drawing.Point(128, 48)
        Me.cboBarType.Name = "cboBarType"
        Me.cboBarType.Size = New System.Drawing.Size(136, 21)
        Me.cboBarType.TabIndex = 10
        Me.cboBarType.Text = Nothing
        '
        'txtBarText
        '
        Me.txtBarText.Location = New System.Drawing.Point(128, 16)
        Me.txtBarText.Name = "txtBarText"
        Me.txtBarText.Size = New System.Drawing.Size(136, 21)
        Me.txtBarText.TabIndex = 9
        Me.txtBarText.Text = "01234"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Back Colour"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Fore Colour"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(16, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Bar Align"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Code 128 char set"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Barcode type"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Barcode"
        '
        'chkShowQuietZone
        '
        Me.chkShowQuietZone.BackColor = System.Drawing.Color.Transparent
        Me.chkShowQuietZone.Location = New System.Drawing.Point(16, 264)
        Me.chkShowQuietZone.Name = "chkShowQuietZone"
        Me.chkShowQuietZone.TabIndex = 5
        Me.chkShowQuietZone.Text = "Show Quiet Zone"
        '
        'chkShowGuard
        '
        Me.chkShowGuard.BackColor = System.Drawing.Color.Transparent
        Me.chkShowGuard.Location = New System.Drawing.Point(16, 240)
        Me.chkShowGuard.Name = "chkShowGuard"
        Me.chkShowGuard.TabIndex = 4
        Me.chkShowGuard.Text = "Show Guard"
        '
        'chkTransparent
        '
        Me.chkTransparent.BackColor = System.Drawing.Color.Transparent
        Me.chkTransparent.Location = New System.Drawing.Point(16, 216)
        Me.chkTransparent.Name = "chkTransparent"
        Me.chkTransparent.TabIndex = 3
        Me.chkTransparent.Text = "Transparent"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.axBarcode)
        Me.GroupBox1.Location = New System.Drawing.Point(288, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 264)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Preview"
        '
        'axBarcode
        '
        Me.axBarcode.ContainingControl = Me
        Me.axBarcode.Location = New System.Drawing.Point(16, 72)
        Me.axBarcode.Name = "axBarcode"
        Me.axBarcode.OcxState = CType(resources.GetObject("axBarcode.OcxState"), AxQuabeVex.AxActiveBC.State)
        Me.axBarcode.Size = New System.Drawing.Size(264, 120)
        Me.axBarcode.TabIndex = 2
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Label12)
        Me.UltraTabPageControl2.Controls.Add(Me.btnFont)
        Me.UltraTabPageControl2.Controls.Add(Me.cboTextAlign)
        Me.UltraTabPageControl2.Controls.Add(Me.Label11)
        Me.UltraTabPageControl2.Controls.Add(Me.Label10)
        Me.UltraTabPageControl2.Controls.Add(Me.picTextColor)
        Me.UltraTabPageControl2.Controls.Add(Me.chkShowText)
        Me.UltraTabPageControl2.Controls.Add(Me.chkCalcCheck)
        Me.UltraTabPageControl2.Controls.Add(Me.chkShowStop)
        Me.UltraTabPageControl2.Controls.Add(Me.chkTextTop)
        Me.UltraTabPageControl2.Controls.Add(Me.chkShowCheck)
        Me.UltraTabPageControl2.Controls.Add(Me.chkEANTextInterval)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(596, 326)
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Font"
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(104, 120)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(96, 24)
        Me.btnFont.TabIndex = 20
        Me.btnFont.Text = "..."
        '
        'cboTextAlign
        '
        Me.cboTextAlign.Location = New System.Drawing.Point(104, 88)
        Me.cboTextAlign.Name = "cboTextAlign"
        Me.cboTextAlign.Size = New System.Drawing.Size(96, 21)
        Me.cboTextAlign.TabIndex = 19
        Me.cboTextAlign.Text = "UltraComboEditor1"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Text Align"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 23)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Text Colour"
        '
        'picTextColor
        '
        Me.picTextColor.Location = New System.Drawing.Point(104, 56)
        Me.picTextColor.Name = "picTextColor"
        Me.picTextColor.Size = New System.Drawing.Size(96, 21)
        Me.picTextColor.TabIndex = 16
        Me.picTextColor.Text = "Control"
        '
        'chkShowText
        '
        Me.chkShowText.BackColor = System.Drawing.Color.Transparent
        Me.chkShowText.Location = New System.Drawing.Point(104, 24)
        Me.chkShowText.Name = "chkShowText"
        Me.chkShowText.TabIndex = 0
        Me.chkShowText.Text = "Show Text"
        '
        'chkCalcCheck
        '
        Me.chkCalcCheck.BackColor = System.Drawing.Color.Transparent
        Me.chkCalcCheck.Location = New System.Drawing.Point(104, 200)
        Me.chkCalcCheck.Name = "chkCalcCheck"
        Me.chkCalcCheck.Size = New System.Drawing.Size(144, 20)
        Me.chkCalcCheck.TabIndex = 7
        Me.chkCalcCheck.Text = "Calculate Check Symbol"
        '
        'chkShowStop
        '
        Me.chkShowStop.BackColor = System.Drawing.Color.Transparent
        Me.chkShowStop.Location = New System.Drawing.Point(104, 176)
        Me.chkShowStop.Name = "chkShowStop"
        Me.chkShowStop.TabIndex = 6
        Me.chkShowStop.Text = "Show Stop/Start"
        '
        'chkTextTop
        '
        Me.chkTextTop.BackColor = System.Drawing.Color.Transparent
        Me.chkTextTop.Location = New System.Drawing.Point(104, 152)
        Me.chkTextTop.Name = "chkTextTop"
        Me.chkTextTop.TabIndex = 5
        Me.chkTextTop.Text = "Text Bottom/Top"
        '
        'chkShowCheck
        '
        Me.chkShowCheck.BackColor = System.Drawing.Color.Transparent
        Me.chkShowCheck.Location = New System.Drawing.Point(104, 224)
        Me.chkShowCheck.Name = "chkShowCheck"
        Me.chkShowCheck.Size = New System.Drawing.Size(152, 20)
        Me.chkShowCheck.TabIndex = 4
        Me.chkShowCheck.Text = "Show Check Symbol"
        '
        'chkEANTextInterval
        '
        Me.chkEANTextInterval.BackColor = System.Drawing.Color.Transparent
        Me.chkEANTextInterval.Location = New System.Drawing.Point(104, 248)
        Me.chkEANTextInterval.Name = "chkEANTextInterval"
        Me.chkEANTextInterval.TabIndex = 3
        Me.chkEANTextInterval.Text = "EAN Text Intervals"
        '
        'UltraTabControl1
        '
        Appearance4.BackColor = System.Drawing.SystemColors.Control
        Me.UltraTabControl1.Appearance = Appearance4
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Location = New System.Drawing.Point(16, 16)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1})
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(600, 352)
        Me.UltraTabControl1.TabIndex = 1
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        UltraTab1.Appearance = Appearance3
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Barcode"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Text"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.GroupBox1)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(596, 326)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(528, 400)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(448, 400)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "&Insert"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(16, 376)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(600, 6)
        Me.Panel2.TabIndex = 33
        '
        'frmBarCode
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(632, 430)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Name = "frmBarCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.picBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboAlign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCode128Set, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboBarType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.axBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.cboTextAlign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTextColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
