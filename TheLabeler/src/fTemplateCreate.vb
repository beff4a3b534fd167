' Lets the user define a sheet of labels (count across and down, margins, label size, gaps and
' shape), previews it at quarter scale, and saves it as a binary-serialized template in the
' Templates\Custom folder under the application's startup path. Each measurement is held as text
' in an editor, in inches. After loading, a change to any numeric editor, whether typed or made
' with a plus or minus button, runs CalcOverFlow to show or hide the error label and invalidates
' pnlPic. pnlPic's Paint handler runs ShowPreview, which turns inches into preview pixels and
' hands them to PaintPicPreview. Callers create the form, call CreateTemplate to show it modally,
' and on True read the Template property that btnOK_Click fills in.
Option Explicit On 

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports FileClasses
Imports log4net
Imports System.Drawing.Printing
Imports System.ComponentModel
Public Class fTemplateCreate
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Starts a brand-new template with a 2 by 5 sheet of 3.5 by 2 inch labels, 0.75 inch left and
    ''' 0.5 inch top margins, and no gaps; nShape stays 0, so the shape starts as a rectangle.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Raised before the editors are filled so that their ValueChanged handlers return at once
        ' instead of validating and measuring a half-built form.
        bIsLoading = True
        txtName.Text = "Custom"
        txtNumber.Text = "001"
        nedNumLabelsHor.Text = CType(2, String)
        nedNumLabelsVer.Text = CType(5, String)
        nedMarginsHor.Text = CType(0.75, String)
        nedMarginsVer.Text = CType(0.5, String)
        nedSizeHor.Text = CType(3.5, String)
        nedSizeVer.Text = CType(2, String)
        nedSpacingHor.Text = CType(0, String)
        nedSpacingVer.Text = CType(0, String)
        bIsLoading = False
        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' Loads an existing template for editing; the number box is disabled so the number cannot be
    ''' retyped.
    ''' </summary>
    Public Sub New(ByVal oTem As FileClasses.Files.Templates)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        bIsLoading = True
        txtName.Text = oTem.Name
        txtNumber.Text = oTem.Number
        txtNumber.Enabled = False
        nedNumLabelsHor.Text = CType(oTem.NumLabelsAcross, String)
        nedNumLabelsVer.Text = CType(oTem.NumLabelsDown, String)
        nedMarginsHor.Text = CType(oTem.LeftMargin, String)
        nedMarginsVer.Text = CType(oTem.TopMargin, String)
        nedSizeHor.Text = CType(oTem.TempWidth, String)
        nedSizeVer.Text = CType(oTem.TempHeight, String)
        nedSpacingHor.Text = CType(oTem.HorLabelJoinMargin, String)
        nedSpacingVer.Text = CType(oTem.VerLabelJoinMargin, String)
        ' Shape and rounding have no editor yet at this point; they are kept in fields and applied
        ' in the Load handler once the shape list is filled.
        nShape = oTem.Shape
        nRoundCorners = oTem.RoundCorners
        bIsLoading = False
        'Add any initialization after the InitializeComponent() call
    End Sub
#End Region
    ''' <summary>
    ''' True only while a constructor fills the editors; every ValueChanged handler checks it first.
    ''' </summary>
    Private bIsLoading As Boolean
    ' The shape and corner rounding of the template being edited; a new one is a rectangle.
    Private nShape As Integer
    ''' <summary>
    ''' Rounding of an existing template, restored into nedRoundedCorners on load when the shape is
    ''' a rounded rectangle.
    ''' </summary>
    Private nRoundCorners As Single
    ''' <summary>
    ''' Result reported by CreateTemplate; set True only after the file has been written, and False
    ''' on Cancel.
    ''' </summary>
    Private bTemplateCreated As Boolean
    ''' <summary>
    ''' The template written by btnOK_Click, exposed through Template; Nothing until OK succeeds.
    ''' </summary>
    Private _newTemplate As FileClasses.Files.Templates
    ''' <summary>
    ''' Runs after either constructor, so the number shown always comes from the file count here,
    ''' replacing whatever the constructor put in the box.
    ''' </summary>
    Private Sub fTemplateCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The folder must exist before GetFiles below, which would otherwise throw.
        If Directory.Exists(Application.StartupPath & "\Templates\Custom") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Templates\Custom")
        End If

        ' Pads the next number to three digits: with 3 files the number is "004", with 9 files it
        ' is "0" & "10" = "010", and with 99 files it is "100". Str puts a leading space before
        ' positive numbers, which is why Trim is needed.
        If Directory.GetFiles(Application.StartupPath & "\Templates\Custom").Length < 9 Then
            txtNumber.Text = "00" & Str(Directory.GetFiles(Application.StartupPath & "\Templates\Custom").Length + 1).Trim
        ElseIf Directory.GetFiles(Application.StartupPath & "\Templates\Custom").Length < 99 Then
            txtNumber.Text = "0" & Str(Directory.GetFiles(Application.StartupPath & "\Templates\Custom").Length + 1).Trim
        Else
            txtNumber.Text = (Directory.GetFiles(Application.StartupPath & "\Templates\Custom").Length + 1).ToString
        End If

        'fill up the shape dropdown with choices
        cboShape.Items.Add("Rectangle")
        ' List order fixes the index that is saved as Shape: 0 Rectangle, 1 Rounded Rectangle, 2
        ' Ellipse.
        cboShape.Items.Add("Rounded Rectangle")
        cboShape.Items.Add("Ellipse")
        cboShape.SelectedIndex = nShape
        ' Assigned after the index so that, should setting the index raise SelectionChanged (which
        ' puts 5.0 in for index 1), the stored rounding wins.
        If nShape = 1 Then nedRoundedCorners.Value = nRoundCorners


        lblError.Visible = False 'hide label
        ' Invalidating queues a Paint of pnlPic, which draws the first preview.
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedMarginsHor_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    Private Sub nedMarginsVer_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    ''' <summary>
    ''' Recalculates before invalidating so the error label already matches the layout that the
    ''' repaint will draw.
    ''' </summary>
    Private Sub nedNumLabelsHor_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedNumLabelsVer_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub


    Private Sub nedSizeHor_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    Private Sub nedSizeVer_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    Private Sub nedSpacingHor_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    Private Sub nedSpacingVer_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub

    ''' <summary>
    ''' The rounding is stepped by 1 per click. Stepping down happens only while the value exceeds
    ''' 1, so from 2 one press gives 1 and further presses leave it there.
    ''' </summary>
    Private Sub nedRoundedCorners_EditorButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs) Handles nedRoundedCorners.EditorButtonClick
        nedRoundedCorners.SelectionStart = nedRoundedCorners.Text.Length  'This sets the focus to the value when the buttons are clicked
        If e.Button.Key = "up" Then
            nedRoundedCorners.Value += 1
        ElseIf nedRoundedCorners.Value > 1 Then
            nedRoundedCorners.Value -= 1
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' Choosing the rounded rectangle always resets the rounding to 5. Other shapes only disable
    ''' the editor, so its last value is still saved as RoundCorners.
    ''' </summary>
    Private Sub cboShape_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboShape.SelectionChanged
        If cboShape.SelectedIndex = 1 Then
            nedRoundedCorners.Value = "5.0"
            nedRoundedCorners.Enabled = True
        Else
            nedRoundedCorners.Enabled = False
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' Converts every inch value to preview pixels as inches × DpiX × 0.25. At 96 dpi a 3.5 inch
    ''' label becomes 84 pixels and a 0.75 inch margin becomes 18. If a value fails to parse, a
    ''' message is shown; that value and all values after it stay 0, and drawing still goes ahead.
    ''' </summary>
    Public Sub ShowPreview(ByVal g As Graphics)
        'Declare variables

        Dim img As Image   ' Image to be printed
        Dim nPageWidth As Single
        Dim nPageHt As Single
        Dim nLeftMargin As Single
        Dim nTopMargin As Single
        Dim nHorizontalMargin As Single
        Dim nVerticalMargin As Single
        Dim nNumLabelsAcross As Integer
        Dim nNumLabelsDown As Integer

        Try
            Try
                nPageWidth = CType(CType(nedSizeHor.Text, Double) * g.DpiX * 0.25, Single)
                nPageHt = CType(CType(nedSizeVer.Text, Double) * g.DpiX * 0.25, Single)
                nLeftMargin = CType(CType(nedMarginsHor.Text, Double) * g.DpiX * 0.25, Single)
                nTopMargin = CType(CType(nedMarginsVer.Text, Double) * g.DpiX * 0.25, Single)
                nHorizontalMargin = CType(CType(nedSpacingHor.Text, Double) * g.DpiX * 0.25, Single)
                nVerticalMargin = CType(CType(nedSpacingVer.Text, Double) * g.DpiX * 0.25, Single)
                nNumLabelsAcross = CType(nedNumLabelsHor.Text, Integer)
                nNumLabelsDown = CType(nedNumLabelsVer.Text, Integer)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' Sizes the panel to a letter page at the same quarter scale; at 96 dpi that is 204 by
            ' 264 pixels.
            Me.pnlPic.Height = CType(11 * g.DpiY * 0.25, Integer)
            Me.pnlPic.Width = CType(8.5 * g.DpiX * 0.25, Integer)
            ' img is never assigned, so it is Nothing here and PaintPicPreview draws shape
            ' outlines instead of an image.
            PaintPicPreview(g, img, nPageWidth, nPageHt, nTopMargin, nLeftMargin, nHorizontalMargin, nVerticalMargin, nNumLabelsAcross, nNumLabelsDown)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws column by column: each column's first label sits at the top margin, and the inner loop
    ''' steps down the rows. sVM is the gap between columns and sHM the gap between rows. With the
    ''' defaults at 96 dpi, the columns sit at x = 18 and 18 + 84 + 0 = 102, and the rows at y = 12,
    ''' 60, 108, 156 and 204. A count across of 0 or less draws nothing. A count down of 1 or less
    ''' still draws the top label of each column.
    ''' </summary>
    Public Sub PaintPicPreview(ByVal gr As Graphics, ByVal pic As Image, ByVal sWD As Single, ByVal sHT As Single, ByVal sTP As Single, ByVal sLT As Single, ByVal sHM As Single, ByVal sVM As Single, ByVal sNumAcross As Integer, ByVal sNumDown As Integer)

        'declare and initialize variables
        Dim nCol As Integer
        Dim nRow As Integer
        Dim rcLBounds As System.Drawing.Rectangle
        Dim sHP As Single
        Dim sVP As Single

        rcLBounds.Width = CType(sWD, Integer)
        rcLBounds.Height = CType(sHT, Integer)

        For nCol = 0 To sNumAcross - 1
            If nCol = 0 Then ' first label on page
                'Set position variables for labels
                sHP = sLT
                sVP = sTP
            Else ' all other labels
                ' Only the horizontal position builds up across columns; the vertical position
                ' goes back to the top margin for each new column.
                sHP = sHP + sWD + sVM
                sVP = sTP
            End If
            'draw label at position
            If pic IsNot Nothing Then
                gr.DrawImage(pic, sHP, sVP, sWD, sHT)
            Else
                Dim myPen As New Pen(Color.Black)
                If cboShape.SelectedIndex = 0 Then
                    rcLBounds.X = CType(sHP, Integer)
                    rcLBounds.Y = CType(sVP, Integer)
                    gr.DrawRectangle(myPen, sHP, sVP, sWD, sHT)
                ElseIf cboShape.SelectedIndex = 1 Then
                    ' The rounding value is passed as it stands, as a diameter in preview pixels,
                    ' without the inch-to-pixel scaling used for the other values.
                    DrawRoundedRectangle(gr, CType(sHP, Integer), CType(sVP, Integer), CType(sWD, Integer), CType(sHT, Integer), CType(nedRoundedCorners.Value, Integer))
                ElseIf cboShape.SelectedIndex = 2 Then
                    rcLBounds.Width = CType(sWD, Integer)
                    rcLBounds.Height = CType(sHT, Integer)
                    rcLBounds.X = CType(sHP, Integer)
                    rcLBounds.Y = CType(sVP, Integer)
                    gr.DrawEllipse(myPen, rcLBounds)
                End If
                ' A new Pen is made for each label and disposed straight after drawing, so no GDI
                ' pen builds up over repaints.
                myPen.Dispose()

            End If
            ' draw additional labels below first one
            For nRow = 1 To sNumDown - 1
                ' Each row moves down by one label height plus the row gap; with 2 inch labels and
                ' no gap at 96 dpi, that is 48 pixels per row.
                sVP = sVP + sHT + sHM ' Set new vertical position
                If pic IsNot Nothing Then
                    gr.DrawImage(pic, sHP, sVP, sWD, sHT)
                Else
                    Dim myPen As New Pen(Color.Black)
                    If cboShape.SelectedIndex = 0 Then
                        rcLBounds.X = CType(sHP, Integer)
                        rcLBounds.Y = CType(sVP, Integer)
                        gr.DrawRectangle(myPen, sHP, sVP, sWD, sHT)
                    ElseIf cboShape.SelectedIndex = 1 Then
                        DrawRoundedRectangle(gr, CType(sHP, Integer), CType(sVP, Integer), CType(sWD, Integer), CType(sHT, Integer), CType(nedRoundedCorners.Value, Integer))
                    ElseIf cboShape.SelectedIndex = 2 Then
                        rcLBounds.Width = CType(sWD, Integer)
                        rcLBounds.Height = CType(sHT, Integer)
                        rcLBounds.X = CType(sHP, Integer)
                        rcLBounds.Y = CType(sVP, Integer)
                        gr.DrawEllipse(myPen, rcLBounds)
                    End If
                    myPen.Dispose()
                End If
            Next nRow
        Next nCol

    End Sub

    ''' <summary>
    ''' Copies the editors into a new Templates object, with the page fixed at 8.5 by 11,
    ''' orientation 0 and zero inner label margins. Writes it to Templates\Custom as "cust" plus the
    ''' number plus ".dat", for example cust004.dat. Non-numeric text in an editor makes the
    ''' conversions below throw before any file check is made.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim tTemplate As New FileClasses.Files.Templates
        Dim oFile As New FileClasses.Files

        tTemplate.Company = 0 'default
        tTemplate.Number = txtNumber.Text
        tTemplate.Name = txtName.Text
        tTemplate.Description = ""
        tTemplate.Filename = "cust" & txtNumber.Text & ".dat"
        tTemplate.ImageName = "none"
        tTemplate.TempWidth = CType(nedSizeHor.Text, Single)
        tTemplate.TempHeight = CType(nedSizeVer.Text, Single)
        tTemplate.TopMargin = CType(nedMarginsVer.Text, Single)
        tTemplate.LeftMargin = CType(nedMarginsHor.Text, Single)
        tTemplate.HorLabelJoinMargin = CType(nedSpacingHor.Text, Single)
        tTemplate.VerLabelJoinMargin = CType(nedSpacingVer.Text, Single)
        tTemplate.TopLabelMargin = 0
        tTemplate.LeftLabelMargin = 0
        tTemplate.RightLabelMargin = 0
        tTemplate.BottomLabelMargin = 0
        tTemplate.NumLabelsAcross = CType(nedNumLabelsHor.Text, Single)
        tTemplate.NumLabelsDown = CType(nedNumLabelsVer.Text, Single)
        tTemplate.Orientation = 0
        tTemplate.Shape = cboShape.SelectedIndex
        tTemplate.RoundCorners = CType(nedRoundedCorners.Value, Single)
        tTemplate.PageWidth = 8.5
        tTemplate.PageHeight = 11
        ' FileMode.Create in CreateFile would overwrite an existing file, so a taken number stops
        ' here. The form stays open and bTemplateCreated stays False.
        If File.Exists(Application.StartupPath & "\Templates\Custom\" & tTemplate.Filename) = True Then
            MessageBox.Show("Number already exists, please choose another.")
            txtNumber.Focus()
            Exit Sub
        End If
        CreateFile(Application.StartupPath & "\Templates\Custom\" & tTemplate.Filename, tTemplate)
        ' Stored before Close and Dispose so the caller can still read Template after the dialog
        ' has gone away.
        _newTemplate = tTemplate
        bTemplateCreated = True
        Me.Close()
        Me.Dispose()
        
    End Sub
    ''' <summary>
    ''' Holds a value only after a successful OK; after Cancel, or if OK never ran, it returns
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property Template() As Files.Templates
        Get
            Return _newTemplate
        End Get
    End Property
    ''' <summary>
    ''' Writes obj with BinaryFormatter, so obj's type must be marked serializable or Serialize
    ''' throws. The only caller here ignores the returned value.
    ''' </summary>
    Public Function CreateFile(ByVal sPath As String, ByVal obj As Object) As Boolean
        Dim fs As New System.IO.FileStream(sPath, System.IO.FileMode.Create)
        Dim bf As BinaryFormatter = New BinaryFormatter
        bf.Serialize(fs, obj)

        fs.Close()

    End Function
    Private Sub pnlPic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPic.Paint
        'draw preview shape
        ShowPreview(e.Graphics)

    End Sub
    ''' <summary>
    ''' Draws four quarter-circle arcs of the given diameter in the corners, and four straight edges
    ''' between them, each pulled in by diameter \ 2 (integer division). For x = 18, y = 12, width
    ''' 84 and diameter 5, the top edge runs from x = 20 to x = 100. It draws with the shared
    ''' Pens.Black, which must not be disposed.
    ''' </summary>
    Public Sub DrawRoundedRectangle(ByVal objGraphics As Graphics, ByVal m_intxAxis As Integer, ByVal m_intyAxis As Integer, ByVal m_intWidth As Integer, ByVal m_intHeight As Integer, ByVal m_diameter As Integer)
        '-------------------------------------------------------------------------------------
        'PURPOSE:Drawing Rounded Rectangle
        'PARAMETER : m_intxAxis :Indicates X Axis Position
        '            m_intyAxis :Indicates Y Axis Position
        '            m_intWidth :Rectangle Width
        '            m_intHeight:Rectangle Height
        '            m_diameter :Diameter of the Rounded Rectangle corner rounding
        '-------------------------------------------------------------------------------------

        'Creating Bounding Rectangle
        Dim rectBound As New RectangleF(m_intxAxis, m_intyAxis, m_intWidth, m_intHeight)

        'Creating Bounding Pie
        Dim pieBound As New RectangleF(rectBound.Location, New SizeF(m_diameter, m_diameter))

        'Creating Upper Left Corner
        objGraphics.DrawArc(Pens.Black, pieBound, 180, 90)
        objGraphics.DrawLine(Pens.Black, m_intxAxis + (m_diameter \ 2), m_intyAxis, m_intxAxis + (m_intWidth) - m_diameter \ 2, m_intyAxis)    'Top Line

        'Creating Upper Right Corner
        pieBound.X = rectBound.Right - m_diameter           'X Axis Of Upper Right Corner
        ' pieBound is moved step by step: X goes to the right edge here, Y goes to the bottom
        ' next, and then X goes back to the left. Each corner depends on the moves before it, so
        ' the four steps must stay in this order.
        objGraphics.DrawArc(Pens.Black, pieBound, 270, 90)
        objGraphics.DrawLine(Pens.Black, m_intxAxis + (m_intWidth), m_intyAxis + (m_diameter \ 2), m_intxAxis + (m_intWidth), m_intyAxis + (m_intHeight) - m_diameter \ 2)

        'Creating Bottom Right Corner
        pieBound.Y = rectBound.Bottom - m_diameter          'Y Axis Of Bottom Right Corner
        objGraphics.DrawArc(Pens.Black, pieBound, 0, 90)
        objGraphics.DrawLine(Pens.Black, m_intxAxis + m_diameter \ 2, m_intyAxis + m_intHeight, m_intxAxis + (m_intWidth) - m_diameter \ 2, m_intyAxis + m_intHeight)

        'Creating Bottom Left Corner
        pieBound.X = rectBound.Left
        objGraphics.DrawArc(Pens.Black, pieBound, 90, 90)
        objGraphics.DrawLine(Pens.Black, m_intxAxis, m_intyAxis + m_diameter \ 2, m_intxAxis, m_intyAxis + (m_intHeight) - m_diameter \ 2)

    End Sub
    ''' <summary>
    ''' Blocks until the dialog closes, then reports whether btnOK_Click wrote a file.
    ''' </summary>
    Public Function CreateTemplate() As Boolean
        Me.ShowDialog()
        Return bTemplateCreated
    End Function
    ''' <summary>
    ''' Closing without a file leaves Template as Nothing, so callers must check the returned flag
    ''' before using it.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bTemplateCreated = False
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Tests whether the sheet fits a letter page, at the same quarter scale as the preview. Width
    ''' is the count across × label width, plus the left margin, plus one column gap fewer than the
    ''' count. With the defaults at 96 dpi, 2 × 84 + 18 = 186 is within 204. With 3 across it would
    ''' be 270, which shows the error. No right or bottom margin is counted.
    ''' </summary>
    Private Sub CalcOverFlow()
        ' This Graphics is used only to read the screen DPI. It is disposed on both exit paths
        ' below.
        Dim gr As Graphics = Me.pnlPic.CreateGraphics
        Dim nTempWidth As Single
        Dim nTempHeight As Single
        Dim nLeftMargin As Single
        Dim nTopMargin As Single
        Dim nHorizontalMargin As Single
        Dim nVerticalMargin As Single
        Dim nNumLabelsAcross As Integer
        Dim nNumLabelsDown As Integer
        Try
            nTempWidth = CType(CType(nedSizeHor.Text, Double) * gr.DpiX * 0.25, Single)
            nTempHeight = CType(CType(nedSizeVer.Text, Double) * gr.DpiX * 0.25, Single)
            nLeftMargin = CType(CType(nedMarginsHor.Text, Double) * gr.DpiX * 0.25, Single)
            nTopMargin = CType(CType(nedMarginsVer.Text, Double) * gr.DpiX * 0.25, Single)
            nVerticalMargin = CType(CType(nedSpacingVer.Text, Double) * gr.DpiX * 0.25, Single)
            nHorizontalMargin = CType(CType(nedSpacingHor.Text, Double) * gr.DpiX * 0.25, Single)
            nNumLabelsAcross = CType(nedNumLabelsHor.Text, Integer)
            nNumLabelsDown = CType(nedNumLabelsVer.Text, Integer)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Is page width >8.5?
        If nNumLabelsAcross * nTempWidth + nLeftMargin + nVerticalMargin * (nNumLabelsAcross - 1) > 8.5 * gr.DpiX * 0.25 Then
            lblError.Visible = True
            gr.Dispose()
            ' A width overflow returns here, so the height test cannot hide an error label that
            ' the width test has already shown.
            Exit Sub
        Else
            lblError.Visible = False
        End If

        'Is page height >11?
        If nNumLabelsDown * nTempHeight + nTopMargin + nHorizontalMargin * (nNumLabelsDown - 1) > 11 * gr.DpiY * 0.25 Then
            lblError.Visible = True
        Else
            lblError.Visible = False
        End If
        gr.Dispose()
    End Sub

    ''' <summary>
    ''' The paired plus and minus buttons below step counts by 1 and inches by 0.25 through the
    ''' text. A decrease is clamped at 1 for counts and at 0 for every measurement.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        nedNumLabelsHor.Text = CType(CType(nedNumLabelsHor.Text, Double) + 1, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
        nedNumLabelsHor.Text = CType(CType(nedNumLabelsHor.Text, Double) - 1, String)
        ' Counts cannot drop below 1, so at least one label is always laid out.
        If CType(nedNumLabelsHor.Text, Double) <= 1 Then
            nedNumLabelsHor.Text = CType(1, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton4.Click
        nedNumLabelsVer.Text = CType(CType(nedNumLabelsVer.Text, Double) + 1, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton3.Click
        nedNumLabelsVer.Text = CType(CType(nedNumLabelsVer.Text, Double) - 1, String)
        If CType(nedNumLabelsVer.Text, Double) <= 1 Then
            nedNumLabelsVer.Text = CType(1, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton6.Click
        nedMarginsHor.Text = CType(CType(nedMarginsHor.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton5.Click
        nedMarginsHor.Text = CType(CType(nedMarginsHor.Text, Double) - 0.25, String)
        ' A margin can reach 0, which puts the first column against the page edge.
        If CType(nedMarginsHor.Text, Double) <= 0 Then
            nedMarginsHor.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton8.Click
        nedMarginsVer.Text = CType(CType(nedMarginsVer.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton7.Click
        nedMarginsVer.Text = CType(CType(nedMarginsVer.Text, Double) - 0.25, String)
        If CType(nedMarginsVer.Text, Double) <= 0 Then
            nedMarginsVer.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton10.Click
        nedSizeHor.Text = CType(CType(nedSizeHor.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton9.Click
        nedSizeHor.Text = CType(CType(nedSizeHor.Text, Double) - 0.25, String)
        ' A label width of 0 is allowed; the preview then draws zero-width shapes and the overflow
        ' test counts only margins and gaps.
        If CType(nedSizeHor.Text, Double) <= 0 Then
            nedSizeHor.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton12.Click
        nedSizeVer.Text = CType(CType(nedSizeVer.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton11.Click
        nedSizeVer.Text = CType(CType(nedSizeVer.Text, Double) - 0.25, String)
        If CType(nedSizeVer.Text, Double) <= 0 Then
            nedSizeVer.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' The row-gap plus and minus buttons change nedSpacingHor, which is the vertical gap between
    ''' rows in both the preview and the overflow test.
    ''' </summary>
    Private Sub UltraButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton14.Click
        nedSpacingHor.Text = CType(CType(nedSpacingHor.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton13.Click
        nedSpacingHor.Text = CType(CType(nedSpacingHor.Text, Double) - 0.25, String)
        If CType(nedSpacingHor.Text, Double) <= 0 Then
            nedSpacingHor.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()

    End Sub

    ''' <summary>
    ''' The column-gap plus and minus buttons change nedSpacingVer, which is the horizontal gap
    ''' between columns.
    ''' </summary>
    Private Sub UltraButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton16.Click
        nedSpacingVer.Text = CType(CType(nedSpacingVer.Text, Double) + 0.25, String)
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub UltraButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton15.Click
        nedSpacingVer.Text = CType(CType(nedSpacingVer.Text, Double) - 0.25, String)
        If CType(nedSpacingVer.Text, Double) <= 0 Then
            nedSpacingVer.Text = CType(0, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub
   
    ''' <summary>
    ''' Typed text that is not a number is replaced with a count of 1. The replacement is numeric,
    ''' so if setting it re-enters this handler, the handler goes straight on to the recalculation.
    ''' </summary>
    Private Sub nedNumLabelsHor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedNumLabelsHor.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedNumLabelsHor.Text) = False Then
            nedNumLabelsHor.Text = CType(1, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedNumLabelsVer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedNumLabelsVer.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedNumLabelsVer.Text) = False Then
            nedNumLabelsVer.Text = CType(1, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' A margin that is not a number falls back to 0.25 inch rather than 0. The other measurement
    ''' handlers below use the same fallback.
    ''' </summary>
    Private Sub nedMarginsHor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedMarginsHor.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedMarginsHor.Text) = False Then
            nedMarginsHor.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedMarginsVer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedMarginsVer.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedMarginsVer.Text) = False Then
            nedMarginsVer.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedSizeHor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedSizeHor.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedSizeHor.Text) = False Then
            nedSizeHor.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    Private Sub nedSizeVer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedSizeVer.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedSizeVer.Text) = False Then
            nedSizeVer.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' Row gap entered by typing, handled like the other measurements.
    ''' </summary>
    Private Sub nedSpacingHor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedSpacingHor.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedSpacingHor.Text) = False Then
            nedSpacingHor.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub

    ''' <summary>
    ''' Column gap entered by typing; after the fallback, the width test in CalcOverFlow picks up
    ''' the new value.
    ''' </summary>
    Private Sub nedSpacingVer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedSpacingVer.ValueChanged
        If bIsLoading Then
            Exit Sub
        End If
        If IsNumeric(nedSpacingVer.Text) = False Then
            nedSpacingVer.Text = CType(0.25, String)
        End If
        CalcOverFlow()
        Me.pnlPic.Invalidate()
    End Sub
End Class
