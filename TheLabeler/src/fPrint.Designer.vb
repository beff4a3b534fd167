Partial Class fPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.btnPrint = New Infragistics.Win.Misc.UltraButton
        Me.prtDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.HeaderLabel4 = New PaintDotNet.HeaderLabel
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ComboBox1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.HeaderLabel3 = New PaintDotNet.HeaderLabel
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.cboPosition = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.HeaderLabel2 = New PaintDotNet.HeaderLabel
        Me.txtNumOfCopies = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.btnSetup = New Infragistics.Win.Misc.UltraButton
        Me.lblPort = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.pnlPic = New System.Windows.Forms.Panel
        Me.HeaderLabel1 = New PaintDotNet.HeaderLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAdjTop = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtAdjLeft = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumOfCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.txtAdjTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAdjLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(208, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(112, 480)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(87, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "OK"
        '
        'prtDialog
        '
        Me.prtDialog.AllowPrintToFile = False
        Me.prtDialog.AllowSelection = True
        '
        'PrintDocument1
        '
        '
        'HeaderLabel4
        '
        Me.HeaderLabel4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderLabel4.Location = New System.Drawing.Point(8, 456)
        Me.HeaderLabel4.Name = "HeaderLabel4"
        Me.HeaderLabel4.Size = New System.Drawing.Size(304, 16)
        Me.HeaderLabel4.TabIndex = 49
        Me.HeaderLabel4.TabStop = False
        Me.HeaderLabel4.Text = "  "
        '
        'PageSetupDialog1
        '
        '
        'PrintDialog1
        '
        '
        'UltraButton2
        '
        Appearance1.ForeColor = System.Drawing.Color.Black
        Me.UltraButton2.Appearance = Appearance1
        Me.UltraButton2.Location = New System.Drawing.Point(8, 480)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(87, 23)
        Me.UltraButton2.TabIndex = 50
        Me.UltraButton2.Text = "Print Preview"
        Me.UltraButton2.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(312, 448)
        Me.TabControl1.TabIndex = 51
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtAdjLeft)
        Me.TabPage1.Controls.Add(Me.txtAdjTop)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.HeaderLabel1)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.HeaderLabel3)
        Me.TabPage1.Controls.Add(Me.UltraButton1)
        Me.TabPage1.Controls.Add(Me.UltraLabel3)
        Me.TabPage1.Controls.Add(Me.cboPosition)
        Me.TabPage1.Controls.Add(Me.UltraLabel2)
        Me.TabPage1.Controls.Add(Me.HeaderLabel2)
        Me.TabPage1.Controls.Add(Me.txtNumOfCopies)
        Me.TabPage1.Controls.Add(Me.UltraLabel1)
        Me.TabPage1.Controls.Add(Me.btnSetup)
        Me.TabPage1.Controls.Add(Me.lblPort)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(304, 422)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Print Options"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ComboBox1.Location = New System.Drawing.Point(96, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(176, 21)
        Me.ComboBox1.TabIndex = 78
        Me.ComboBox1.Text = Nothing
        '
        'HeaderLabel3
        '
        Me.HeaderLabel3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderLabel3.Location = New System.Drawing.Point(8, 184)
        Me.HeaderLabel3.Name = "HeaderLabel3"
        Me.HeaderLabel3.Size = New System.Drawing.Size(288, 16)
        Me.HeaderLabel3.TabIndex = 77
        Me.HeaderLabel3.TabStop = False
        Me.HeaderLabel3.Text = "Position                        "
        '
        'UltraButton1
        '
        Appearance2.ForeColor = System.Drawing.Color.Black
        Me.UltraButton1.Appearance = Appearance2
        Me.UltraButton1.Location = New System.Drawing.Point(208, 248)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(87, 23)
        Me.UltraButton1.TabIndex = 76
        Me.UltraButton1.Text = "&Select..."
        Me.UltraButton1.Visible = False
        '
        'UltraLabel3
        '
        Appearance3.ForeColor = System.Drawing.Color.Black
        Me.UltraLabel3.Appearance = Appearance3
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Location = New System.Drawing.Point(40, 240)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(184, 23)
        Me.UltraLabel3.TabIndex = 75
        Me.UltraLabel3.Text = "Beginner Row/Col = 1/1"
        '
        'cboPosition
        '
        Me.cboPosition.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        ValueListItem1.DisplayText = "Down, then across"
        ValueListItem2.DisplayText = "Across, then down"
        Me.cboPosition.Items.Add(ValueListItem1)
        Me.cboPosition.Items.Add(ValueListItem2)
        Me.cboPosition.Location = New System.Drawing.Point(96, 216)
        Me.cboPosition.Name = "cboPosition"
        Me.cboPosition.Size = New System.Drawing.Size(176, 21)
        Me.cboPosition.TabIndex = 74
        Me.cboPosition.Text = Nothing
        '
        'UltraLabel2
        '
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.UltraLabel2.Appearance = Appearance4
        Me.UltraLabel2.Location = New System.Drawing.Point(40, 216)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(128, 23)
        Me.UltraLabel2.TabIndex = 73
        Me.UltraLabel2.Text = "Order:"
        '
        'HeaderLabel2
        '
        Me.HeaderLabel2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderLabel2.Location = New System.Drawing.Point(8, 104)
        Me.HeaderLabel2.Name = "HeaderLabel2"
        Me.HeaderLabel2.Size = New System.Drawing.Size(288, 16)
        Me.HeaderLabel2.TabIndex = 72
        Me.HeaderLabel2.TabStop = False
        Me.HeaderLabel2.Text = "Number of Copies                        "
        '
        'txtNumOfCopies
        '
        Me.txtNumOfCopies.Location = New System.Drawing.Point(184, 136)
        Me.txtNumOfCopies.MinValue = 1
        Me.txtNumOfCopies.Name = "txtNumOfCopies"
        Me.txtNumOfCopies.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNumOfCopies.Size = New System.Drawing.Size(87, 21)
        Me.txtNumOfCopies.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtNumOfCopies.TabIndex = 71
        Me.txtNumOfCopies.Value = 1
        '
        'UltraLabel1
        '
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.UltraLabel1.Appearance = Appearance5
        Me.UltraLabel1.Location = New System.Drawing.Point(32, 136)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(128, 23)
        Me.UltraLabel1.TabIndex = 70
        Me.UltraLabel1.Text = "Number of Copies:"
        '
        'btnSetup
        '
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.btnSetup.Appearance = Appearance6
        Me.btnSetup.Location = New System.Drawing.Point(184, 64)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(87, 23)
        Me.btnSetup.TabIndex = 69
        Me.btnSetup.Text = "Settings..."
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.Transparent
        Me.lblPort.ForeColor = System.Drawing.Color.Black
        Me.lblPort.Location = New System.Drawing.Point(96, 56)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(64, 23)
        Me.lblPort.TabIndex = 68
        Me.lblPort.Text = "Printer Port"
        Me.lblPort.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(32, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Port:"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(32, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 23)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Name:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlPic)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(304, 326)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Label Options"
        '
        'pnlPic
        '
        Me.pnlPic.BackColor = System.Drawing.Color.White
        Me.pnlPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPic.Location = New System.Drawing.Point(44, 23)
        Me.pnlPic.Name = "pnlPic"
        Me.pnlPic.Size = New System.Drawing.Size(216, 280)
        Me.pnlPic.TabIndex = 65
        '
        'HeaderLabel1
        '
        Me.HeaderLabel1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.HeaderLabel1.Location = New System.Drawing.Point(8, 280)
        Me.HeaderLabel1.Name = "HeaderLabel1"
        Me.HeaderLabel1.Size = New System.Drawing.Size(288, 16)
        Me.HeaderLabel1.TabIndex = 79
        Me.HeaderLabel1.TabStop = False
        Me.HeaderLabel1.Text = "Adjustments  "
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(40, 392)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 23)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Top:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(40, 368)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 23)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Left:"
        '
        'txtAdjTop
        '
        Me.txtAdjTop.Location = New System.Drawing.Point(96, 392)
        Me.txtAdjTop.Name = "txtAdjTop"
        Me.txtAdjTop.Size = New System.Drawing.Size(100, 21)
        Me.txtAdjTop.TabIndex = 82
        '
        'txtAdjLeft
        '
        Me.txtAdjLeft.Location = New System.Drawing.Point(96, 368)
        Me.txtAdjLeft.Name = "txtAdjLeft"
        Me.txtAdjLeft.Size = New System.Drawing.Size(100, 21)
        Me.txtAdjLeft.TabIndex = 83
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 56)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "Use the below values to adjust where your printer starts to print from. Enter a n" & _
            "egative value to have your printer print closer to the left/top or positive valu" & _
            "e to print closer to the right/bottom."
        '
        'fPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(322, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.UltraButton2)
        Me.Controls.Add(Me.HeaderLabel4)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print - Label Name"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumOfCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.txtAdjTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAdjLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrint As Infragistics.Win.Misc.UltraButton
    Friend WithEvents prtDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents HeaderLabel4 As PaintDotNet.HeaderLabel
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents HeaderLabel3 As PaintDotNet.HeaderLabel
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboPosition As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents HeaderLabel2 As PaintDotNet.HeaderLabel
    Friend WithEvents txtNumOfCopies As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSetup As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlPic As System.Windows.Forms.Panel
    Friend WithEvents HeaderLabel1 As PaintDotNet.HeaderLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAdjTop As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtAdjLeft As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
