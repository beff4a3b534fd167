Imports BTIS.MetaDraw

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Template
  Inherits System.Windows.Forms.UserControl

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Friend WithEvents Label As BTIS.MetaDraw.MetaDraw
  Friend WithEvents picShadow As System.Windows.Forms.PictureBox

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.Label = New BTIS.MetaDraw.MetaDraw
    Me.picShadow = New System.Windows.Forms.PictureBox
    CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label
    '
    Me.Label.BackColor = System.Drawing.SystemColors.Control
    Me.Label.BackPictureAlignment = BTIS.MetaDraw.BackPictureAlignments.mdImageMiddleCenter
    Me.Label.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.Label.GridAlign = True
    Me.Label.GridShow = BTIS.MetaDraw.GridView.mdShowLines
    Me.Label.LineWidth = 0!
    Me.Label.Location = New System.Drawing.Point(16, 24)
    Me.Label.Name = "Label"
    Me.Label.Size = New System.Drawing.Size(104, 104)
    Me.Label.TabIndex = 0
    Me.Label.UndoLevels = 200
    '
    'picShadow
    '
    Me.picShadow.BackColor = System.Drawing.SystemColors.ControlDark
    Me.picShadow.Location = New System.Drawing.Point(28, 32)
    Me.picShadow.Name = "picShadow"
    Me.picShadow.Size = New System.Drawing.Size(88, 88)
    Me.picShadow.TabIndex = 33
    Me.picShadow.TabStop = False
    '
    'Template
    '
    Me.Controls.Add(Me.Label)
    Me.Controls.Add(Me.picShadow)
    Me.Name = "Template"
    Me.Size = New System.Drawing.Size(144, 152)
    CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
