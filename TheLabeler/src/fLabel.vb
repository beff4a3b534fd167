''' <summary>
''' MDI child window for one label: the Template canvas with its rulers, the label-sheet template it
''' is drawn for, where it was saved, and the print choices made for it.
''' </summary>
Public Class fLabel

    Public MyTemplate As FileClasses.Files.Templates
    ''' <summary>
    ''' 0 uses the sheet as defined; any other value turns the label a quarter.
    ''' </summary>
    Public nTemplateOrientation As Integer = 0
    Public LabelSavePath As String = String.Empty
    Public LabelSaveName As String = "Label"
    ''' <summary>
    ''' Print adjustments in inches, taken from fPrint.
    ''' </summary>
    Public sLeftAdj As Single = 0
    Public sTopAdj As Single = 0
    ''' <summary>
    ''' One LabelsToPrint per label of the sheet, in the order of fPrint's sheet map.
    ''' </summary>
    Public LabelsPrint As New ArrayList
    Private bIsDirty As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The main window's most recently used list, which SaveLabel adds to.
    ''' </summary>
    Public ReadOnly Property MRUList() As ArrayList
        Get
            Return CType(Me.MdiParent, fMain).MRUList
        End Get
    End Property

    ''' <summary>
    ''' True when the canvas or this window has changes that are not saved.
    ''' </summary>
    Public Property IsDirty() As Boolean
        Get
            Return bIsDirty OrElse Template1.IsDirty
        End Get
        Set(ByVal Value As Boolean)
            bIsDirty = Value
        End Set
    End Property

    Private Sub fLabel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Resize also runs while the designer code sets the size, before a template is assigned.
        If MyTemplate IsNot Nothing Then FitLabel()
    End Sub

    ''' <summary>
    ''' Fits the label to the window and puts the rulers along its top and left edges.
    ''' </summary>
    Public Sub FitLabel()
        Template1.ResizeToForm()
        picTopRuler.Top = Template1.Top + Template1.Label.Top - picTopRuler.Height
        picLeftRuler.Left = Template1.Left + Template1.Label.Left - picLeftRuler.Width
    End Sub

    Private Sub fLabel_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not IsDirty Then Exit Sub
        Select Case MessageBox.Show("Save changes to " & LabelSaveName & "?", "The Labeler", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                e.Cancel = Not CType(Me.MdiParent, fMain).SaveLabel(Me, False)
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub

End Class
