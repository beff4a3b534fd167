' Holds the fill style and the foreground and background colours for a drawing tool, as a Windows
' form. Callers set FillStyle, ObjForeColor and ObjBackColor before the form loads, and the Load
' handler copies them into the fill-style list and the colour pickers. After the user edits,
' callers read the choices through the Get functions, which read the controls rather than the
' backing fields. Fill-style value 9 corresponds to list index 8 in both directions.
Option Strict Off
Option Explicit On

Public Class ToolProps

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region " Tool Control Methods "
    Public cTextColour As System.Drawing.Color

    ''' <summary>
    ''' The default 0 selects Solid when the form loads.
    ''' </summary>
    Private _nFillStyle As Integer = 0
    Private _cForeColor As System.Drawing.Color = System.Drawing.Color.White
    Private _cBackColor As System.Drawing.Color = System.Drawing.Color.Black

    Public Property FillStyle()
        Get
            Return _nFillStyle
        End Get
        Set(ByVal Value)
            _nFillStyle = Value
        End Set
    End Property

    Public Property ObjForeColor()
        Get
            Return _cForeColor
        End Get
        Set(ByVal Value)
            _cForeColor = CType(Value, System.Drawing.Color)
        End Set
    End Property

    Public Property ObjBackColor()
        Get
            Return _cBackColor
        End Get
        Set(ByVal Value)
            _cBackColor = CType(Value, System.Drawing.Color)
        End Set
    End Property


    Public Function GetTextColour() As Color
        Return Me.UltraColorPicker1.Color
    End Function

    Public Function GetFont() As String
        Return UltraFontNameEditor1.Text
    End Function


    Public Function GetFillStyle() As Integer
        Dim n As Integer
        ' The list holds nine entries, indices 0 to 8, and the ninth (Gradient) is reported as 9,
        ' so 8 is never returned; for example, picking Gradient gives 9.
        If cboFillStyle.SelectedIndex = 8 Then
            n = 9
        Else
            n = cboFillStyle.SelectedIndex
        End If
        Return n
    End Function


    Public Function GetForeColor() As System.Drawing.Color
        Return Me.picForeground.Color
    End Function


    Public Function GetBackColor() As System.Drawing.Color
        Return Me.picBackground.Color
    End Function

    Public Function ShowBackColor() As Boolean
        Return Me.CheckBox1.Checked
    End Function

    Private bGetValues As Boolean

    Private Sub ToolProps_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With cboFillStyle
            .Items.Add("Solid")
            .Items.Add("Transparent")
            .Items.Add("Horizontal")
            .Items.Add("Vertical")
            .Items.Add("Forward Diagonal")
            .Items.Add("Back Diagonal")
            .Items.Add("Cross")
            .Items.Add("Diagonal Cross")
            .Items.Add("Gradient")
            ' This reverses GetFillStyle's mapping, so a stored 9 selects Gradient, and any other
            ' value is used directly as the list index.
            If Me.FillStyle = 9 Then
                .SelectedIndex = 8
            Else
                .SelectedIndex = Me.FillStyle
            End If
        End With

        ' The pickers show ObjForeColor and ObjBackColor, White and Black unless set.
        Me.picForeground.Color = _cForeColor
        Me.picBackground.Color = _cBackColor
    End Sub


#End Region

End Class
