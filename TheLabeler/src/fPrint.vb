Public Class fPrint
    Inherits System.Windows.Forms.Form

    Dim bPrint As Boolean = True
    Dim nCopies As Integer

    Public sPrinter As String

    Private LabelOptions As New ArrayList
    Private nWidth As Single
    Private nHeight As Single

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Same list that PaintPicPreview fills. It stays empty until the preview tab has been shown.
    ''' </summary>
    Public ReadOnly Property PrintArray() As ArrayList
        Get
            Return LabelOptions
        End Get
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bPrint = False
        ' Zero tells the caller of PrintProperties that the user cancelled.
        nCopies = 0
        Me.Close()
    End Sub

    Public Function PrintProperties(ByVal bPreview As Boolean) As Integer

        If bPreview Then 'if we are editing then we must be previewing
            Me.btnPrint.Text = "&Preview"
            Me.Text = "Preview Setup"
            Me.ComboBox1.Enabled = False
            Me.btnSetup.Enabled = False
        Else
            Me.Text = "Print Setup"
        End If
        ' Blocks until OK or Cancel, the only ways out since ControlBox is off. The settings below
        ' are saved either way; a return of 0 means Cancel.
        Me.ShowDialog()
        sPrinter = ComboBox1.Text
        SaveSetting(Application.ProductName, "PrintSettings", "PrinterName", sPrinter)
        SaveSetting(Application.ProductName, "PrintSettings", "LeftAdj", Me.txtAdjLeft.Text)
        SaveSetting(Application.ProductName, "PrintSettings", "TopAdj", Me.txtAdjTop.Text)
        Return nCopies
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Me.Close()
        ' Close only hides a modal form and ShowDialog returns after this handler ends, so nCopies
        ' is still set before PrintProperties reads it.
        nCopies = CInt(txtNumOfCopies.Value)
    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        With prtDialog
            .AllowPrintToFile = False
            .PrinterSettings = New System.Drawing.Printing.PrinterSettings()
            With .PrinterSettings
                .PrintRange = Printing.PrintRange.AllPages
                .MinimumPage = 1
            End With
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the copy count comes back from the dialog. The printer name is taken from
                ' ComboBox1.
                txtNumOfCopies.Text = CStr(.PrinterSettings.Copies)
            End If
        End With
    End Sub

    Public Sub ShowPreview()
        Dim gr As Graphics
        Dim img As Image
        Dim sHT As Single
        Dim sWD As Single
        Dim sTP As Single
        Dim sLT As Single
        Dim sHM As Single
        Dim sVM As Single
        Dim NumAcross As Integer
        Dim NumDown As Integer
        Try

            Dim fLab As fLabel
            Dim TheTemplate As FileClasses.Files.Templates

            ' A missing active child makes the next line throw, and the outer handler shows the
            ' message.
            fLab = CType(Labeler.MainForm.ActiveMdiChild, fLabel)
            TheTemplate = fLab.MyTemplate

            gr = Me.pnlPic.CreateGraphics
            Try
                'get info needed to draw labels on a template
                sWD = TheTemplate.TempWidth * gr.DpiX * 0.25
                sHT = TheTemplate.TempHeight * gr.DpiX * 0.25
                sTP = TheTemplate.TopMargin * gr.DpiX * 0.25
                sLT = TheTemplate.LeftMargin * gr.DpiX * 0.25
                sHM = TheTemplate.HorLabelJoinMargin * gr.DpiX * 0.25
                sVM = TheTemplate.VerLabelJoinMargin * gr.DpiX * 0.25
                NumAcross = CInt(TheTemplate.NumLabelsAcross)
                NumDown = CInt(TheTemplate.NumLabelsDown)


                nWidth = sWD
                nHeight = sHT

            Catch ex As Exception
                ' Any conversion failure skips drawing without a message.
                Exit Sub
            End Try
            PaintPicPreview(gr, img, pnlPic, sWD, sHT, sTP, sLT, sHM, sVM, NumAcross, NumDown, TheTemplate)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If gr IsNot Nothing Then gr.Dispose()
        End Try
    End Sub

    Public Sub PaintPicPreview(ByVal gr As Graphics, ByVal pic As Image, ByVal picBox As Panel, ByVal sWD As Single, ByVal sHT As Single, ByVal sTP As Single, ByVal sLT As Single, ByVal sHM As Single, ByVal sVM As Single, ByVal sNumAcross As Integer, ByVal sNumDown As Integer, ByVal oTem As FileClasses.Files.Templates)
        Dim intCtrX As Integer 'width loop counter
        Dim intCtrY As Integer 'length loop counter
        Dim LabelToPrint As LabelsToPrint
        Dim ls As LabelsToPrint
        Dim nLabelNumber As Integer = 1
        Dim sld As SolidBrush

        gr.Clear(pnlPic.BackColor)

        'set values for rectangle to be drawn
        Dim rc As Rectangle
        rc.Width = CInt(sWD)
        rc.Height = CInt(sHT)

        Dim sngL As Single
        Dim sngT As Single

        For intCtrX = 0 To sNumAcross - 1 'loop through across this 
            If intCtrX = 0 Then 'if we are just starting with a new label on this page, then
                sngL = sLT ' always start at the left margin and
                'the top margin if we are just starting with a new label
                sngT = sTP
            Else 'if we are not starting with a new label then
                ' Columns step by width plus sVM, while rows below step by height plus sHM. With
                ' sLT = 10, sWD = 96 and sVM = 8, columns start at 10, 114 and 218.
                sngL = sngL + sWD + sVM  ' we add the width plus the margin of space between each label
                sngT = sTP 'just like the beginning we are at the top
            End If

            rc.X = CInt(sngL)
            rc.Y = CInt(sngT)
            LabelToPrint.X = sngL
            LabelToPrint.Y = sngT
            ' Numbers are 1-based and run down each column first. With 3 down, the top of the
            ' second column is label 4.
            LabelToPrint.Number = nLabelNumber
            LabelToPrint.Print = bPrint
            ' Shown again, the map keeps its entries and what was switched in them.
            If LabelOptions.Count < nLabelNumber Then LabelOptions.Add(LabelToPrint)
            ls = CType(LabelOptions(nLabelNumber - 1), LabelsToPrint)
            ' Green marks a label to print and red one to skip.
            If ls.Print Then
                sld = New SolidBrush(Color.Green)
            Else
                sld = New SolidBrush(Color.Red)
            End If

            gr.FillRectangle(sld, sngL, sngT, sWD, sHT) 'fill the rectangle
            sld.Dispose()
            gr.DrawRectangle(System.Drawing.Pens.Black, sngL, sngT, sWD, sHT)
            nLabelNumber += 1
            ' Starts at 1 because row 0 was drawn above. A NumDown of 1 or less gives a single
            ' row.
            For intCtrY = 1 To sNumDown - 1
                sngT = sngT + sHT + sHM
                rc.X = CInt(sngL)
                rc.Y = CInt(sngT)
                LabelToPrint.X = sngL
                LabelToPrint.Y = sngT
                LabelToPrint.Number = nLabelNumber
                LabelToPrint.Print = bPrint
                If LabelOptions.Count < nLabelNumber Then LabelOptions.Add(LabelToPrint)
                ls = CType(LabelOptions(nLabelNumber - 1), LabelsToPrint)
                If ls.Print Then
                    sld = New SolidBrush(Color.Green)
                Else
                    sld = New SolidBrush(Color.Red)
                End If

                gr.FillRectangle(sld, sngL, sngT, sWD, sHT) 'fill the rectangle
                sld.Dispose()
                gr.DrawRectangle(System.Drawing.Pens.Black, sngL, sngT, sWD, sHT)
                nLabelNumber += 1
            Next

        Next

    End Sub

    ''' <summary>
    ''' Lists the installed printers, choosing the saved one, the first print direction, and the
    ''' adjustments saved by PrintProperties.
    ''' </summary>
    Private Sub fPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sSaved As String = GetSetting(Application.ProductName, "PrintSettings", "PrinterName", "")
        For Each sName As String In Printing.PrinterSettings.InstalledPrinters
            ComboBox1.Items.Add(sName)
            If sName = sSaved Then ComboBox1.Text = sName
        Next
        If ComboBox1.Text = "" Then ComboBox1.Text = New Printing.PrinterSettings().PrinterName
        cboPosition.SelectedIndex = 0
        txtAdjLeft.Text = GetSetting(Application.ProductName, "PrintSettings", "LeftAdj", "0")
        txtAdjTop.Text = GetSetting(Application.ProductName, "PrintSettings", "TopAdj", "0")
    End Sub

    ''' <summary>
    ''' A click on a label of the sheet map switches whether it prints and redraws it.
    ''' </summary>
    Private Sub pnlPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPic.MouseDown
        For i As Integer = 0 To LabelOptions.Count - 1
            Dim lbl As LabelsToPrint = CType(LabelOptions(i), LabelsToPrint)
            If e.X >= lbl.X AndAlso e.X <= lbl.X + nWidth AndAlso e.Y >= lbl.Y AndAlso e.Y <= lbl.Y + nHeight Then
                lbl.Print = Not lbl.Print
                LabelOptions(i) = lbl
                pnlPic.Invalidate()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the sheet map drawn, green to print and red to skip (the panel's own painting wipes
    ''' what ShowPreview drew).
    ''' </summary>
    Private Sub pnlPic_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlPic.Paint
        For i As Integer = LabelOptions.Count - 1 To 0 Step -1
            Dim lbl As LabelsToPrint = CType(LabelOptions(i), LabelsToPrint)
            e.Graphics.FillRectangle(If(lbl.Print, Brushes.Green, Brushes.Red), lbl.X, lbl.Y, nWidth, nHeight)
            e.Graphics.DrawRectangle(Pens.Black, lbl.X, lbl.Y, nWidth, nHeight)
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then
            ' The preview is redrawn each time this tab is selected.
            ShowPreview()
        End If
    End Sub

    Private Sub btnSetup_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click

    End Sub
End Class
