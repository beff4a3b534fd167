Partial Public Class ToolProps
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkFontSizeUserDrawn As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UltraColorPicker1 As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraFontNameEditor1 As Infragistics.Win.UltraWinEditors.UltraFontNameEditor
    Friend WithEvents chkBounded As System.Windows.Forms.CheckBox
    Friend WithEvents pnlText As System.Windows.Forms.Panel
    Friend WithEvents pnlFillStyle As System.Windows.Forms.Panel
    Friend WithEvents cboFillStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picForeground As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents picBackground As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pnlEmpty As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlContainer = New System.Windows.Forms.Panel
        Me.pnlEmpty = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlFillStyle = New System.Windows.Forms.Panel
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.picBackground = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.picForeground = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboFillStyle = New System.Windows.Forms.ComboBox
        Me.pnlText = New System.Windows.Forms.Panel
        Me.chkBounded = New System.Windows.Forms.CheckBox
        Me.chkFontSizeUserDrawn = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.UltraColorPicker1 = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraFontNameEditor1 = New Infragistics.Win.UltraWinEditors.UltraFontNameEditor
        Me.pnlContainer.SuspendLayout()
        Me.pnlFillStyle.SuspendLayout()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForeground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlText.SuspendLayout()
        CType(Me.UltraColorPicker1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraFontNameEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlContainer
        '
        Me.pnlContainer.Controls.Add(Me.pnlEmpty)
        Me.pnlContainer.Controls.Add(Me.Label2)
        Me.pnlContainer.Controls.Add(Me.pnlFillStyle)
        Me.pnlContainer.Controls.Add(Me.pnlText)
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(488, 448)
        Me.pnlContainer.TabIndex = 0
        '
        'pnlEmpty
        '
        Me.pnlEmpty.Location = New System.Drawing.Point(328, 32)
        Me.pnlEmpty.Name = "pnlEmpty"
        Me.pnlEmpty.Size = New System.Drawing.Size(144, 384)
        Me.pnlEmpty.TabIndex = 5
        Me.pnlEmpty.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tool Defaults"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFillStyle
        '
        Me.pnlFillStyle.Controls.Add(Me.CheckBox1)
        Me.pnlFillStyle.Controls.Add(Me.Label7)
        Me.pnlFillStyle.Controls.Add(Me.Label6)
        Me.pnlFillStyle.Controls.Add(Me.picBackground)
        Me.pnlFillStyle.Controls.Add(Me.picForeground)
        Me.pnlFillStyle.Controls.Add(Me.Label5)
        Me.pnlFillStyle.Controls.Add(Me.cboFillStyle)
        Me.pnlFillStyle.Location = New System.Drawing.Point(176, 32)
        Me.pnlFillStyle.Name = "pnlFillStyle"
        Me.pnlFillStyle.Size = New System.Drawing.Size(144, 384)
        Me.pnlFillStyle.TabIndex = 4
        Me.pnlFillStyle.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(8, 112)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120, 24)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Show Back Color"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Back Colour"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Fore Colour"
        '
        'picBackground
        '
        Me.picBackground.Color = System.Drawing.Color.Black
        Me.picBackground.Location = New System.Drawing.Point(8, 152)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(120, 21)
        Me.picBackground.TabIndex = 8
        Me.picBackground.Text = "Black"
        '
        'picForeground
        '
        Me.picForeground.Color = System.Drawing.Color.White
        Me.picForeground.Location = New System.Drawing.Point(8, 80)
        Me.picForeground.Name = "picForeground"
        Me.picForeground.Size = New System.Drawing.Size(120, 21)
        Me.picForeground.TabIndex = 7
        Me.picForeground.Text = "White"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Fill Style"
        '
        'cboFillStyle
        '
        Me.cboFillStyle.Location = New System.Drawing.Point(8, 32)
        Me.cboFillStyle.Name = "cboFillStyle"
        Me.cboFillStyle.Size = New System.Drawing.Size(120, 21)
        Me.cboFillStyle.TabIndex = 1
        Me.cboFillStyle.Text = "ComboBox1"
        '
        'pnlText
        '
        Me.pnlText.Controls.Add(Me.chkBounded)
        Me.pnlText.Controls.Add(Me.chkFontSizeUserDrawn)
        Me.pnlText.Controls.Add(Me.Label4)
        Me.pnlText.Controls.Add(Me.Label3)
        Me.pnlText.Controls.Add(Me.UltraColorPicker1)
        Me.pnlText.Controls.Add(Me.Label1)
        Me.pnlText.Controls.Add(Me.UltraFontNameEditor1)
        Me.pnlText.Location = New System.Drawing.Point(0, 32)
        Me.pnlText.Name = "pnlText"
        Me.pnlText.Size = New System.Drawing.Size(144, 384)
        Me.pnlText.TabIndex = 2
        Me.pnlText.Visible = False
        '
        'chkBounded
        '
        Me.chkBounded.Location = New System.Drawing.Point(8, 112)
        Me.chkBounded.Name = "chkBounded"
        Me.chkBounded.Size = New System.Drawing.Size(124, 24)
        Me.chkBounded.TabIndex = 9
        Me.chkBounded.Text = "Draw Bounded Box"
        '
        'chkFontSizeUserDrawn
        '
        Me.chkFontSizeUserDrawn.Checked = True
        Me.chkFontSizeUserDrawn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFontSizeUserDrawn.Location = New System.Drawing.Point(8, 352)
        Me.chkFontSizeUserDrawn.Name = "chkFontSizeUserDrawn"
        Me.chkFontSizeUserDrawn.TabIndex = 8
        Me.chkFontSizeUserDrawn.Text = "User Drawn"
        Me.chkFontSizeUserDrawn.Visible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label4.Location = New System.Drawing.Point(8, 336)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Font Size:"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Font Colour:"
        '
        'UltraColorPicker1
        '
        Me.UltraColorPicker1.Color = System.Drawing.Color.Black
        Me.UltraColorPicker1.Location = New System.Drawing.Point(8, 80)
        Me.UltraColorPicker1.Name = "UltraColorPicker1"
        Me.UltraColorPicker1.Size = New System.Drawing.Size(120, 21)
        Me.UltraColorPicker1.TabIndex = 2
        Me.UltraColorPicker1.Text = "Black"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Font Name:"
        '
        'UltraFontNameEditor1
        '
        Me.UltraFontNameEditor1.Location = New System.Drawing.Point(8, 32)
        Me.UltraFontNameEditor1.Name = "UltraFontNameEditor1"
        Me.UltraFontNameEditor1.Size = New System.Drawing.Size(120, 21)
        Me.UltraFontNameEditor1.TabIndex = 0
        Me.UltraFontNameEditor1.Text = "Arial"
        '
        'ToolProps
        '
        Me.Controls.Add(Me.pnlContainer)
        Me.Name = "ToolProps"
        Me.Size = New System.Drawing.Size(488, 448)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlFillStyle.ResumeLayout(False)
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForeground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlText.ResumeLayout(False)
        CType(Me.UltraColorPicker1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraFontNameEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
