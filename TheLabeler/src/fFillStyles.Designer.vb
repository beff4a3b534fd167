Partial Class fFillStyles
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

    Friend WithEvents FillStylePicker1 As FillStylePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picForeColour As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents picBackColour As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboShadowPattern As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboShadowColour As Infragistics.Win.UltraWinEditors.UltraColorPicker
    Friend WithEvents cboShadowPosition As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FillStylePicker1 = New FillStylePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.picForeColour = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.picBackColour = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboShadowPattern = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cboShadowColour = New Infragistics.Win.UltraWinEditors.UltraColorPicker
        Me.cboShadowPosition = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        CType(Me.picForeColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBackColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShadowPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShadowColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShadowPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FillStylePicker1
        '
        Me.FillStylePicker1.Location = New System.Drawing.Point(8, 8)
        Me.FillStylePicker1.Name = "FillStylePicker1"
        Me.FillStylePicker1.Size = New System.Drawing.Size(168, 120)
        Me.FillStylePicker1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(184, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Fore Colour"
        '
        'picForeColour
        '
        Me.picForeColour.Location = New System.Drawing.Point(184, 40)
        Me.picForeColour.Name = "picForeColour"
        Me.picForeColour.Size = New System.Drawing.Size(120, 21)
        Me.picForeColour.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Back Colour"
        '
        'picBackColour
        '
        Me.picBackColour.Location = New System.Drawing.Point(184, 80)
        Me.picBackColour.Name = "picBackColour"
        Me.picBackColour.Size = New System.Drawing.Size(120, 21)
        Me.picBackColour.TabIndex = 2
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(184, 104)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 24)
        Me.CheckBox1.TabIndex = 3
        Me.CheckBox1.Text = "Show Back Colour"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboShadowPattern)
        Me.GroupBox1.Controls.Add(Me.cboShadowColour)
        Me.GroupBox1.Controls.Add(Me.cboShadowPosition)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox1.Location = New System.Drawing.Point(16, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(296, 112)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Shadow"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Pattern:"
        '
        'cboShadowPattern
        '
        Me.cboShadowPattern.Items.Add("None")
        Me.cboShadowPattern.Items.Add("Solid")
        Me.cboShadowPattern.Items.Add("Hatched")
        Me.cboShadowPattern.Location = New System.Drawing.Point(96, 24)
        Me.cboShadowPattern.Name = "cboShadowPattern"
        Me.cboShadowPattern.Size = New System.Drawing.Size(176, 21)
        Me.cboShadowPattern.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Colour:"
        '
        'cboShadowColour
        '
        Me.cboShadowColour.Location = New System.Drawing.Point(96, 52)
        Me.cboShadowColour.Name = "cboShadowColour"
        Me.cboShadowColour.Size = New System.Drawing.Size(176, 21)
        Me.cboShadowColour.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Position:"
        '
        'cboShadowPosition
        '
        Me.cboShadowPosition.Items.Add("Bottom Right")
        Me.cboShadowPosition.Items.Add("Bottom Left")
        Me.cboShadowPosition.Items.Add("Top Right")
        Me.cboShadowPosition.Items.Add("Top Left")
        Me.cboShadowPosition.Location = New System.Drawing.Point(96, 80)
        Me.cboShadowPosition.Name = "cboShadowPosition"
        Me.cboShadowPosition.Size = New System.Drawing.Size(176, 21)
        Me.cboShadowPosition.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(128, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(224, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'fFillStyles
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 304)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.picBackColour)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picForeColour)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FillStylePicker1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fFillStyles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fill Style"
        CType(Me.picForeColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBackColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboShadowPattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboShadowColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboShadowPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
