Partial Class fCounter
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numStart As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numEnd As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents numIncrement As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtPrefix As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSuffix As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnInsert As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.numStart = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.numEnd = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.numIncrement = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtPrefix = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtSuffix = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnInsert = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        CType(Me.numStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrefix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSuffix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Start:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "End:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Increment:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Prefix:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Suffix:"
        '
        'numStart
        '
        Me.numStart.Location = New System.Drawing.Point(112, 16)
        Me.numStart.MaxValue = 999999
        Me.numStart.MinValue = 0
        Me.numStart.Name = "numStart"
        Me.numStart.Size = New System.Drawing.Size(120, 21)
        Me.numStart.TabIndex = 0
        Me.numStart.Value = 1
        '
        'numEnd
        '
        Me.numEnd.Location = New System.Drawing.Point(112, 48)
        Me.numEnd.MaxValue = 999999
        Me.numEnd.MinValue = 0
        Me.numEnd.Name = "numEnd"
        Me.numEnd.Size = New System.Drawing.Size(120, 21)
        Me.numEnd.TabIndex = 1
        Me.numEnd.Value = 100
        '
        'numIncrement
        '
        Me.numIncrement.Location = New System.Drawing.Point(112, 80)
        Me.numIncrement.MaxValue = 9999
        Me.numIncrement.MinValue = 1
        Me.numIncrement.Name = "numIncrement"
        Me.numIncrement.Size = New System.Drawing.Size(120, 21)
        Me.numIncrement.TabIndex = 2
        Me.numIncrement.Value = 1
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(112, 112)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(120, 21)
        Me.txtPrefix.TabIndex = 3
        '
        'txtSuffix
        '
        Me.txtSuffix.Location = New System.Drawing.Point(112, 144)
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.Size = New System.Drawing.Size(120, 21)
        Me.txtSuffix.TabIndex = 4
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(56, 184)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(87, 23)
        Me.btnInsert.TabIndex = 5
        Me.btnInsert.Text = "Insert"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(152, 184)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'fCounter
        '
        Me.AcceptButton = Me.btnInsert
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(256, 224)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.txtSuffix)
        Me.Controls.Add(Me.txtPrefix)
        Me.Controls.Add(Me.numIncrement)
        Me.Controls.Add(Me.numEnd)
        Me.Controls.Add(Me.numStart)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fCounter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Counter"
        CType(Me.numStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrefix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSuffix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
