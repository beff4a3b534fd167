Partial Class ToolPicker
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

    Friend WithEvents pnlToolHolder As System.Windows.Forms.Panel

    Friend WithEvents bText As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bRoundRec As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bMulti As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bPointer As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bPie As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bDate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bRec As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bImage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bBarcode As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bRotate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bOval As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bCounter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bPoly As Infragistics.Win.Misc.UltraButton
    Friend WithEvents bLine As Infragistics.Win.Misc.UltraButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ToolPicker))
        Me.pnlToolHolder = New System.Windows.Forms.Panel
        Me.bCounter = New Infragistics.Win.Misc.UltraButton
        Me.bDate = New Infragistics.Win.Misc.UltraButton
        Me.bPie = New Infragistics.Win.Misc.UltraButton
        Me.bRoundRec = New Infragistics.Win.Misc.UltraButton
        Me.bPoly = New Infragistics.Win.Misc.UltraButton
        Me.bLine = New Infragistics.Win.Misc.UltraButton
        Me.bText = New Infragistics.Win.Misc.UltraButton
        Me.bMulti = New Infragistics.Win.Misc.UltraButton
        Me.bRec = New Infragistics.Win.Misc.UltraButton
        Me.bOval = New Infragistics.Win.Misc.UltraButton
        Me.bImage = New Infragistics.Win.Misc.UltraButton
        Me.bBarcode = New Infragistics.Win.Misc.UltraButton
        Me.bRotate = New Infragistics.Win.Misc.UltraButton
        Me.bPointer = New Infragistics.Win.Misc.UltraButton
        Me.pnlToolHolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlToolHolder
        '
        Me.pnlToolHolder.Controls.Add(Me.bCounter)
        Me.pnlToolHolder.Controls.Add(Me.bDate)
        Me.pnlToolHolder.Controls.Add(Me.bPie)
        Me.pnlToolHolder.Controls.Add(Me.bRoundRec)
        Me.pnlToolHolder.Controls.Add(Me.bPoly)
        Me.pnlToolHolder.Controls.Add(Me.bLine)
        Me.pnlToolHolder.Controls.Add(Me.bText)
        Me.pnlToolHolder.Controls.Add(Me.bMulti)
        Me.pnlToolHolder.Controls.Add(Me.bRec)
        Me.pnlToolHolder.Controls.Add(Me.bOval)
        Me.pnlToolHolder.Controls.Add(Me.bImage)
        Me.pnlToolHolder.Controls.Add(Me.bBarcode)
        Me.pnlToolHolder.Controls.Add(Me.bRotate)
        Me.pnlToolHolder.Controls.Add(Me.bPointer)
        Me.pnlToolHolder.Location = New System.Drawing.Point(8, 0)
        Me.pnlToolHolder.Name = "pnlToolHolder"
        Me.pnlToolHolder.Size = New System.Drawing.Size(72, 232)
        Me.pnlToolHolder.TabIndex = 10
        '
        'bCounter
        '
        appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bCounter.Appearance = appearance1
        appearance2.BackColor = System.Drawing.Color.Ivory
        Me.bCounter.HotTrackAppearance = appearance2
        Me.bCounter.HotTracking = True
        Me.bCounter.Location = New System.Drawing.Point(8, 200)
        Me.bCounter.Name = "bCounter"
        Me.bCounter.Size = New System.Drawing.Size(30, 30)
        Me.bCounter.TabIndex = 21
        '
        'bDate
        '
        appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        appearance3.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bDate.Appearance = appearance3
        Me.bDate.FlatMode = True
        appearance4.BackColor = System.Drawing.Color.Ivory
        Me.bDate.HotTrackAppearance = appearance4
        Me.bDate.HotTracking = True
        Me.bDate.Location = New System.Drawing.Point(40, 200)
        Me.bDate.Name = "bDate"
        Me.bDate.Size = New System.Drawing.Size(30, 30)
        Me.bDate.TabIndex = 20
        '
        'bPie
        '
        appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bPie.Appearance = appearance5
        appearance6.BackColor = System.Drawing.Color.Ivory
        Me.bPie.HotTrackAppearance = appearance6
        Me.bPie.HotTracking = True
        Me.bPie.Location = New System.Drawing.Point(40, 136)
        Me.bPie.Name = "bPie"
        Me.bPie.Size = New System.Drawing.Size(30, 30)
        Me.bPie.TabIndex = 19
        '
        'bRoundRec
        '
        appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bRoundRec.Appearance = appearance7
        appearance8.BackColor = System.Drawing.Color.Ivory
        Me.bRoundRec.HotTrackAppearance = appearance8
        Me.bRoundRec.HotTracking = True
        Me.bRoundRec.Location = New System.Drawing.Point(8, 104)
        Me.bRoundRec.Name = "bRoundRec"
        Me.bRoundRec.Size = New System.Drawing.Size(30, 30)
        Me.bRoundRec.TabIndex = 18
        '
        'bPoly
        '
        appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        appearance9.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bPoly.Appearance = appearance9
        appearance10.BackColor = System.Drawing.Color.Ivory
        Me.bPoly.HotTrackAppearance = appearance10
        Me.bPoly.HotTracking = True
        Me.bPoly.Location = New System.Drawing.Point(8, 136)
        Me.bPoly.Name = "bPoly"
        Me.bPoly.Size = New System.Drawing.Size(30, 30)
        Me.bPoly.TabIndex = 17
        '
        'bLine
        '
        appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        appearance11.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bLine.Appearance = appearance11
        appearance12.BackColor = System.Drawing.Color.Ivory
        Me.bLine.HotTrackAppearance = appearance12
        Me.bLine.HotTracking = True
        Me.bLine.Location = New System.Drawing.Point(40, 104)
        Me.bLine.Name = "bLine"
        Me.bLine.Size = New System.Drawing.Size(30, 30)
        Me.bLine.TabIndex = 16
        '
        'bText
        '
        appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        appearance13.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance13.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bText.Appearance = appearance13
        appearance14.BackColor = System.Drawing.Color.Ivory
        Me.bText.HotTrackAppearance = appearance14
        Me.bText.HotTracking = True
        Me.bText.Location = New System.Drawing.Point(8, 40)
        Me.bText.Name = "bText"
        Me.bText.Size = New System.Drawing.Size(30, 30)
        Me.bText.TabIndex = 15
        '
        'bMulti
        '
        appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance15.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bMulti.Appearance = appearance15
        appearance16.BackColor = System.Drawing.Color.Ivory
        Me.bMulti.HotTrackAppearance = appearance16
        Me.bMulti.HotTracking = True
        Me.bMulti.Location = New System.Drawing.Point(40, 40)
        Me.bMulti.Name = "bMulti"
        Me.bMulti.Size = New System.Drawing.Size(30, 30)
        Me.bMulti.TabIndex = 14
        '
        'bRec
        '
        appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bRec.Appearance = appearance17
        appearance18.BackColor = System.Drawing.Color.Ivory
        Me.bRec.HotTrackAppearance = appearance18
        Me.bRec.HotTracking = True
        Me.bRec.Location = New System.Drawing.Point(8, 72)
        Me.bRec.Name = "bRec"
        Me.bRec.Size = New System.Drawing.Size(30, 30)
        Me.bRec.TabIndex = 13
        '
        'bOval
        '
        appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        appearance19.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance19.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bOval.Appearance = appearance19
        appearance20.BackColor = System.Drawing.Color.Ivory
        Me.bOval.HotTrackAppearance = appearance20
        Me.bOval.HotTracking = True
        Me.bOval.Location = New System.Drawing.Point(40, 72)
        Me.bOval.Name = "bOval"
        Me.bOval.Size = New System.Drawing.Size(30, 30)
        Me.bOval.TabIndex = 12
        '
        'bImage
        '
        appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        appearance21.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance21.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bImage.Appearance = appearance21
        appearance22.BackColor = System.Drawing.Color.Ivory
        Me.bImage.HotTrackAppearance = appearance22
        Me.bImage.HotTracking = True
        Me.bImage.Location = New System.Drawing.Point(8, 168)
        Me.bImage.Name = "bImage"
        Me.bImage.Size = New System.Drawing.Size(30, 30)
        Me.bImage.TabIndex = 11
        '
        'bBarcode
        '
        appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        appearance23.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance23.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bBarcode.Appearance = appearance23
        Me.bBarcode.FlatMode = True
        appearance24.BackColor = System.Drawing.Color.Ivory
        Me.bBarcode.HotTrackAppearance = appearance24
        Me.bBarcode.HotTracking = True
        Me.bBarcode.Location = New System.Drawing.Point(40, 168)
        Me.bBarcode.Name = "bBarcode"
        Me.bBarcode.Size = New System.Drawing.Size(30, 30)
        Me.bBarcode.TabIndex = 10
        '
        'bRotate
        '
        appearance25.Image = CType(resources.GetObject("Appearance25.Image"), Object)
        appearance25.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance25.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bRotate.Appearance = appearance25
        appearance26.BackColor = System.Drawing.Color.Ivory
        Me.bRotate.HotTrackAppearance = appearance26
        Me.bRotate.HotTracking = True
        Me.bRotate.Location = New System.Drawing.Point(40, 8)
        Me.bRotate.Name = "bRotate"
        Me.bRotate.Size = New System.Drawing.Size(30, 30)
        Me.bRotate.TabIndex = 9
        '
        'bPointer
        '
        appearance27.Image = CType(resources.GetObject("Appearance27.Image"), Object)
        appearance27.ImageHAlign = Infragistics.Win.HAlign.Center
        appearance27.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.bPointer.Appearance = appearance27
        Me.bPointer.HotTracking = True
        Me.bPointer.Location = New System.Drawing.Point(8, 8)
        Me.bPointer.Name = "bPointer"
        Me.bPointer.Size = New System.Drawing.Size(30, 30)
        Me.bPointer.TabIndex = 11
        '
        'ToolPicker
        '
        Me.Controls.Add(Me.pnlToolHolder)
        Me.Name = "ToolPicker"
        Me.Size = New System.Drawing.Size(96, 240)
        Me.pnlToolHolder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
