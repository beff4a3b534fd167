Imports Infragistics.Win.Misc

Partial Class ShapePicker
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraButton9 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ShapePicker))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.UltraButton9 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton8 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton7 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton6 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton5 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.UltraButton9)
        Me.Panel1.Controls.Add(Me.UltraButton8)
        Me.Panel1.Controls.Add(Me.UltraButton7)
        Me.Panel1.Controls.Add(Me.UltraButton6)
        Me.Panel1.Controls.Add(Me.UltraButton5)
        Me.Panel1.Controls.Add(Me.UltraButton4)
        Me.Panel1.Controls.Add(Me.UltraButton3)
        Me.Panel1.Controls.Add(Me.UltraButton2)
        Me.Panel1.Controls.Add(Me.UltraButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 128)
        Me.Panel1.TabIndex = 1
        '
        'UltraButton9
        '
        Appearance1.Image = resources.GetObject("Appearance1.Image")
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton9.Appearance = Appearance1
        Me.UltraButton9.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton9.Location = New System.Drawing.Point(7, 87)
        Me.UltraButton9.Name = "UltraButton9"
        Me.UltraButton9.ShowFocusRect = False
        Me.UltraButton9.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton9.SupportThemes = False
        Me.UltraButton9.TabIndex = 17
        '
        'UltraButton8
        '
        Appearance2.Image = resources.GetObject("Appearance2.Image")
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton8.Appearance = Appearance2
        Me.UltraButton8.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton8.Location = New System.Drawing.Point(47, 87)
        Me.UltraButton8.Name = "UltraButton8"
        Me.UltraButton8.ShowFocusRect = False
        Me.UltraButton8.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton8.SupportThemes = False
        Me.UltraButton8.TabIndex = 16
        '
        'UltraButton7
        '
        Appearance3.Image = resources.GetObject("Appearance3.Image")
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton7.Appearance = Appearance3
        Me.UltraButton7.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton7.Location = New System.Drawing.Point(87, 47)
        Me.UltraButton7.Name = "UltraButton7"
        Me.UltraButton7.ShowFocusRect = False
        Me.UltraButton7.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton7.SupportThemes = False
        Me.UltraButton7.TabIndex = 15
        '
        'UltraButton6
        '
        Appearance4.Image = resources.GetObject("Appearance4.Image")
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton6.Appearance = Appearance4
        Me.UltraButton6.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton6.Location = New System.Drawing.Point(87, 87)
        Me.UltraButton6.Name = "UltraButton6"
        Me.UltraButton6.ShowFocusRect = False
        Me.UltraButton6.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton6.SupportThemes = False
        Me.UltraButton6.TabIndex = 14
        '
        'UltraButton5
        '
        Appearance5.Image = resources.GetObject("Appearance5.Image")
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton5.Appearance = Appearance5
        Me.UltraButton5.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton5.Location = New System.Drawing.Point(47, 7)
        Me.UltraButton5.Name = "UltraButton5"
        Me.UltraButton5.ShowFocusRect = False
        Me.UltraButton5.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton5.SupportThemes = False
        Me.UltraButton5.TabIndex = 13
        '
        'UltraButton4
        '
        Appearance6.Image = resources.GetObject("Appearance6.Image")
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton4.Appearance = Appearance6
        Me.UltraButton4.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton4.Location = New System.Drawing.Point(87, 7)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.ShowFocusRect = False
        Me.UltraButton4.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton4.SupportThemes = False
        Me.UltraButton4.TabIndex = 12
        '
        'UltraButton3
        '
        Appearance7.Image = resources.GetObject("Appearance7.Image")
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton3.Appearance = Appearance7
        Me.UltraButton3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton3.Location = New System.Drawing.Point(7, 47)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.ShowFocusRect = False
        Me.UltraButton3.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton3.SupportThemes = False
        Me.UltraButton3.TabIndex = 11
        '
        'UltraButton2
        '
        Appearance8.Image = resources.GetObject("Appearance8.Image")
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton2.Appearance = Appearance8
        Me.UltraButton2.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton2.Location = New System.Drawing.Point(47, 47)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.ShowFocusRect = False
        Me.UltraButton2.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton2.SupportThemes = False
        Me.UltraButton2.TabIndex = 10
        '
        'UltraButton1
        '
        Appearance9.Image = resources.GetObject("Appearance9.Image")
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraButton1.Appearance = Appearance9
        Me.UltraButton1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Me.UltraButton1.Location = New System.Drawing.Point(7, 7)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.ShowFocusRect = False
        Me.UltraButton1.Size = New System.Drawing.Size(32, 32)
        Me.UltraButton1.SupportThemes = False
        Me.UltraButton1.TabIndex = 9
        '
        'ShapePicker
        '
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ShapePicker"
        Me.Size = New System.Drawing.Size(128, 128)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
