Imports System.Drawing.Drawing2D

''' <summary>
''' Fill dialog for the selected object: fill pattern, fore and back colours, whether the back
''' colour shows, and the shadow. Callers set the properties, call ShowFillStyle, then read them.
''' Pattern numbers follow the canvas: 0 solid, 1 transparent, 2 to 7 hatches.
''' </summary>
Public Class fFillStyles

    ''' <summary>
    ''' Only OK sets this True and only Cancel sets it False; ShowFillStyle returns it, so closing
    ''' the window any other way returns whatever it last held, False on first use.
    ''' </summary>
    Private bGetValues As Boolean
    ''' <summary>
    ''' These fields hold the caller's values until Load copies them into the controls, and only OK
    ''' writes them back, so after a cancel the properties still read as the caller set them.
    ''' </summary>
    Private _nFillStyle As Integer = 0
    Private _cForeColor As Color = Color.Black
    Private _cBackColor As Color = Color.White
    Private _nShadowStyle As Integer = 0
    Private _cShadowColour As Color = Color.Gray
    Private _nShadowPosition As Integer = 0

    ''' <summary>
    ''' Hatch drawn for patterns 2 to 7, in the order of the pattern list.
    ''' </summary>
    Private ReadOnly hatches() As HatchStyle = {HatchStyle.Horizontal, HatchStyle.Vertical, _
        HatchStyle.BackwardDiagonal, HatchStyle.ForwardDiagonal, HatchStyle.Cross, HatchStyle.DiagonalCross}

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property FillStyle() As Integer
        Get
            Return _nFillStyle
        End Get
        Set(ByVal Value As Integer)
            _nFillStyle = Value
        End Set
    End Property

    Public Property ObjForeColor() As Color
        Get
            Return _cForeColor
        End Get
        Set(ByVal Value As Color)
            _cForeColor = Value
        End Set
    End Property

    Public Property ObjBackColor() As Color
        Get
            Return _cBackColor
        End Get
        Set(ByVal Value As Color)
            _cBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 no shadow, 1 solid, 2 hatched.
    ''' </summary>
    Public Property ShadowStyle() As Integer
        Get
            Return _nShadowStyle
        End Get
        Set(ByVal Value As Integer)
            _nShadowStyle = Value
        End Set
    End Property

    Public Property ShadowColour() As Color
        Get
            Return _cShadowColour
        End Get
        Set(ByVal Value As Color)
            _cShadowColour = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 bottom right, 1 bottom left, 2 top right, 3 top left.
    ''' </summary>
    Public Property ShadowPosition() As Integer
        Get
            Return _nShadowPosition
        End Get
        Set(ByVal Value As Integer)
            _nShadowPosition = Value
        End Set
    End Property

    ''' <summary>
    ''' Blocks until the dialog closes and reports whether OK was used.
    ''' </summary>
    Public Function ShowFillStyle() As Boolean
        ShowDialog()
        Return bGetValues
    End Function

    Private Sub fFillStyles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The item's index is the pattern number, so SelectedIndex maps straight to and from
        ' _nFillStyle; DropDownList stops typed text that would have no index.
        With FillStylePicker1.cboFillStyle
            .DropDownStyle = ComboBoxStyle.DropDownList
            .Items.AddRange(New Object() {"Solid", "Transparent", "Horizontal", "Vertical", _
                "Forward Diagonal", "Back Diagonal", "Cross", "Diagonal Cross"})
            ' A FillStyle outside 0 to 7 makes this assignment throw, because SelectedIndex must
            ' be an existing item.
            .SelectedIndex = _nFillStyle
        End With
        ' The sample panel is painted by PaintSample; changing the pattern only invalidates it,
        ' and the repaint reads the current control values.
        AddHandler FillStylePicker1.cboFillStyle.SelectedIndexChanged, AddressOf RedrawSample
        AddHandler FillStylePicker1.Panel1.Paint, AddressOf PaintSample
        picForeColour.Color = _cForeColor
        picBackColour.Color = _cBackColor
        cboShadowPattern.SelectedIndex = _nShadowStyle
        cboShadowColour.Color = _cShadowColour
        cboShadowPosition.SelectedIndex = _nShadowPosition
    End Sub

    ''' <summary>
    ''' The colour pickers and the back-colour check box share this handler, so every change that
    ''' affects the sample forces a repaint.
    ''' </summary>
    Private Sub RedrawSample(ByVal sender As Object, ByVal e As System.EventArgs) Handles picForeColour.AfterCloseUp, picBackColour.AfterCloseUp, CheckBox1.CheckedChanged
        FillStylePicker1.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Paints the back colour first, when CheckBox1 is checked, then the pattern over it in the
    ''' fore colour. Pattern 1 adds nothing, so only the back colour or the bare panel shows.
    ''' </summary>
    Private Sub PaintSample(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim rc As Rectangle = FillStylePicker1.Panel1.ClientRectangle
        Dim nStyle As Integer = FillStylePicker1.cboFillStyle.SelectedIndex
        If CheckBox1.Checked Then e.Graphics.FillRectangle(New SolidBrush(picBackColour.Color), rc)
        If nStyle = 0 Then
            e.Graphics.FillRectangle(New SolidBrush(picForeColour.Color), rc)
        ElseIf nStyle > 1 Then
            ' Pattern numbers 2 to 7 index hatches from 0; pattern 4, for example, uses
            ' hatches(2). The transparent hatch background lets the back colour painted above show
            ' between the lines.
            e.Graphics.FillRectangle(New HatchBrush(hatches(nStyle - 2), picForeColour.Color, Color.Transparent), rc)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK reads every value from the controls, not from the fields, so changes to the
        ' properties made while the dialog is open are overwritten here.
        _nFillStyle = FillStylePicker1.cboFillStyle.SelectedIndex
        _cForeColor = picForeColour.Color
        _cBackColor = picBackColour.Color
        _nShadowStyle = cboShadowPattern.SelectedIndex
        _cShadowColour = cboShadowColour.Color
        _nShadowPosition = cboShadowPosition.SelectedIndex
        bGetValues = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The fields are left untouched, so callers that check ShowFillStyle's result before
        ' reading still see their own values.
        bGetValues = False
        Close()
    End Sub

End Class
