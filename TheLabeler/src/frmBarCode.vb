''' <summary>
''' Lets a user configure a barcode in a modal dialog, previewing each change live on the embedded
''' axBarcode control. A caller sets the public properties and calls ShowBarCode. The Load handler
''' fills the lists and copies those values into the editors and the preview. The change handlers
''' then update the preview and, for text, type, set, alignment and colours, the backing fields, so
''' the caller can read the choices back. bIsLoading suppresses handlers during filling, and OK
''' saves the preview as an image and makes ShowBarCode return True.
''' </summary>
Public Class frmBarCode

    ''' <summary>
    ''' True while the constructor or Load handler is filling controls; the checkbox and text
    ''' handlers return early while it is set, so these assignments from code are not treated as
    ''' user edits.
    ''' </summary>
    Private bIsLoading As Boolean
    ''' <summary>
    ''' Result reported by ShowBarCode; set True only by OK and False by Cancel.
    ''' </summary>
    Private bGetValues As Boolean

    ''' <summary>
    ''' Load reads these fields to seed the editors, and the change handlers rewrite them, so the
    ''' properties hold the user's choices after the dialog closes. The integer fields are list
    ''' indexes and must fall within the matching combo's item count (bar type 0 to 21, Code 128 set
    ''' 0 to 3, alignment 0 to 2), or Load fails when it assigns SelectedIndex.
    ''' </summary>
    Private _barText As String = ""
    Private _barType As Integer = 0
    Private _code128Set As Integer = 0
    Private _align As Integer = 0
    Private _foreColor As System.Drawing.Color = Color.Black
    Private _backColor As System.Drawing.Color = Color.White

    Public Sub New()
        bIsLoading = True
        InitializeComponent()
        bIsLoading = False
    End Sub

    Public Property BarText() As String
        Get
            Return _barText
        End Get
        Set(ByVal Value As String)
            _barText = Value
        End Set
    End Property

    Public Property BarType() As Integer
        Get
            Return _barType
        End Get
        Set(ByVal Value As Integer)
            _barType = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed as Object although the value is an index: the setter converts with CInt, so a value
    ''' that cannot convert to Integer throws, and the getter returns the stored Integer boxed.
    ''' </summary>
    Public Property Code128Set() As Object
        Get
            Return _code128Set
        End Get
        Set(ByVal Value As Object)
            _code128Set = CInt(Value)
        End Set
    End Property

    Public Property Align() As Integer
        Get
            Return _align
        End Get
        Set(ByVal Value As Integer)
            _align = Value
        End Set
    End Property

    Public Property BarForeColor() As System.Drawing.Color
        Get
            Return _foreColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _foreColor = Value
        End Set
    End Property

    Public Property BarBackColor() As System.Drawing.Color
        Get
            Return _backColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _backColor = Value
        End Set
    End Property

    Private Sub frmBarCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set again here because assigning checkbox and text values below raises change events.
        bIsLoading = True

        ' The lists are filled first because SelectedIndex can only be set to the index of an item
        ' that already exists.
        FillComboBoxProps()

        txtBarText.Text = _barText
        cboBarType.SelectedIndex = _barType
        cboCode128Set.SelectedIndex = _code128Set
        cboAlign.SelectedIndex = _align
        picForeColor.Color = _foreColor
        picBackColor.Color = _backColor

        ' Pushes the seeded values straight to the preview, since handlers that check bIsLoading
        ' were skipped; if the assignments above raise the combo handlers, those write the same
        ' values.
        axBarcode.BarText = txtBarText.Text
        axBarcode.BarType = CType(_barType, QuabeVex.BarcodeType)
        axBarcode.Code128CharSet = CType(_code128Set, QuabeVex.ENCODE128SET)
        axBarcode.BarAlign = CType(_align, QuabeVex.TBARALIGN)
        axBarcode.CtlForeColor = _foreColor
        axBarcode.CtlBackColor = _backColor
        axBarcode.Transparent = False
        bIsLoading = False
    End Sub

    ''' <summary>
    ''' Item order matters: each handler casts the selected index directly to a QuabeVex
    ''' enumeration, so position n selects enumeration value n. For example, choosing "Code 128",
    ''' the eighth entry, passes 7 as the BarcodeType.
    ''' </summary>
    Private Sub FillComboBoxProps()

        With cboBarType
            .Items.Add("Interleaved 2 of 5")
            .Items.Add("Industrial 2 of 5")
            .Items.Add("Code 39")
            .Items.Add("Code39 Extended")
            .Items.Add("Code 11")
            .Items.Add("Codabar")
            .Items.Add("MSI")
            .Items.Add("Code 128")
            .Items.Add("EAN Addon-2")
            .Items.Add("EAN Addon-5")
            .Items.Add("EAN-8")
            .Items.Add("EAN-13")
            .Items.Add("EAN-14")
            .Items.Add("UPC-A")
            .Items.Add("UPC-E")
            .Items.Add("UCC/EAN 128")
            .Items.Add("SSCC-18")
            .Items.Add("PostNet")
            .Items.Add("PlaNet")
            .Items.Add("Code 93")
            .Items.Add("Code 93 Extended")
            .Items.Add("ITF 14")
        End With

        With cboCode128Set
            .Items.Add("Auto")
            .Items.Add("Set A")
            .Items.Add("Set B")
            .Items.Add("Set C")
        End With

        With cboAlign
            .Items.Add("Left")
            .Items.Add("Right")
            .Items.Add("Centre")
        End With

        With cboTextAlign
            .Items.Add("Left")
            .Items.Add("Right")
            .Items.Add("Centre")
            .Items.Add("Full")
            .Items.Add("EAN1")
            .Items.Add("EAN2")
            .Items.Add("EAN3")
        End With

        ' Copies the preview's current flags and size into the editors, so the toggle handlers
        ' below, which invert the preview's value rather than reading the checkbox, start in
        ' agreement with it.
        chkTransparent.Checked = axBarcode.Transparent
        chkShowGuard.Checked = axBarcode.ShowGuard
        chkShowQuietZone.Checked = axBarcode.ShowQuietZone
        chkShowText.Checked = axBarcode.ShowText
        nedWidth.Value = axBarcode.Width
        nedHeight.Value = axBarcode.Height

    End Sub

    Private Sub cboBarType_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBarType.ValueChanged
        ' An index of -1 means nothing is selected, so there is no enumeration value to map to.
        If cboBarType.SelectedIndex < 0 Then
            Exit Sub
        End If
        axBarcode.BarType = CType(cboBarType.SelectedIndex, QuabeVex.BarcodeType)
        _barType = cboBarType.SelectedIndex
    End Sub

    Private Sub nedWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedWidth.ValueChanged
        axBarcode.Width = CInt(nedWidth.Value)
    End Sub

    Private Sub cboCode128Set_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCode128Set.SelectionChanged
        If cboCode128Set.SelectedIndex < 0 Then
            Exit Sub
        End If
        axBarcode.Code128CharSet = CType(cboCode128Set.SelectedIndex, QuabeVex.ENCODE128SET)
        _code128Set = cboCode128Set.SelectedIndex
    End Sub

    Private Sub cboAlign_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlign.SelectionChanged
        If cboAlign.SelectedIndex < 0 Then
            Exit Sub
        End If
        axBarcode.BarAlign = CType(cboAlign.SelectedIndex, QuabeVex.TBARALIGN)
        _align = cboAlign.SelectedIndex
    End Sub

    Private Sub chkTransparent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTransparent.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.Transparent = chkTransparent.Checked
        ' Transparent mode overrides the background colour; unchecking restores the colour
        ' currently shown in picBackColor.
        If chkTransparent.Checked = True Then
            axBarcode.CtlBackColor = Color.Transparent
        Else
            axBarcode.CtlBackColor = picBackColor.Color
        End If
    End Sub

    Private Sub chkShowGuard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowGuard.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        ' Inverts the preview's own setting instead of copying chkShowGuard.Checked, so the result
        ' is right only while the two agree; the other show and text toggles follow the same
        ' pattern.
        axBarcode.ShowGuard = Not axBarcode.ShowGuard
    End Sub

    Private Sub chkShowQuietZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowQuietZone.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.ShowQuietZone = Not axBarcode.ShowQuietZone
    End Sub

    Private Sub picForeColor_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picForeColor.AfterCloseUp
        axBarcode.CtlForeColor = picForeColor.Color
        _foreColor = picForeColor.Color
    End Sub

    Private Sub picBackColor_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBackColor.AfterCloseUp
        ' While transparent, the picked colour is not applied and _backColor keeps its previous
        ' value.
        If axBarcode.Transparent = True Then
            Exit Sub
        End If
        axBarcode.CtlBackColor = picBackColor.Color
        _backColor = picBackColor.Color
    End Sub

    Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowText.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.ShowText = Not axBarcode.ShowText
    End Sub

    Private Sub picTextColor_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTextColor.AfterCloseUp
        ' Text colour, text alignment, font and the toggle options change only the preview and
        ' have no backing field or public property.
        axBarcode.TextColor = picTextColor.Color
    End Sub

    Private Sub cboTextAlign_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTextAlign.SelectionChanged
        If cboTextAlign.SelectedIndex < 0 Then
            Exit Sub
        End If
        axBarcode.TextAlign = CType(cboTextAlign.SelectedIndex, QuabeVex.TextStyle)
    End Sub

    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            axBarcode.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub chkTextTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTextTop.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.TextBottomTop = Not axBarcode.TextBottomTop
    End Sub

    Private Sub chkShowStop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowStop.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.ShowStSt = Not axBarcode.ShowStSt
    End Sub

    Private Sub chkCalcCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalcCheck.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.CalcCheck = Not axBarcode.CalcCheck
    End Sub

    Private Sub chkShowCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCheck.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.ShowCheck = Not axBarcode.ShowCheck
    End Sub

    Private Sub chkEANTextInterval_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEANTextInterval.CheckedChanged
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.TxtEANFull = Not axBarcode.TxtEANFull
    End Sub

    Private Sub nedHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nedHeight.ValueChanged
        axBarcode.Height = CInt(nedHeight.Value)
    End Sub

    Public Function ShowBarCode() As Boolean
        ' Blocks until a button handler calls Close; if the window is closed another way,
        ' bGetValues keeps its earlier value, which is False on a first showing.
        ShowDialog()
        Return bGetValues
    End Function


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        bGetValues = True
        ' Writes the preview at its current width and height to barcode.jpg, a path relative to
        ' the process's current directory, before the form closes.
        axBarcode.SaveToImageFile(axBarcode.Width, axBarcode.Height, "barcode.jpg", 0, QuabeVex.ENDIMENSIONS.dmMils)
        Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bGetValues = False
        Close()

    End Sub

    Private Sub txtBarText_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarText.ValueChanged
        ' Keeps _barText in step with the text box so BarText returns the edited text; both
        ' assignments are skipped during loading, when Load sets the preview itself.
        If bIsLoading Then
            Exit Sub
        End If
        axBarcode.BarText = txtBarText.Text
        _barText = txtBarText.Text
    End Sub

End Class
