<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fLinks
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkUSA As System.Windows.Forms.LinkLabel
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lnkCan As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnOK As Infragistics.Win.Misc.UltraButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkUSA = New System.Windows.Forms.LinkLabel
        Me.lblError = New System.Windows.Forms.Label
        Me.lnkCan = New System.Windows.Forms.LinkLabel
        Me.btnOK = New Infragistics.Win.Misc.UltraButton
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 23)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Canadian Residents:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(208, 23)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "United States and All Other Countries:"
        '
        'lnkUSA
        '
        Me.lnkUSA.Location = New System.Drawing.Point(0, 152)
        Me.lnkUSA.Name = "lnkUSA"
        Me.lnkUSA.Size = New System.Drawing.Size(408, 23)
        Me.lnkUSA.TabIndex = 13
        Me.lnkUSA.TabStop = True
        Me.lnkUSA.Text = "USA and all other residents. Click here to register."
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Black
        Me.lblError.Location = New System.Drawing.Point(8, 24)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(400, 48)
        Me.lblError.TabIndex = 12
        Me.lblError.Text = "We would appreciate it if you would register your software - it allows us to not" & _
            "ify you when updates and specials are available"
        '
        'lnkCan
        '
        Me.lnkCan.Location = New System.Drawing.Point(0, 104)
        Me.lnkCan.Name = "lnkCan"
        Me.lnkCan.Size = New System.Drawing.Size(408, 23)
        Me.lnkCan.TabIndex = 11
        Me.lnkCan.TabStop = True
        Me.lnkCan.Text = "Canadian Residents. Click here to register."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(168, 184)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "Ok"
        '
        'fLinks
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 222)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lnkUSA)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lnkCan)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fLinks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Registration"
        Me.ResumeLayout(False)

    End Sub

End Class
