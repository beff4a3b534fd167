Partial Class fLabel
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

    Friend WithEvents picTopRuler As Rulers.RulerControl
    Friend WithEvents picLeftRuler As Rulers.RulerControl
    Friend WithEvents Template1 As Template
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picTopRuler = New Rulers.RulerControl
        Me.picLeftRuler = New Rulers.RulerControl
        Me.Template1 = New Template
        Me.SuspendLayout()
        '
        'picTopRuler
        '
        Me.picTopRuler.BackColor = System.Drawing.Color.White
        Me.picTopRuler.Location = New System.Drawing.Point(50, 30)
        Me.picTopRuler.Name = "picTopRuler"
        Me.picTopRuler.Orientation = Rulers.RulerOrientation.Horizontal
        Me.picTopRuler.Size = New System.Drawing.Size(400, 20)
        Me.picTopRuler.TabIndex = 1
        '
        'picLeftRuler
        '
        Me.picLeftRuler.BackColor = System.Drawing.Color.White
        Me.picLeftRuler.Location = New System.Drawing.Point(30, 50)
        Me.picLeftRuler.Name = "picLeftRuler"
        Me.picLeftRuler.Orientation = Rulers.RulerOrientation.Vertical
        Me.picLeftRuler.Size = New System.Drawing.Size(20, 300)
        Me.picLeftRuler.TabIndex = 2
        '
        'Template1
        '
        Me.Template1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Template1.Location = New System.Drawing.Point(0, 0)
        Me.Template1.Name = "Template1"
        Me.Template1.TabIndex = 0
        '
        'fLabel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.picTopRuler)
        Me.Controls.Add(Me.picLeftRuler)
        Me.Controls.Add(Me.Template1)
        Me.Name = "fLabel"
        Me.Text = "Label"
        Me.ResumeLayout(False)

    End Sub

End Class
