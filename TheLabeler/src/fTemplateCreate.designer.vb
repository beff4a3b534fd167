<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fTemplateCreate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboShape As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedRoundedCorners As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlPic As System.Windows.Forms.Panel
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedNumLabelsHor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedNumLabelsVer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedMarginsHor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedMarginsVer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton9 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedSizeHor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton10 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton11 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedSizeVer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton12 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton13 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedSpacingHor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton14 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton15 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents nedSpacingVer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraButton16 As Infragistics.Win.Misc.UltraButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("up")
        Dim EditorButton2 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton("down")
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.UltraButton15 = New Infragistics.Win.Misc.UltraButton
        Me.nedSpacingVer = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton16 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton13 = New Infragistics.Win.Misc.UltraButton
        Me.nedSpacingHor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton14 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton11 = New Infragistics.Win.Misc.UltraButton
        Me.nedSizeVer = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton12 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton9 = New Infragistics.Win.Misc.UltraButton
        Me.nedSizeHor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton10 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton7 = New Infragistics.Win.Misc.UltraButton
        Me.nedMarginsVer = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton8 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton5 = New Infragistics.Win.Misc.UltraButton
        Me.nedMarginsHor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton6 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton
        Me.nedNumLabelsVer = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.nedNumLabelsHor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.nedRoundedCorners = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboShape = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblError = New System.Windows.Forms.Label
        Me.pnlPic = New System.Windows.Forms.Panel
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nedSpacingVer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedSpacingHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedSizeVer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedSizeHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedMarginsVer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedMarginsHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedNumLabelsVer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedNumLabelsHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nedRoundedCorners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.txtNumber)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(144, 80)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(200, 21)
        Me.txtName.TabIndex = 3
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(144, 40)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(200, 21)
        Me.txtNumber.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name:"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UltraButton15)
        Me.GroupBox2.Controls.Add(Me.nedSpacingVer)
        Me.GroupBox2.Controls.Add(Me.UltraButton16)
        Me.GroupBox2.Controls.Add(Me.UltraButton13)
        Me.GroupBox2.Controls.Add(Me.nedSpacingHor)
        Me.GroupBox2.Controls.Add(Me.UltraButton14)
        Me.GroupBox2.Controls.Add(Me.UltraButton11)
        Me.GroupBox2.Controls.Add(Me.nedSizeVer)
        Me.GroupBox2.Controls.Add(Me.UltraButton12)
        Me.GroupBox2.Controls.Add(Me.UltraButton9)
        Me.GroupBox2.Controls.Add(Me.nedSizeHor)
        Me.GroupBox2.Controls.Add(Me.UltraButton10)
        Me.GroupBox2.Controls.Add(Me.UltraButton7)
        Me.GroupBox2.Controls.Add(Me.nedMarginsVer)
        Me.GroupBox2.Controls.Add(Me.UltraButton8)
        Me.GroupBox2.Controls.Add(Me.UltraButton5)
        Me.GroupBox2.Controls.Add(Me.nedMarginsHor)
        Me.GroupBox2.Controls.Add(Me.UltraButton6)
        Me.GroupBox2.Controls.Add(Me.UltraButton3)
        Me.GroupBox2.Controls.Add(Me.nedNumLabelsVer)
        Me.GroupBox2.Controls.Add(Me.UltraButton4)
        Me.GroupBox2.Controls.Add(Me.UltraButton2)
        Me.GroupBox2.Controls.Add(Me.nedNumLabelsHor)
        Me.GroupBox2.Controls.Add(Me.UltraButton1)
        Me.GroupBox2.Controls.Add(Me.nedRoundedCorners)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboShape)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Location = New System.Drawing.Point(24, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 296)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Settings"
        '
        'UltraButton15
        '
        Me.UltraButton15.Location = New System.Drawing.Point(320, 256)
        Me.UltraButton15.Name = "UltraButton15"
        Me.UltraButton15.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton15.TabIndex = 61
        Me.UltraButton15.Text = "-"
        '
        'nedSpacingVer
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedSpacingVer.Appearance = Appearance1
        Me.nedSpacingVer.Location = New System.Drawing.Point(248, 256)
        Me.nedSpacingVer.Name = "nedSpacingVer"
        Me.nedSpacingVer.Size = New System.Drawing.Size(56, 21)
        Me.nedSpacingVer.TabIndex = 60
        '
        'UltraButton16
        '
        Me.UltraButton16.Location = New System.Drawing.Point(304, 256)
        Me.UltraButton16.Name = "UltraButton16"
        Me.UltraButton16.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton16.TabIndex = 59
        Me.UltraButton16.Text = "+"
        '
        'UltraButton13
        '
        Me.UltraButton13.Location = New System.Drawing.Point(208, 256)
        Me.UltraButton13.Name = "UltraButton13"
        Me.UltraButton13.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton13.TabIndex = 58
        Me.UltraButton13.Text = "-"
        '
        'nedSpacingHor
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedSpacingHor.Appearance = Appearance2
        Me.nedSpacingHor.Location = New System.Drawing.Point(136, 256)
        Me.nedSpacingHor.Name = "nedSpacingHor"
        Me.nedSpacingHor.Size = New System.Drawing.Size(56, 21)
        Me.nedSpacingHor.TabIndex = 57
        '
        'UltraButton14
        '
        Me.UltraButton14.Location = New System.Drawing.Point(192, 256)
        Me.UltraButton14.Name = "UltraButton14"
        Me.UltraButton14.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton14.TabIndex = 56
        Me.UltraButton14.Text = "+"
        '
        'UltraButton11
        '
        Me.UltraButton11.Location = New System.Drawing.Point(320, 224)
        Me.UltraButton11.Name = "UltraButton11"
        Me.UltraButton11.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton11.TabIndex = 55
        Me.UltraButton11.Text = "-"
        '
        'nedSizeVer
        '
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedSizeVer.Appearance = Appearance3
        Me.nedSizeVer.Location = New System.Drawing.Point(248, 224)
        Me.nedSizeVer.Name = "nedSizeVer"
        Me.nedSizeVer.Size = New System.Drawing.Size(56, 21)
        Me.nedSizeVer.TabIndex = 54
        '
        'UltraButton12
        '
        Me.UltraButton12.Location = New System.Drawing.Point(304, 224)
        Me.UltraButton12.Name = "UltraButton12"
        Me.UltraButton12.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton12.TabIndex = 53
        Me.UltraButton12.Text = "+"
        '
        'UltraButton9
        '
        Me.UltraButton9.Location = New System.Drawing.Point(208, 224)
        Me.UltraButton9.Name = "UltraButton9"
        Me.UltraButton9.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton9.TabIndex = 52
        Me.UltraButton9.Text = "-"
        '
        'nedSizeHor
        '
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedSizeHor.Appearance = Appearance4
        Me.nedSizeHor.Location = New System.Drawing.Point(136, 224)
        Me.nedSizeHor.Name = "nedSizeHor"
        Me.nedSizeHor.Size = New System.Drawing.Size(56, 21)
        Me.nedSizeHor.TabIndex = 51
        '
        'UltraButton10
        '
        Me.UltraButton10.Location = New System.Drawing.Point(192, 224)
        Me.UltraButton10.Name = "UltraButton10"
        Me.UltraButton10.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton10.TabIndex = 50
        Me.UltraButton10.Text = "+"
        '
        'UltraButton7
        '
        Me.UltraButton7.Location = New System.Drawing.Point(320, 192)
        Me.UltraButton7.Name = "UltraButton7"
        Me.UltraButton7.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton7.TabIndex = 49
        Me.UltraButton7.Text = "-"
        '
        'nedMarginsVer
        '
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedMarginsVer.Appearance = Appearance5
        Me.nedMarginsVer.Location = New System.Drawing.Point(248, 192)
        Me.nedMarginsVer.Name = "nedMarginsVer"
        Me.nedMarginsVer.Size = New System.Drawing.Size(56, 21)
        Me.nedMarginsVer.TabIndex = 48
        '
        'UltraButton8
        '
        Me.UltraButton8.Location = New System.Drawing.Point(304, 192)
        Me.UltraButton8.Name = "UltraButton8"
        Me.UltraButton8.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton8.TabIndex = 47
        Me.UltraButton8.Text = "+"
        '
        'UltraButton5
        '
        Me.UltraButton5.Location = New System.Drawing.Point(212, 192)
        Me.UltraButton5.Name = "UltraButton5"
        Me.UltraButton5.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton5.TabIndex = 46
        Me.UltraButton5.Text = "-"
        '
        'nedMarginsHor
        '
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedMarginsHor.Appearance = Appearance6
        Me.nedMarginsHor.Location = New System.Drawing.Point(136, 192)
        Me.nedMarginsHor.Name = "nedMarginsHor"
        Me.nedMarginsHor.Size = New System.Drawing.Size(56, 21)
        Me.nedMarginsHor.TabIndex = 45
        '
        'UltraButton6
        '
        Me.UltraButton6.Location = New System.Drawing.Point(192, 192)
        Me.UltraButton6.Name = "UltraButton6"
        Me.UltraButton6.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton6.TabIndex = 44
        Me.UltraButton6.Text = "+"
        '
        'UltraButton3
        '
        Me.UltraButton3.Location = New System.Drawing.Point(324, 160)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton3.TabIndex = 43
        Me.UltraButton3.Text = "-"
        '
        'nedNumLabelsVer
        '
        Appearance7.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedNumLabelsVer.Appearance = Appearance7
        Me.nedNumLabelsVer.Location = New System.Drawing.Point(248, 160)
        Me.nedNumLabelsVer.Name = "nedNumLabelsVer"
        Me.nedNumLabelsVer.Size = New System.Drawing.Size(56, 21)
        Me.nedNumLabelsVer.TabIndex = 42
        '
        'UltraButton4
        '
        Me.UltraButton4.Location = New System.Drawing.Point(304, 160)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton4.TabIndex = 41
        Me.UltraButton4.Text = "+"
        '
        'UltraButton2
        '
        Me.UltraButton2.Location = New System.Drawing.Point(212, 160)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton2.TabIndex = 40
        Me.UltraButton2.Text = "-"
        '
        'nedNumLabelsHor
        '
        Appearance8.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedNumLabelsHor.Appearance = Appearance8
        Me.nedNumLabelsHor.Location = New System.Drawing.Point(136, 160)
        Me.nedNumLabelsHor.Name = "nedNumLabelsHor"
        Me.nedNumLabelsHor.Size = New System.Drawing.Size(56, 21)
        Me.nedNumLabelsHor.TabIndex = 39
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(192, 160)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(21, 21)
        Me.UltraButton1.TabIndex = 38
        Me.UltraButton1.Text = "+"
        '
        'nedRoundedCorners
        '
        Appearance9.TextHAlign = Infragistics.Win.HAlign.Left
        Me.nedRoundedCorners.Appearance = Appearance9
        EditorButton1.Key = "up"
        EditorButton1.Text = "+"
        EditorButton1.Width = 20
        EditorButton2.Key = "down"
        EditorButton2.Text = "-"
        EditorButton2.Width = 20
        Me.nedRoundedCorners.ButtonsRight.Add(EditorButton1)
        Me.nedRoundedCorners.ButtonsRight.Add(EditorButton2)
        Me.nedRoundedCorners.Enabled = False
        Me.nedRoundedCorners.Location = New System.Drawing.Point(144, 80)
        Me.nedRoundedCorners.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.nedRoundedCorners.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
        Me.nedRoundedCorners.MaxValue = 10
        Me.nedRoundedCorners.MinValue = 1
        Me.nedRoundedCorners.Name = "nedRoundedCorners"
        Me.nedRoundedCorners.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        Me.nedRoundedCorners.Size = New System.Drawing.Size(104, 21)
        Me.nedRoundedCorners.TabIndex = 37
        Me.nedRoundedCorners.Value = 1
        '
        'Label10
        '
        Me.Label10.Enabled = False
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(32, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Round Corners:"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(248, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 23)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Vertical"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(136, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 23)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Horizontal"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Label Spacing:"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Label Size:"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Page Margins:"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Number of Labels:"
        '
        'cboShape
        '
        Me.cboShape.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboShape.Location = New System.Drawing.Point(144, 40)
        Me.cboShape.Name = "cboShape"
        Me.cboShape.Size = New System.Drawing.Size(200, 21)
        Me.cboShape.TabIndex = 4
        Me.cboShape.Text = Nothing
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(32, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Shape:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblError)
        Me.GroupBox3.Controls.Add(Me.pnlPic)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox3.Location = New System.Drawing.Point(400, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 424)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Preview"
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(24, 392)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(240, 23)
        Me.lblError.TabIndex = 35
        Me.lblError.Text = "Template size exceeds page width or height."
        Me.lblError.Visible = False
        '
        'pnlPic
        '
        Me.pnlPic.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.pnlPic.Location = New System.Drawing.Point(24, 48)
        Me.pnlPic.Name = "pnlPic"
        Me.pnlPic.Size = New System.Drawing.Size(207, 267)
        Me.pnlPic.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(536, 488)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(624, 488)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(24, 472)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(680, 6)
        Me.Panel2.TabIndex = 33
        '
        'fTemplateCreate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(720, 526)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fTemplateCreate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create Template"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nedSpacingVer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedSpacingHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedSizeVer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedSizeHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedMarginsVer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedMarginsHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedNumLabelsVer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedNumLabelsHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nedRoundedCorners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboShape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
