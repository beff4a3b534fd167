Imports Infragistics.Win
Public Class ToolPicker
    ''' <summary>
    ''' Raised with the clicked button's Name as the tool identifier, so renaming a button in the
    ''' designer changes the string every listener receives.
    ''' </summary>
    Public Event ToolSelected(ByVal sTool As String)
    Private toolProps As New ToolProps
    Private bsNormal As UIElementButtonStyle = UIElementButtonStyle.Popup
    Private bsMouseEnter As UIElementButtonStyle = UIElementButtonStyle.Flat
    Private btnSelected As New Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' Filled only in ToolPicker_Load; stays Nothing until then, or if the hosting form is not
    ''' fMain.
    ''' </summary>
    Private fMain As fMain
    ''' <summary>
    ''' Stays empty until a tool button is clicked or SetPointer is called.
    ''' </summary>
    Private curToolSelected As String = String.Empty

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Setting this only changes the stored name; unlike a button click, it does not raise
    ''' ToolSelected or notify listeners.
    ''' </summary>
    Public Property CurrentToolSelected() As String
        Get
            Return Me.curToolSelected
        End Get
        Set(ByVal Value As String)
            Me.curToolSelected = Value
        End Set
    End Property

    ''' <summary>
    ''' Raises ToolSelected before recording the name, so handlers that read CurrentToolSelected
    ''' during the event still see the previous tool. If a handler throws, the exception ends the
    ''' Try before the assignment, so the stored name keeps its old value and the error is
    ''' swallowed.
    ''' </summary>
    Private Sub SetButtonState(ByVal btn As Infragistics.Win.Misc.UltraButton)
        Try
            RaiseEvent ToolSelected(btn.Name)
            Me.curToolSelected = btn.Name
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the pointer tool from code by running the same handler a click would, with this
    ''' control as sender, so listeners get ToolSelected exactly as for a user click.
    ''' </summary>
    Public Sub SetPointer()

        Me.bPointer_Click(Me, EventArgs.Empty)

    End Sub

    Private Sub ToolPicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the tool panel horizontally. The / operator yields a Double that is rounded into
        ' the Integer Left, for example client width 301 and panel width 100 give 150.5 - 50 =
        ' 100.5, which rounds to 100. A panel wider than the client area gets a negative Left, for
        ' example 200 - 150 = -50.
        Me.pnlToolHolder.Left = Me.ClientSize.Width / 2 - Me.pnlToolHolder.Width / 2
    End Sub

    ''' <summary>
    ''' Each tool button's Click handler passes its own button to SetButtonState, so adding a tool
    ''' means adding a button and a handler of this shape.
    ''' </summary>
    Private Sub bPointer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPointer.Click
        SetButtonState(Me.bPointer)
    End Sub

    Private Sub bBarCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBarcode.Click
        SetButtonState(Me.bBarcode)
    End Sub

    Private Sub bOval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOval.Click
        SetButtonState(Me.bOval)
    End Sub

    Private Sub bImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bImage.Click
        SetButtonState(Me.bImage)
    End Sub

    Private Sub bMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMulti.Click
        SetButtonState(Me.bMulti)
    End Sub

    Private Sub bRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRec.Click
        SetButtonState(Me.bRec)
    End Sub

    Private Sub bRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRotate.Click
        SetButtonState(Me.bRotate)
    End Sub

    Private Sub bText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bText.Click
        SetButtonState(Me.bText)
    End Sub

    Private Sub bLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLine.Click
        SetButtonState(Me.bLine)
    End Sub

    Private Sub bPoly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPoly.Click
        SetButtonState(Me.bPoly)
    End Sub

    Private Sub bCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCounter.Click
        SetButtonState(Me.bCounter)
    End Sub

    Private Sub bDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDate.Click
        SetButtonState(Me.bDate)
    End Sub

    Private Sub bPie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPie.Click
        SetButtonState(Me.bPie)
    End Sub

    Private Sub bRoundRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRoundRec.Click
        SetButtonState(Me.bRoundRec)
    End Sub

    ''' <summary>
    ''' Each MouseEnter handler sends a usage hint for its tool to the main window's status bar
    ''' through ToolHelpText.
    ''' </summary>
    Private Sub bText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bText.MouseEnter
        ToolHelpText("Text Tool: Left-click and drag down to select text size. Press Enter to finish.")
    End Sub

    Private Sub bMulti_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bMulti.MouseEnter
        ToolHelpText("Multi Line Text Tool: Left-click and drag down to select text size. Ctl+Enter to start a new line. Press Enter to finish.")
    End Sub

    Private Sub bCounter_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCounter.MouseEnter
        ToolHelpText("Counter Tool: Left-click and drag down to select text size.")
    End Sub

    Private Sub bDate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bDate.MouseEnter
        ToolHelpText("Date Tool: Left-click and drag down to select text size.")
    End Sub

    Private Sub bImage_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bImage.MouseEnter
        ToolHelpText("Image Tool: Left-click and drag to draw box for image size.")
    End Sub

    Private Sub bLine_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLine.MouseEnter
        ToolHelpText("Line Tool: Left-click and drag to draw line.")
    End Sub

    Private Sub bOval_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOval.MouseEnter
        ToolHelpText("Ellipse Tool: Left-click and drag to draw ellipse.")
    End Sub

    Private Sub bPie_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPie.MouseEnter
        ToolHelpText("Pie Tool: Left-click and drag to draw pie.")
    End Sub

    Private Sub bPointer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPointer.MouseEnter
        ToolHelpText("Select Tool: Left-click an object for editing.")
    End Sub

    Private Sub bPoly_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPoly.MouseEnter
        ToolHelpText("Polygon Tool: Left-click and drag to draw straight lines. Use mouse for free drawing. Double-Click to finish.")
    End Sub

    Private Sub bRec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRec.MouseEnter
        ToolHelpText("Rectangle Tool: Left-click and drag to draw rectangle.")
    End Sub

    Private Sub bRotate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRotate.MouseEnter
        ToolHelpText("Rotate Tool: Hover Mouse over object corners. Click and drag to rotate.")
    End Sub

    Private Sub bRoundRec_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles bRoundRec.MouseEnter
        ToolHelpText("Rounded Rectangle Tool: Left-click and drag to draw rounded rectangle.")
    End Sub

    ''' <summary>
    ''' Writes to the status bar panel keyed "tooltip". If fMain is still Nothing or that panel is
    ''' missing, the exception is swallowed and the hint is not shown, so hovering never breaks the
    ''' palette.
    ''' </summary>
    Private Sub ToolHelpText(ByVal sText As String)
        Try
            fMain.UltraStatusBar1.Panels("tooltip").Text = sText
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' TryCast gives Nothing instead of failing when ParentForm is another form type or not yet
    ''' set, which leaves ToolHelpText unable to show hints.
    ''' </summary>
    Private Sub ToolPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The palette sits in the main window, whose status bar shows the hints.
        fMain = TryCast(Me.ParentForm, fMain)
    End Sub
End Class
