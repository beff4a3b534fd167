' Drives a MetaDraw drawing control, Me.Label, that holds one label design: it turns toolbar
' commands into edit modes, object edits and insertions, loads template artwork and saved files,
' and prints a sheet of copies. The parent fLabel form supplies the template geometry,
' orientation, save path and print list, and the main form's toolbars are kept in step with
' whatever object is current. Many methods act on the control's Current object, so they first
' check CheckForCurrentObject, and several make the template object current before setting the
' defaults a new object starts from. Counter objects keep their settings in tags and are rewritten
' for each printed label, with nCnt carrying the count from page to page. GroupCount tags added
' when several objects are selected are removed by UngroupGroups once the selection clears.
Imports BTIS.MetaDraw

Public Class Template

  ''' <summary>
  ''' Name of the tool last passed to ProcessTools. PrepareEditMode reads it, so it must be set
  ''' before that call.
  ''' </summary>
  Private tool As String
  ''' <summary>
  ''' Counter step reached while printing. It is reset to 0 on page 1 and keeps counting across
  ''' later pages, so page 2 continues where page 1 stopped.
  ''' </summary>
  Private nCnt As Short = 0
  ''' <summary>
  ''' Set by Label_Change when an object moves, resizes, is locked or changes shape. Only a
  ''' successful save through SaveTemplate or SaveTemplateAs clears it.
  ''' </summary>
  Private bIsDirty As Boolean
  ''' <summary>
  ''' True while a newly drawn text object is being typed into. While it is set, CheckForOpenObjects
  ''' stops at the first text object and closes none. A finished edit, or adding a counter or date,
  ''' clears it.
  ''' </summary>
  Private bIsNewText As Boolean = False
  ''' <summary>
  ''' Guards the unselect and reselect done in rotate mode inside Label_Change, so the toggle is not
  ''' repeated if those assignments raise the selection event again.
  ''' </summary>
  Private bIsReselecting As Boolean = False
  Private bIsEnterPressed As Boolean = False
  ''' <summary>
  ''' Number used in the next GroupCount tag. Copy, SelectAll and a multi-object selection each use
  ''' the current value and then add one, so tags read Group0, Group1 and so on.
  ''' </summary>
  Private groupCounter As Integer = 0
  ''' <summary>
  ''' Set when Ctrl+V appends clipboard text to a text object in Label_KeyDown.
  ''' </summary>
  Private bPastedText As Boolean = False

#Region " Properties "

  ''' <summary>
  ''' True after any move, resize, lock or shape change seen by Label_Change, until the next
  ''' successful save.
  ''' </summary>
  Public ReadOnly Property IsDirty() As Boolean
    Get
      Return bIsDirty
    End Get
  End Property

#End Region

#Region " Edit Mode Functions "

  ''' <summary>
  ''' Switches the control into the mode named by the tool field. Any current object is unselected
  ''' first, so the new tool does not act on it. Drawing tools then make the template object current
  ''' and set no back, a filled fill and a solid line, which are the defaults the next drawn shape
  ''' starts from. A tool name that is not listed falls back to select mode.
  ''' </summary>
  Private Sub PrepareEditMode()

    If (CheckForCurrentObject()) Then
      Me.Label.ObjSelected = False
    End If

    With Me.Label

      Select Case tool

        Case "Select"
          .EditMode = EditMode.mdSelect

        Case "Rotate"
          .EditMode = EditMode.mdRotate

        Case "Rectangle"
          .EditMode = EditMode.mdRectangle

        Case "RoundedRectangle"
          .EditMode = EditMode.mdRoundedRectangle

        Case "Ellipse"
          .EditMode = EditMode.mdEllipse

        Case "Pie"
          .EditMode = EditMode.mdPie

        Case "Line"
          .EditMode = EditMode.mdLine

        Case "Polygon"
          .EditMode = EditMode.mdPolygon

        ' Each insert returns early, so the object that it adds and selects stays current: the
        ' toolbars and the next tool act on it, not on the template object.
        Case "Image"
          Me.ProcessAddImage()
          Exit Sub

        Case "Barcode"
          Me.ProcessAddBarcode(True)
          Exit Sub

        Case "Counter"
          Me.ProcessAddCounter(True)
          Exit Sub

        Case "DateTime"
          Me.ProcessAddDate(True)
          Exit Sub

        ' All four text variants draw in text mode, and PrepareForText picks the style. The early
        ' exit matters: the shape defaults below would otherwise overwrite the back, fill and line
        ' settings that MultiText sets.
        Case "Text", "MultiText", "BoxedText", "BoundedText"
          .EditMode = EditMode.mdText
          Me.PrepareForText(Me.tool)
          Exit Sub

        Case Else
          .EditMode = EditMode.mdSelect

      End Select

      .Current = ObjHandle.mdTemplate
      .BackStyle = BackStyle.mdNoBack
      .FillStyle = FillStyle.mdFilled
      .LineStyle = LineStyle.mdSolidLine

    End With

  End Sub

  ''' <summary>
  ''' Sets the defaults a new text object is created with. Text tools on the main form are disabled
  ''' until a text object is selected, the template object is made current, and alignment is set to
  ''' left and top. MultiText also turns off the back, fill and line, so nothing is drawn behind or
  ''' around the text. BoxedText and BoundedText keep the current back and line settings. Errors
  ''' from MetaDraw or elsewhere are shown in a message box and are not raised.
  ''' </summary>
  Private Sub PrepareForText(ByVal sTool As String)

    Try

      Labeler.MainForm.SetTextTools(False)

      With Me.Label

        .Current = ObjHandle.mdTemplate
        .TextHAlign = TextHAlign.mdAlignLeft
        .TextVAlign = TextVAlign.mdAlignTop

        Select Case sTool
          Case "Text"
            .TextStyle = TextStyle.mdGeneral
            .BackColor = Color.Transparent

          Case "MultiText"
            .TextStyle = TextStyle.mdMultiLine
            .BackStyle = BackStyle.mdNoBack
            .BackColor = Color.Transparent
            .FillStyle = FillStyle.mdTransparent
            .LineStyle = LineStyle.mdNoLine

          Case "BoxedText"
            .TextStyle = TextStyle.mdBoxedText

          Case "BoundedText"
            .TextStyle = TextStyle.mdBoundedText

          Case Else
            .TextStyle = TextStyle.mdGeneral

        End Select

      End With

    Catch vMDE As CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " + vMDE.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " + vEx.Message)

    End Try

  End Sub


#End Region

#Region " Resize Functions "

  ''' <summary>
  ''' Fits the label on screen inside its parent fLabel form and keeps the outline, shadow and
  ''' rulers in step with it. Orientation 0 uses the template width and height as they are; any
  ''' other value swaps them. The fitted size takes 100 units off the limiting side of the form and
  ''' keeps the label's aspect ratio, and the control is then centred in the form. Returns at once
  ''' when the control has no parent form.
  ''' </summary>
  Public Sub ResizeToForm()

    If Me.ParentForm Is Nothing Then Exit Sub

    Dim newLabelHeight As Double
    Dim newLabelWidth As Double
    Dim labelWidth As Double
    Dim labelHeight As Double
    Dim labAspect As Double

    With CType(Me.ParentForm, fLabel)

      'Get free area to scale to
      newLabelWidth = .Width
      newLabelHeight = .Height

      'Get label dimension
      If .nTemplateOrientation = 0 Then
        labelWidth = .MyTemplate.TempWidth
        labelHeight = .MyTemplate.TempHeight
      Else
        labelHeight = .MyTemplate.TempWidth
        labelWidth = .MyTemplate.TempHeight
      End If

      'Calculate template aspect ratio
      labAspect = labelWidth / labelHeight

      'Compare label dimensions and free area dimensions
      If labAspect > 1 Then
        ' Wide labels whose height is at most 0.6 of their width are fitted to the form width;
        ' other wide labels are fitted to the height. Example: a 4 by 2 label (ratio 0.5) in a 900
        ' wide form gets width 800 and height 400. A 3 by 2 label (ratio 0.67) in a 700 high form
        ' gets height 600 and width 900, which can be wider than the form.
        If ((labelHeight / labelWidth) <= 0.6) Then
          newLabelWidth = newLabelWidth - 100
          newLabelHeight = newLabelWidth * (labelHeight / labelWidth)
        Else
          newLabelHeight = newLabelHeight - 100
          newLabelWidth = newLabelHeight * (labelWidth / labelHeight)
        End If
      ElseIf labAspect < 1 Then
        ' Tall labels are always fitted to the form height less 100, with the width following the
        ' ratio. Square labels use that same value for both sides.
        newLabelHeight = newLabelHeight - 100
        newLabelWidth = newLabelHeight * (labelWidth / labelHeight)
      Else
        newLabelHeight = newLabelHeight - 100
        newLabelWidth = newLabelHeight
      End If

      '************************************************
      ' Label position on screen and dimensions are set
      ' on the object 
      '************************************************
      With Me.Label
        ' The original size is set while ScaleUnits is inches. The units then switch to twips
        ' before the on-screen bounds and picture size are applied, so the two groups of settings
        ' are read in different units.
        .ScaleUnits = ScaleUnits.mdInches
        .OrigWidth = labelWidth
        .OrigHeight = labelHeight
        .ScaleUnits = ScaleUnits.mdTwips
        ' Centred in the form: left is half the form width minus half the label width, so a 900
        ' wide form and an 800 wide label give (450 - 400) = 50.
        .SetBounds((Me.ParentForm.Width / 2 - newLabelWidth / 2), _
                    (Me.ParentForm.Height / 2 - newLabelHeight / 2), _
                     newLabelWidth, newLabelHeight)
        .PicXSize = newLabelWidth
        .PicYSize = newLabelHeight
      End With

      '************************************************
      ' Template shape
      ' Draw when Template dialog is setup
      ' if outline doesn't exist
      '************************************************
      If .MyTemplate.Shape = 1 Then

        ' Shape 1 draws a rounded rectangle outline and shape 2 an ellipse; any other shape gets a
        ' drop shadow instead. The outline object, tagged Outline, is added only when
        ' FindObjectTags finds none, so repeated resizes reuse it and only reset bounds to the
        ' full label size.
        Me.Label.PicBackColor = .BackColor

        If Me.Label.FindObjectTags("*", "Outline") = 0 Then
          Me.Label.AddObject(ObjectTypes.mdRoundedRectangle, _
                              New Rectangle(0, 0, _
                                            newLabelWidth, newLabelHeight))
          Me.Label.ObjTag = "Outline"
          Me.Label.ObjStatus = ObjStatus.mdNoStatus

          Dim pt() As Point
          ' Parameter 1 of the rounded rectangle receives the corner rounding. Both X and Y are
          ' RoundCorners times 4, so a RoundCorners of 5 gives 20 logical units.
          pt = Me.Label.ObjGetParams(0, 1, CoordType.mdLogical)
          pt(0).X = (CType(.MyTemplate.RoundCorners * 4, Integer))
          pt(0).Y = (CType(.MyTemplate.RoundCorners * 4, Integer))
          Me.Label.ObjSetParams(0, 1, pt, SetParamsFlags.mdSetX)

        End If

        Me.Label.ObjSetBounds(New Rectangle(0, 0, _
                                            newLabelWidth, newLabelHeight), _
                              CoordType.mdLogical)

      ElseIf .MyTemplate.Shape = 2 Then

        Me.Label.PicBackColor = .BackColor

        If Me.Label.FindObjectTags("*", "Outline") = 0 Then
          Me.Label.AddObject(ObjectTypes.mdEllipse, _
                              New Rectangle(0, 0, _
                                            newLabelWidth, newLabelHeight))
          Me.Label.ObjTag = "Outline"
          Me.Label.ObjStatus = ObjStatus.mdNoStatus
        End If

        Me.Label.ObjSetBounds(New Rectangle(0, 0, _
                            newLabelWidth, newLabelHeight), _
                            CoordType.mdLogical)
      Else

        ' Shapes other than 1 and 2 get the shadow picture box sized like the control and shifted
        ' 3 right and 3 down, so it shows behind the label's lower right edges.
        Me.picShadow.Width = Me.Label.Width
        Me.picShadow.Height = Me.Label.Height
        Me.picShadow.Left = Me.Label.Left + 3
        Me.picShadow.Top = Me.Label.Top + 3

      End If

      '************************************************
      ' Resize Rulers
      '************************************************

      .picTopRuler.Left = Me.Label.Left
      ' The top ruler follows the control's left edge and width, and the left ruler follows its
      ' top edge and height.
      .picTopRuler.Width = Me.Label.Width

      .picLeftRuler.Top = Me.Label.Top
      .picLeftRuler.Height = Me.Label.Height

      'MetaDraw ZoomFactor range is from 0.5 to 2.0
      'Ruler control ZoomFactor range is from 1.0 to 32.0
      If Me.Label.ZoomFactor > 2 Then
        ' The rulers get the control's zoom clamped to the range 0.5 to 2. A zoom of 3 gives 2,
        ' 0.25 gives 0.5, and 1.5 passes through unchanged.
        .picTopRuler.ZoomFactor = 2
        .picLeftRuler.ZoomFactor = 2
      ElseIf Me.Label.ZoomFactor < 0.5 Then
        .picTopRuler.ZoomFactor = 0.5
        .picLeftRuler.ZoomFactor = 0.5
      Else
        .picTopRuler.ZoomFactor = Me.Label.ZoomFactor
        .picLeftRuler.ZoomFactor = Me.Label.ZoomFactor
      End If

    End With


  End Sub

  ''' <summary>
  ''' Width over height of the template as stored, without the orientation swap that ResizeToForm
  ''' applies. A 4 by 2 template gives 2.
  ''' </summary>
  Private Function TemplateAspect(ByVal lab As fLabel) As Double

    Return (lab.MyTemplate.TempWidth / _
            lab.MyTemplate.TempHeight)

  End Function

  ''' <summary>
  ''' Width over height of the screen that shows this control. A 1920 by 1080 screen gives about
  ''' 1.78.
  ''' </summary>
  Private Function ScreenAspect() As Double

    Dim scrBounds As Rectangle

    scrBounds = System.Windows.Forms.Screen.FromControl(Me).Bounds

    Return scrBounds.Width / scrBounds.Height

  End Function

#End Region

#Region " Template Functions "

  ''' <summary>
  ''' Loads a saved label file into the control and returns the orientation tag joined to the
  ''' temname tag of its template object, with no separator: orientation 0 and name Address give
  ''' "0Address". Every failure shows a message and returns String.Empty. For a missing file the
  ''' user can choose Retry, which loads the file again.
  ''' </summary>
  Public Function LoadTemplate(ByVal sLabelFilePath As String) As String

    With Me.Label
      Try
        .LoadData(sLabelFilePath)
        .Current = ObjHandle.mdTemplate
        ' The template object is made current before the tags are read, because ObjTags reads from
        ' the current object.
        Return CType(.ObjTags("orientation") & .ObjTags("temname"), String)

      Catch vEx As BTIS.MetaDraw.CMetaDrawException

        MessageBox.Show("Error occured loading " & sLabelFilePath & ".", _
                        "Error Loading Project", MessageBoxButtons.RetryCancel, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Return String.Empty
      Catch vFNF As IO.FileNotFoundException

        If MessageBox.Show("Project " & sLabelFilePath & " could not be found.", _
                        "Error Loading Project", MessageBoxButtons.RetryCancel, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = _
                        Windows.Forms.DialogResult.Retry Then

          ' Retry loads the file again and returns what that attempt returns.
          Return LoadTemplate(sLabelFilePath)

        Else

          Return String.Empty

        End If

      Catch vEx As Exception

        MessageBox.Show("Unexpected error occured loading " & sLabelFilePath & ".", _
                       "Error Loading Project", MessageBoxButtons.RetryCancel, _
                       MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Return String.Empty

      End Try
    End With

  End Function

  ''' <summary>
  ''' Applies a template record to the control. It stores the record's file name and the form's
  ''' orientation as tags on the template object, which LoadTemplate(path) reads back later, and
  ''' loads the record's artwork as the back picture from the ArtWork folder under the startup path.
  ''' An ImageName of none leaves the back picture cleared. Image errors show a message and return
  ''' String.Empty; otherwise, and when there is no parent form, the function ends without a Return
  ''' and gives Nothing.
  ''' </summary>
  Public Function LoadTemplate(ByVal oTem As FileClasses.Files.Templates) As String

    If Me.ParentForm Is Nothing Then Exit Function

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)

    With Me.Label
      .Current = ObjHandle.mdTemplate
      .ObjTags("temname") = oTem.Filename
      .ObjTags("orientation") = fLab.nTemplateOrientation

      ' Clearing first means a template without artwork does not keep the previous template's
      ' picture.
      Me.Label.BackPicture = Nothing

      If oTem.ImageName <> "none" Then

        ' When the form orientation is 1 and the template's own orientation is 3, the artwork is
        ' turned 270 degrees in memory before loading. Any other combination loads the file
        ' straight from disk by name.
        If fLab.nTemplateOrientation = 1 And oTem.Orientation = 3 Then

          Dim bmp As System.Drawing.Bitmap

          bmp = New System.Drawing.Bitmap(Application.StartupPath _
                                          & "\Templates\ArtWork\" & _
                                          oTem.ImageName)
          bmp.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
          Me.Label.LoadPicture(bmp, PictureSource.mdGraphic, PictureType.mdFromControl)
        Else
          Try

            Me.Label.LoadPicture(Application.StartupPath & "\Templates\ArtWork\" & _
                                  oTem.ImageName, _
                                  PictureSource.mdGraphic, _
                                  PictureType.mdFromControl)
          Catch mdEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured loading image " & oTem.ImageName & ".", _
                            "Error Loading Image", _
                             MessageBoxButtons.RetryCancel, _
                             MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            Return String.Empty

          Catch ioEx As IO.FileNotFoundException

            MessageBox.Show("Error occured finding image " & oTem.ImageName & ".", _
                            "Error Finding Image", _
                             MessageBoxButtons.RetryCancel, _
                             MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return String.Empty

          Catch ex As Exception

            MessageBox.Show("Unexpected error occured loading image " & oTem.ImageName & ".", _
                            "Error Finding Image", MessageBoxButtons.RetryCancel, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return String.Empty

          End Try
        End If
      End If

    End With

  End Function

  ''' <summary>
  ''' Switches the open label to another template. The record must be stored in MyTemplate before
  ''' ResizeToForm runs, because ResizeToForm reads size and shape from MyTemplate; LoadTemplate
  ''' only writes tags and artwork. Text tool state is refreshed last for whatever object is
  ''' current.
  ''' </summary>
  Public Sub ChangeTemplate(ByVal oTem As FileClasses.Files.Templates)

    If Me.ParentForm Is Nothing Then Exit Sub

    Me.LoadTemplate(oTem)

    'Assign template to correct label
    CType(Me.ParentForm, fLabel).MyTemplate = oTem

    'Resize the template to the size of the form
    Call ResizeToForm()

    Call SetTextToolProps()

  End Sub

  ''' <summary>
  ''' Scales the font of every text object by the ratio of the new template width to the current
  ''' one, walking from the last object back to the first. Widths going from 4 to 2 turn a 12 point
  ''' font into 6; equal widths leave fonts alone. Other objects keep their size and position.
  ''' </summary>
  Public Sub ResizeObjects(ByVal curTemplate As FileClasses.Files.Templates, _
                           ByVal newTemplate As FileClasses.Files.Templates)


    With Me.Label
      .Current = ObjHandle.mdBackground
      .ObjMove(ObjMove.mdLast)

      Do Until .Current < ObjHandle.mdFirst

        If .ObjType = ObjectTypes.mdText Then
          If curTemplate.TempWidth > newTemplate.TempWidth Then
            .FontSize = .FontSize * (newTemplate.TempWidth / curTemplate.TempWidth)
          ElseIf curTemplate.TempWidth < newTemplate.TempWidth Then
            .FontSize = .FontSize * (newTemplate.TempWidth / curTemplate.TempWidth)
          End If
        End If

        .ObjMove(ObjMove.mdPrevious)
      Loop
    End With

  End Sub

#End Region

#Region " Tool Processing Functions "

  ''' <summary>
  ''' Entry point for drawing and insert tools. The name is stored first because PrepareEditMode
  ''' reads it from the field.
  ''' </summary>
  Public Sub ProcessTools(ByVal sTool As String)

    Me.tool = sTool

    Call PrepareEditMode()

  End Sub

  ''' <summary>
  ''' Runs one edit command by name: Cut, Copy, Paste, Delete, SelectAll, Duplicate, Undo or Redo.
  ''' Cut, Copy and Duplicate need a current object and return silently without one; the other
  ''' commands run without that check. Any other name does nothing. Failures are shown in a message
  ''' box, and a successful command updates the main form's button state.
  ''' </summary>
  Public Sub ProcessEditTools(ByVal sTool As String)

    Select Case sTool

      Case "Cut"

        If Not CheckForCurrentObject() Then Exit Sub

        Try
          ' Objects go to the clipboard before they are removed, so the cut can be pasted back. If
          ' the copy throws, nothing is removed.
          Me.Label.CopyToClipboard(ClipboardFormat.mdFormatObjects, PictureSource.mdGraphic)
          Me.Label.RemoveObject(ObjHandle.mdSelection)
          Labeler.MainForm.SetButtonState(True, "Cut")

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "Copy"

        If Not CheckForCurrentObject() Then Exit Sub

        Try

          ' When several objects are selected and the current one already has a GroupCount tag,
          ' that tag is set to the next group number before copying, and the counter moves on. An
          ' empty tag is left empty.
          If Me.Label.ObjCount(ObjHandle.mdSelection) > 1 Then
            If Me.Label.ObjTags("GroupCount") <> "" Then
              Me.Label.ObjTags("GroupCount") = "Group" + Me.groupCounter.ToString
              Me.groupCounter += 1
            End If
          End If

          Me.Label.CopyToClipboard(ClipboardFormat.mdFormatObjects, PictureSource.mdGraphic)
          Labeler.MainForm.SetButtonState(True, "Copy")

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "Paste"

        Try

          ' Pasted objects are shifted 10 logical units right and down by MoveCopiedObject, so
          ' they do not sit exactly over the originals.
          Me.Label.PasteFromClipboard(ClipboardFormat.mdFormatObjects, PictureSource.mdGraphic)
          Call MoveCopiedObject()
          Labeler.MainForm.SetButtonState(True, "Select")

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "Delete"

        Try
          ' Delete removes the selection without checking for a current object first, and turns
          ' off the Select button state.
          Me.Label.RemoveObject(ObjHandle.mdSelection)
          Labeler.MainForm.SetButtonState(False, "Select")

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "SelectAll"


        Try
          With Me.Label
            ' Starts at the template object, moves with mdNextBack, then walks forward selecting
            ' each object until Current falls below the first object handle. Whenever the
            ' selection holds more than one object it is grouped and tagged with the next group
            ' number, so one pass can use several numbers. The selection is made current at the
            ' end. The Select button is set even if an error stopped the walk.
            .Current = ObjHandle.mdTemplate
            .ObjMove(ObjMove.mdNextBack)
            Do Until .Current < ObjHandle.mdFirst
              .ObjSelected = True
              If Me.Label.ObjCount(ObjHandle.mdSelection) > 1 Then
                .Action(Actions.mdGroup)
                .ObjTags("GroupCount") = "Group" + Me.groupCounter.ToString
                Me.groupCounter += 1
              End If
              .ObjMove(ObjMove.mdNext)
            Loop
            .Current = ObjHandle.mdSelection
          End With
        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

        Labeler.MainForm.SetButtonState(True, "Select")

      Case "Duplicate"

        If Not CheckForCurrentObject() Then Exit Sub

        Try
          ' Duplicate copies and pastes through the clipboard, so it replaces whatever the
          ' clipboard held. The copy is then offset as a paste is.
          Me.Label.ObjSelected = True
          Me.Label.CopyToClipboard(ClipboardFormat.mdFormatObjects, PictureSource.mdGraphic)
          Me.Label.PasteFromClipboard(ClipboardFormat.mdFormatObjects, PictureSource.mdGraphic)
          Call MoveCopiedObject()
          Labeler.MainForm.SetButtonState(True, "Select")
        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "Undo"

        Try
          ' Steps back one change, then enables Undo and Redo only while the control still reports
          ' steps left in each direction.
          Me.Label.Undo(1)

          If Me.Label.UndoAvailable <> 0 Then
            Labeler.MainForm.SetButtonState(True, "Undo")
          Else
            Labeler.MainForm.SetButtonState(False, "Undo")
          End If

          If Me.Label.RedoAvailable <> 0 Then
            Labeler.MainForm.SetButtonState(True, "Redo")
          Else
            Labeler.MainForm.SetButtonState(False, "Redo")
          End If

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try


      Case "Redo"

        Try
          ' Steps forward one change and refreshes both buttons the same way as Undo.
          Me.Label.Redo(1)

          If Me.Label.UndoAvailable <> 0 Then
            Labeler.MainForm.SetButtonState(True, "Undo")
          Else
            Labeler.MainForm.SetButtonState(False, "Undo")
          End If

          If Me.Label.RedoAvailable <> 0 Then
            Labeler.MainForm.SetButtonState(True, "Redo")
          Else
            Labeler.MainForm.SetButtonState(False, "Redo")
          End If

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

    End Select

  End Sub

  ''' <summary>
  ''' Applies one arrange, flip, rotate or centring command to the current selection, and does
  ''' nothing when no object is current. Centring moves the object by the distance from its centre
  ''' to the centre of the control's client area along one axis, with a move of 0 on the other axis.
  ''' Unknown command names do nothing.
  ''' </summary>
  Public Sub ProcessFormatTools(ByVal sTool As String)


      If Not CheckForCurrentObject() Then Exit Sub

      Select Case sTool
        Case "BringToFront"
          Try : Me.Label.Action(Actions.mdToFront)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "SendToBack"
          Try : Me.Label.Action(Actions.mdToBack)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "BringForward"
          Try : Me.Label.Action(Actions.mdUp)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "SendBackward"
          Try : Me.Label.Action(Actions.mdDown)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "FlipHor"
          Try : Me.Label.Action(Actions.mdFlipHor)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "FlipVer"
          Try : Me.Label.Action(Actions.mdFlipVer)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "RotateLeft"
          Try : Me.Label.Action(Actions.mdRotateLeft)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "RotateRight"
          Try : Me.Label.Action(Actions.mdRotateRight)
          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "CentreHor"

          Try

            With Me.Label
              .MoveObjects(Me.LabelHorizontalCentre, 0, _
                            MoveFlags.mdDontMoveClosedParentChildObjects + _
                            MoveFlags.mdDontMoveOpenedParentChildObjects)
            End With

          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

        Case "CentreVer"

          Try

            With Me.Label
              .MoveObjects(0, Me.LabelVerticalCentre, MoveFlags.mdDontMoveClosedParentChildObjects + _
                                  MoveFlags.mdDontMoveOpenedParentChildObjects)
            End With


          Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

            MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

          Catch vEx As Exception

            MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

          End Try

      End Select

  End Sub

  ''' <summary>
  ''' Applies a checked or unchecked view option: grid lines shown or hidden, snapping to the grid
  ''' on or off, or ruler visibility on the parent form. Rulers need a parent form and return
  ''' silently without one.
  ''' </summary>
  Public Sub ProcessViewTools(ByVal sTool As String, ByVal bIsChecked As Boolean)

    Select Case sTool
      Case "DisplayGrid"

        Try
          If bIsChecked Then
            Me.Label.GridShow = GridView.mdShowLines
          Else
            Me.Label.GridShow = GridView.mdShowNothing
          End If

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "SnapToGrid"

        Try
          Me.Label.GridAlign = bIsChecked

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      Case "Rulers"
        If Me.ParentForm Is Nothing Then Exit Sub
        Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
        Try
          fLab.picTopRuler.Visible = bIsChecked
          fLab.picLeftRuler.Visible = bIsChecked
        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try
    End Select

  End Sub

  ''' <summary>
  ''' Font style commands act only when the current object is text; other objects and an empty
  ''' selection are ignored without a message. Unknown tool names change nothing.
  ''' </summary>
  Public Sub ProcessFontStyle(ByVal sTool As String, ByVal bState As Boolean)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        Select Case sTool

          Case "Bold"
            .FontBold = bState
          Case "Italic"
            .FontItalic = bState
          Case "Underline"
            .FontUnderline = bState

        End Select
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Horizontal text alignment, applied only to a current text object.
  ''' </summary>
  Public Sub ProcessAlignHor(ByVal sTool As String)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        Select Case sTool

          Case "AlignLeft"
            .TextHAlign = TextHAlign.mdAlignLeft
          Case "AlignCentre"
            .TextHAlign = TextHAlign.mdAlignCentre
          Case "AlignRight"
            .TextHAlign = TextHAlign.mdAlignRight

        End Select
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Vertical text alignment, applied only to a current text object.
  ''' </summary>
  Public Sub ProcessAlignVer(ByVal sTool As String)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        Select Case sTool

          Case "AlignTop"
            .TextVAlign = TextVAlign.mdAlignTop
          Case "AlignMiddle"
            ' The toolbar name AlignMiddle maps to the control's centre alignment.
            .TextVAlign = TextVAlign.mdAlignCentre
          Case "AlignBottom"
            .TextVAlign = TextVAlign.mdAlignBottom

        End Select
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Font name, applied only to a current text object.
  ''' </summary>
  Public Sub ProcessNewFontName(ByVal sFontName As String)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        .FontName = sFontName
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' The size comes in as text from the toolbar. A value that is not a number fails the conversion
  ''' and is reported through the general handler, and the font stays unchanged.
  ''' </summary>
  Public Sub ProcessNewFontSize(ByVal sFontSize As String)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        .FontSize = CType(sFontSize, Single)
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Text colour, applied only to a current text object.
  ''' </summary>
  Public Sub ProcessNewFontColour(ByVal colour As Color)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      If Me.Label.ObjType <> ObjectTypes.mdText Then Exit Sub

      With Me.Label
        .TextColor = colour
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Sets the fill colour of the current object. Text objects also take it as their back colour,
  ''' with the back style off for transparent and opaque for anything else. The transparent test
  ''' compares Color.ToString results, so it matches the named Transparent colour; a colour built
  ''' from ARGB values with zero alpha gives a different string and counts as opaque.
  ''' </summary>
  Public Sub ProcessFillColour(ByVal colour As Color)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      With Me.Label
        If .ObjType = ObjectTypes.mdText Then
          If (colour.ToString = (Drawing.Color.Transparent.ToString)) Then
            .BackStyle = BackStyle.mdNoBack
          Else
            .BackStyle = BackStyle.mdOpaque
          End If
          .BackColor = colour
        End If
        .FillColor = colour

      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Opens the fill style dialog loaded with the current object's colours, fill style, shadow and
  ''' back style, and writes the choices back when the dialog returns True. For a solid fill the
  ''' dialog's fore colour is the fill colour and its back colour the back colour. For other fill
  ''' styles the two swap roles, and the write-back reverses the swap in the same way.
  ''' </summary>
  Public Sub ProcessFillStyle()

    If Not CheckForCurrentObject() Then Exit Sub

    Dim fFill As New fFillStyles

    With Me.Label
      Try
        If .FillStyle = FillStyle.mdFilled Then
          fFill.ObjForeColor = .FillColor
          fFill.ObjBackColor = .BackColor
        Else
          fFill.ObjForeColor = .BackColor
          fFill.ObjBackColor = .FillColor
        End If
        fFill.FillStyle = .FillStyle
        fFill.ShadowStyle = .ObjShadow
        fFill.ShadowColour = .ObjShadowColor
        ' Shadow position index: 0 means both offsets are positive, 1 means X is not positive and
        ' Y is, 2 means X is positive and Y is not, and 3 means neither. A zero offset counts as
        ' not positive, so offsets 0 and 0 read as 3.
        If .ObjShadowOfsX > 0 Then
          If .ObjShadowOfsY > 0 Then
            fFill.ShadowPosition = 0
          Else
            fFill.ShadowPosition = 2
          End If
        Else
          If .ObjShadowOfsY > 0 Then
            fFill.ShadowPosition = 1
          Else
            fFill.ShadowPosition = 3
          End If
        End If
        If .BackStyle = BackStyle.mdOpaque Then
          fFill.CheckBox1.Checked = True
        Else
          fFill.CheckBox1.Checked = False
        End If

        If fFill.ShowFillStyle Then

          ' Checked again after the dialog closes; if nothing is current by then, no changes are
          ' written.
          If Not CheckForCurrentObject() Then Exit Sub

          .FillStyle = fFill.FillStyle

          ' For text, a transparent fill removes the back entirely. Otherwise the back is opaque
          ' and, for a solid fill, takes the chosen fore colour.
          If .ObjType = ObjectTypes.mdText Then
            If .FillStyle = FillStyle.mdTransparent Then
              .BackStyle = BackStyle.mdNoBack
            Else
              If .FillStyle = FillStyle.mdFilled Then
                .BackColor = fFill.ObjForeColor
              End If
              .BackStyle = BackStyle.mdOpaque
            End If
          End If

          If .FillStyle = FillStyle.mdFilled Then
            .FillColor = fFill.ObjForeColor
          Else
            .FillColor = fFill.ObjBackColor
            .BackColor = fFill.ObjForeColor
          End If

          ' For every other object type, only the dialog's check box decides whether the back is
          ' opaque.
          If .ObjType <> ObjectTypes.mdText Then
            If fFill.CheckBox1.Checked = True Then
              .BackStyle = BackStyle.mdOpaque
            Else
              .BackStyle = BackStyle.mdNoBack
            End If
          End If

          .ObjShadow = fFill.cboShadowPattern.SelectedIndex
          .ObjShadowColor = fFill.cboShadowColour.Color
          ' Written offsets are always 5 units: index 0 gives (5, 5), 1 gives (-5, 5), 2 gives (5,
          ' -5) and any other index gives (-5, -5), matching how the position was read above.
          If fFill.cboShadowPosition.SelectedIndex = 0 Then
            .ObjShadowOfsX = 5
            .ObjShadowOfsY = 5
          ElseIf fFill.cboShadowPosition.SelectedIndex = 1 Then
            .ObjShadowOfsX = -5
            .ObjShadowOfsY = 5
          ElseIf fFill.cboShadowPosition.SelectedIndex = 2 Then
            .ObjShadowOfsX = 5
            .ObjShadowOfsY = -5
          Else
            .ObjShadowOfsX = -5
            .ObjShadowOfsY = -5
          End If

        End If

      Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

        MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

      Catch vEx As Exception

        MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

      End Try
    End With
  End Sub

  ''' <summary>
  ''' Line colour applies to any current object, text included.
  ''' </summary>
  Public Sub ProcessLineColour(ByVal colour As Color)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      With Me.Label
        .LineColor = colour
      End With

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  Public Sub ProcessLineWidth(ByVal lineWidth As Single)

    Try

      If Not CheckForCurrentObject() Then Exit Sub

      With Me.Label
        .LineWidth = lineWidth
      End With

      ' A width of 0 also switches the line off, and any other width sets a solid line, so a
      ' different line style is replaced by solid whenever the width changes.
      If lineWidth = 0 Then
        Me.Label.LineStyle = LineStyle.mdNoLine
      Else
        Me.Label.LineStyle = LineStyle.mdSolidLine
      End If

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Asks for an image file and adds it as a picture object at the top left. An image wider than
  ''' half the control is scaled to half the control's width with its aspect ratio kept: 800 by 400
  ''' on a 600 wide control becomes 300 by 150. A narrower image is added with width and height 0.
  ''' Select mode is restored whether the dialog was confirmed or cancelled.
  ''' </summary>
  Public Sub ProcessAddImage()

    Dim openImage As New OpenFileDialog()
    Dim itemHeight As Single
    Dim itemWidth As Single


    With openImage
      .AddExtension = False
      .CheckFileExists = True
      .CheckPathExists = True
      .Multiselect = False
      .RestoreDirectory = True
      .Filter = "Image Files |*.bmp;*.gif;*.jpg;*.jpeg;*.wmf;*.png;*.emf|" & _
                 "Windows Bitmap (*.bmp)|*.bmp|" & _
                 "Windows Metafile (*.wmf)|*.wmf|" & _
                 "JPEG Files (*.jpeg/jpg)|*.jpeg;*.jpg"

      If .ShowDialog = Windows.Forms.DialogResult.OK Then

        Try

          If Me.ParentForm Is Nothing Then Exit Sub
          Dim fLab As fLabel = CType(Me.ParentForm, fLabel)

          ' The bitmap is opened only to read its size and is disposed before MetaDraw loads the
          ' same file by name.
          Dim img As New System.Drawing.Bitmap(.FileName)

          itemWidth = img.Width
          itemHeight = img.Height

          If itemWidth > Me.Label.Width / 2 Then
            itemWidth = Me.Label.Width / 2
            itemHeight = itemWidth * (img.Height / img.Width)
          Else
            itemWidth = 0
            itemHeight = 0
          End If
          img.Dispose()

          Me.Label.LoadPicture(.FileName, PictureSource.mdGraphic, PictureType.mdAutoDetect)

          Me.Label.AddObject(ObjectTypes.mdPicture, 0, 0, itemWidth, itemHeight)

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      End If

    End With
    Call SetEditTool()

  End Sub

  ''' <summary>
  ''' Adds the named image file as a picture object at the top left at its pixel size, without
  ''' scaling, and returns to select mode. A missing parent form leaves the method inside the Try,
  ''' before anything loads, so select mode is not restored in that case.
  ''' </summary>
  Public Sub InsertPicture(ByVal sFileName As String)

    Try

      If Me.ParentForm Is Nothing Then Exit Sub
      Dim fLab As fLabel = CType(Me.ParentForm, fLabel)

      Dim img As New System.Drawing.Bitmap(sFileName)

      Me.Label.LoadPicture(sFileName, PictureSource.mdGraphic, PictureType.mdFromControl)

      Me.Label.AddObject(ObjectTypes.mdPicture, 0, 0, img.Width, img.Height)
      img.Dispose()

    Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

    Catch vEx As Exception

      MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

    End Try

    Call SetEditTool()

  End Sub

  ''' <summary>
  ''' Inserts a barcode picture, or when bIsNew is False rebuilds the current one. Editing fills the
  ''' dialog from the current object's bartext, bartype, code128set and align tags. After the dialog
  ''' returns True, the picture is read from barcode.jpg, a relative path resolved against the
  ''' working directory. The bartext, bartype, code128set and align tags and a Barcode flag are then
  ''' written onto the new object, and select mode is restored.
  ''' </summary>
  Public Sub ProcessAddBarcode(ByVal bIsNew As Boolean)

    Dim barCode As New frmBarCode

    If Not bIsNew Then
      barCode.BarText = Me.Label.ObjTags("bartext")
      barCode.BarType = Me.Label.ObjTags("bartype")
      barCode.Code128Set = Me.Label.ObjTags("code128set")
      barCode.Align = Me.Label.ObjTags("align")
    End If

    If barCode.ShowBarCode() Then

      Dim leftPoint, rightPoint, topPoint, bottomPoint As Integer

      With Me.Label
        Try

          Dim bmp As New System.Drawing.Bitmap("barcode.jpg")
          Dim imgWidth As Single
          Dim imgHeight As Single

          imgWidth = bmp.Width
          imgHeight = bmp.Height

          ' A barcode wider than half the control is shrunk to half the control's width with its
          ' aspect ratio kept; a narrower one keeps its own size. This size is used only for a new
          ' barcode.
          If imgWidth > Me.Label.Width / 2 Then
            imgWidth = Me.Label.Width / 2
            imgHeight = imgWidth * (bmp.Height / bmp.Width)
          End If

          .LoadPicture(bmp, PictureSource.mdGraphic, PictureType.mdFromControl)
          bmp.Dispose()

          If Not bIsNew Then
            leftPoint = .ObjLeft
            rightPoint = .ObjRight
            topPoint = .ObjTop
            bottomPoint = .ObjBottom

            ' The old bounds are read before removal, and the replacement is added at the saved
            ' left, top, right and bottom, whatever the new image's size.
            .RemoveObject(ObjHandle.mdParent)
            .AddObject(ObjectTypes.mdPicture, leftPoint, topPoint, _
                                              rightPoint, bottomPoint)
          Else
            .AddObject(ObjectTypes.mdPicture, 0, 0, imgWidth, imgHeight)
          End If

          ' Tags are written after AddObject, so they go on the new picture that AddObject leaves
          ' current.
          .ObjTags("Barcode") = True
          .ObjTags("bartext") = barCode.BarText
          .ObjTags("bartype") = barCode.BarType
          .ObjTags("code128set") = barCode.Code128Set
          .ObjTags("align") = barCode.Align
          .ObjStatus = ObjStatus.mdNoStatus
        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try

      End With
    End If
    Call SetEditTool()

  End Sub

  ''' <summary>
  ''' A counter is a text object that shows its Prefix, Start value and Suffix and carries the Start,
  ''' End, Increment, Prefix and Suffix tags that SetCounterText reads.
  ''' </summary>
  Public Sub ProcessAddCounter(ByVal bIsNew As Boolean)

    ' Editing loads the dialog from the current counter's tags and changes the button text to
    ' Update. An edit reuses the existing text object and does not replace it. The shown text is
    ' the start value between prefix and suffix, so prefix "No. ", start 7 and an empty suffix
    ' give "No. 7". Clearing bIsNewText at the end lets a later click on empty space close open
    ' text objects again.
    Dim counter As New fCounter

    If Not bIsNew Then
      counter.StartValue = Me.Label.ObjTags("Start")
      counter.EndValue = Me.Label.ObjTags("End")
      counter.Increment = Me.Label.ObjTags("Increment")
      counter.txtPrefix.Text = Me.Label.ObjTags("Prefix")
      counter.txtSuffix.Text = Me.Label.ObjTags("Suffix")
      counter.btnInsert.Text = "Update"
    End If

    If counter.ShowCounter() Then

      With Me.Label
        Try
          If bIsNew Then
            ' A new counter is plain left- and top-aligned text with a transparent back. These
            ' values are set on the template object first so that AddObject creates the text with
            ' them.
            .Current = ObjHandle.mdTemplate
            .TextHAlign = TextHAlign.mdAlignLeft
            .TextVAlign = TextVAlign.mdAlignTop
            .BackColor = Color.Transparent
            .TextStyle = TextStyle.mdGeneral
            .AddObject(ObjectTypes.mdText)
          End If
          .Text = counter.txtPrefix.Text & counter.numStart.Value & counter.txtSuffix.Text
          .ObjTags("Counter") = True
          .ObjTags("Start") = counter.numStart.Value
          .ObjTags("End") = counter.numEnd.Value
          .ObjTags("Increment") = counter.numIncrement.Value
          .ObjTags("Prefix") = counter.txtPrefix.Text
          .ObjTags("Suffix") = counter.txtSuffix.Text

        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try
      End With
    End If
    Call SetEditTool()
    Me.bIsNewText = False

  End Sub

  ''' <summary>
  ''' Inserts or edits a date text object. The dialog supplies both the format kept in the
  ''' DateFormat tag and the text shown. Editing passes the current format and text into the dialog,
  ''' and new objects get the same defaults as a new counter.
  ''' </summary>
  Public Sub ProcessAddDate(ByVal bIsNew As Boolean)

    Dim dateDialog As New fDate

    If Not bIsNew Then
      dateDialog.DateFormat = Me.Label.ObjTags("DateFormat")
      dateDialog.DateString = Me.Label.Text
    End If
    If dateDialog.ShowDateTime() Then

      With Me.Label
        Try
          If bIsNew Then
            .Current = ObjHandle.mdTemplate
            .TextHAlign = TextHAlign.mdAlignLeft
            .TextVAlign = TextVAlign.mdAlignTop
            .BackColor = Color.Transparent
            .TextStyle = TextStyle.mdGeneral
            .AddObject(ObjectTypes.mdText)
          End If
          .ObjTags("Date") = True
          .ObjTags("DateFormat") = dateDialog.DateFormat
          .Text = dateDialog.DateString
        Catch MetaEx As BTIS.MetaDraw.CMetaDrawException

          MessageBox.Show("Error occured performing the requested action: " & MetaEx.Message)

        Catch vEx As Exception

          MessageBox.Show("Error occured performing the requested action: " & vEx.Message)

        End Try
      End With
    End If
    Call SetEditTool()
    Me.bIsNewText = False

  End Sub

#End Region

#Region " File Functions "

  ''' <summary>
  ''' Saves to the label's known path and asks for one only when the form has none yet. A cancelled
  ''' prompt, a missing parent form or a failed save returns False and leaves IsDirty unchanged.
  ''' </summary>
  Public Function SaveTemplate() As Boolean

    If Me.ParentForm Is Nothing Then Return False

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
    Dim guiCommands As New GUICommands

    Dim savePath As String

    ' An empty LabelSavePath means the label has no save path yet, so the Save prompt runs first
    ' with the current name.
    If fLab.LabelSavePath = String.Empty Then
      savePath = guiCommands.Save(fLab.LabelSaveName)
      If savePath = String.Empty Then Return False
    Else
      savePath = fLab.LabelSavePath
    End If

    If Not Me.SaveLabel(savePath) Then
      Return False
    End If

    Me.bIsDirty = False
    Return True

  End Function

  ''' <summary>
  ''' Always asks for a path, starting from the label's current name, then saves the same way as
  ''' SaveTemplate.
  ''' </summary>
  Public Function SaveTemplateAs() As Boolean

    If Me.ParentForm Is Nothing Then Return False

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
    Dim guiCommands As New GUICommands
    Dim savePath As String

    savePath = guiCommands.Save(fLab.LabelSaveName)
    If savePath = String.Empty Then Return False

    If Not Me.SaveLabel(savePath) Then
      Return False
    End If

    Me.bIsDirty = False
    Return True

  End Function

  ''' <summary>
  ''' Writes the control's data to sPath, then stores the path, the name without folder or
  ''' extension, and a recent-files entry on the parent form, and marks the form clean. On failure a
  ''' message is shown, False is returned, and the form's path and name stay as they were. The
  ''' current object is unselected only around SaveData and selected again afterwards.
  ''' </summary>
  Private Function SaveLabel(ByVal sPath As String) As Boolean

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
    Dim saveName As String

    Try
      If (CheckForCurrentObject) Then
        Me.Label.ObjSelected = False
      End If

      Me.Label.SaveData(sPath)

      If (CheckForCurrentObject) Then
        Me.Label.ObjSelected = True
      End If

    Catch metaEx As BTIS.MetaDraw.CMetaDrawException

      MessageBox.Show("Error occured saving the project.", "Save Error", MessageBoxButtons.OK)
      Return False

    Catch ex As Exception

      MessageBox.Show("Error occured saving the project.", "Save Error", MessageBoxButtons.OK)
      Return False

    End Try

    ' The display name is the file name without its extension. For example, "C:\Labels\Sheet.lbl"
    ' becomes "Sheet".
    saveName = sPath.Substring(sPath.LastIndexOf("\") + 1)

    saveName = IO.Path.GetFileNameWithoutExtension(saveName)

    fLab.LabelSavePath = sPath
    fLab.LabelSaveName = saveName

    ' The full path, not the display name, goes into the recent files list.
    fLab.MRUList.Add(sPath)

    fLab.IsDirty = False

    Return True

  End Function

  ''' <summary>
  ''' True only when the control's Current handle is a real object, neither the template object nor
  ''' the none handle. Any exception while reading Current is treated as no object.
  ''' </summary>
  Private Function CheckForCurrentObject() As Boolean

    With Me.Label
      Try
        If ((.Current = ObjHandle.mdTemplate) Or (.Current = ObjHandle.mdNone)) Then
          Return False
        Else
          Return True
        End If
      Catch ex As Exception
        Return False
      End Try
    End With

  End Function

#End Region

#Region " Printing Functions "

  ''' <summary>
  ''' Draws one page of labels onto g, column by column: down the first column, then the next.
  ''' Template margins and sizes in inches become hundredths of an inch, shifted by the form's left
  ''' and top adjustment and by the printer's hardware offsets, and are converted to twips for
  ''' MetaDraw's export position. A preview draws every cell; for printing, the matching LabelsPrint
  ''' entry decides. Counters advance once per drawn label, the demo watermark follows when the
  ''' program is not registered, and after the last page counters go back to their start values.
  ''' </summary>
  Public Function SendObjectsToDevice(ByVal g As Drawing.Graphics, _
                                      ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                      ByVal bIsPreview As Boolean, _
                                      ByVal nPageNum As Integer)

    If Me.ParentForm Is Nothing Then Exit Function

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
    Dim myTemplate As FileClasses.Files.Templates = fLab.MyTemplate

    Dim intX As Integer
    Dim intY As Integer

    Dim bContinue As Boolean = True
    Dim bReset As Boolean = False
    Dim nPrintIndex As Integer = 1
    Dim nAcross As Integer
    Dim nDown As Integer
    Dim leftAdj As Single
    Dim topAdj As Single
    Dim labelHeight As Integer
    Dim labelWidth As Integer
    Dim labelPos As Rectangle

    Dim horLabelJoinMargin As Integer
    Dim verLabelJoinMargin As Integer

    Dim lblPrint As LabelsToPrint

    leftAdj = fLab.sLeftAdj
    topAdj = fLab.sTopAdj

    ' The first page restarts counting at 0, and the first drawn label shows each counter's start
    ' value. Later pages continue from the nCnt left by the previous page.
    If nPageNum = 1 Then
      nCnt = 0
      bReset = True
    End If

    ' Orientation 0 uses the template as defined. Any other value turns the sheet: the across and
    ' down counts, margins, label sizes and join margins all swap axes. Example: a left margin of
    ' 0.5 with no adjustment gives intX 50, and a 2.5 inch label gives labelWidth 250.
    If fLab.nTemplateOrientation = 0 Then

      nAcross = myTemplate.NumLabelsAcross
      nDown = myTemplate.NumLabelsDown
      intX = (myTemplate.LeftMargin + leftAdj) * 100
      intY = (myTemplate.TopMargin + topAdj) * 100
      labelWidth = myTemplate.TempWidth * 100
      labelHeight = myTemplate.TempHeight * 100

      horLabelJoinMargin = myTemplate.HorLabelJoinMargin * 100
      verLabelJoinMargin = myTemplate.VerLabelJoinMargin * 100

    Else

      nAcross = myTemplate.NumLabelsDown
      nDown = myTemplate.NumLabelsAcross
      intX = (myTemplate.TopMargin + topAdj) * 100
      intY = (myTemplate.LeftMargin + leftAdj) * 100
      labelWidth = myTemplate.TempHeight * 100
      labelHeight = myTemplate.TempWidth * 100

      horLabelJoinMargin = myTemplate.VerLabelJoinMargin * 100
      verLabelJoinMargin = myTemplate.HorLabelJoinMargin * 100

    End If

    ' Only X and Y of the returned rectangle are used, and they now include the hardware offset.
    labelPos = PrinterBounds(e, intX, intY)

    intY = labelPos.Top

    For col As Integer = 1 To nAcross

      If col = 1 Then
        labelPos.X = labelPos.Left
      Else
        ' Each column starts one label width plus the vertical join margin further right: with
        ' labelWidth 250 and a margin of 10, column 2 starts 260 after column 1.
        labelPos.X = labelPos.X + (labelWidth + verLabelJoinMargin)
      End If

      ' Every column starts again at the top, and each row below adds one label height plus the
      ' horizontal join margin.
      labelPos.Y = intY

      For row As Integer = 1 To nDown
        With Me.Label

          ' A preview draws every cell as if it were marked for printing.
          If bIsPreview Then
            lblPrint = New LabelsToPrint
            lblPrint.Print = True
          Else
            ' LabelsPrint is indexed in the same column-by-column order as the loops, counting
            ' from 0. It must hold at least nAcross * nDown entries, and a preview never reads it.
            lblPrint = CType(fLab.LabelsPrint.Item((nPrintIndex - 1)), LabelsToPrint)
          End If

          If lblPrint.Print Then

            If bIsPreview Then
              .ExportOptions = ExportFlags.mdHideBorder + ExportFlags.mdHideFillColor
            Else
              .ExportOptions = ExportFlags.mdHideBorder + ExportFlags.mdHideFillColor
            End If

            ' Once SetCounterText returns False, because there are no counters or one has passed
            ' its End, counters are left as they are for the rest of the page, so later labels
            ' print the same counter text. bReset is cleared after the first successful update, so
            ' only one label shows the start value.
            If bContinue Then
              If SetCounterText(nCnt, bReset) Then
                bReset = False
                nCnt += 1
                bContinue = True
              Else
                bContinue = False
              End If
            End If

            ' Hundredths of an inch are converted to twips: X 310 becomes 4464.
            .ExportLeft = Me.HundredthInchToTwips(labelPos.X)
            .ExportTop = Me.HundredthInchToTwips(labelPos.Y)
            .Current = ObjHandle.mdBackground
            .ExportDC(g)

          End If

          labelPos.Y = labelPos.Y + (labelHeight + horLabelJoinMargin)
          nPrintIndex += 1

        End With
      Next
    Next

    If bIsPreview Then bIsPreview = False

    ' Unregistered copies draw the demo watermark over the page area after the labels.
    If Not Labeler.Isregistered Then PrintWaterMark(g)

    ' HasMorePages is read here, so it must already hold this page's value when the method is
    ' called. After the last page, counters return to their start text, so the design again shows
    ' the start values.
    If Not e.HasMorePages Then
      SetCounterText(0, True)
    End If

  End Function

  ''' <summary>
  ''' Uses the same page layout as SendObjectsToDevice but places labels row by row: across the
  ''' first row, then down. The LabelsPrint lookup keeps the column-by-column index, (col - 1) *
  ''' nDown + row - 1, so a list entry refers to the same physical label in both methods; with nDown
  ''' 10, row 2 of column 3 reads entry 21. Counters, however, advance in row order here, so their
  ''' numbers run across the sheet.
  ''' </summary>
  Public Function SendObjectsToDeviceHor(ByVal g As Drawing.Graphics, _
                                      ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                      ByVal bIsPreview As Boolean, _
                                      ByVal nPageNum As Integer)

    If Me.ParentForm Is Nothing Then Exit Function

    Dim fLab As fLabel = CType(Me.ParentForm, fLabel)
    Dim myTemplate As FileClasses.Files.Templates = fLab.MyTemplate

    Dim intX As Integer
    Dim intY As Integer

    Dim bContinue As Boolean = True
    Dim bReset As Boolean = False
    Dim nPrintIndex As Integer = 1
    Dim nAcross As Integer
    Dim nDown As Integer
    Dim leftAdj As Single
    Dim topAdj As Single
    Dim labelHeight As Integer
    Dim labelWidth As Integer
    Dim labelPos As Rectangle

    Dim horLabelJoinMargin As Integer
    Dim verLabelJoinMargin As Integer

    Dim lblPrint As LabelsToPrint

    If nPageNum = 1 Then
      nCnt = 0
      bReset = True
    End If

    leftAdj = fLab.sLeftAdj
    topAdj = fLab.sTopAdj

    If fLab.nTemplateOrientation = 0 Then

      nAcross = myTemplate.NumLabelsAcross
      nDown = myTemplate.NumLabelsDown
      intX = (myTemplate.LeftMargin + leftAdj) * 100
      intY = (myTemplate.TopMargin + topAdj) * 100
      labelWidth = myTemplate.TempWidth * 100
      labelHeight = myTemplate.TempHeight * 100

      horLabelJoinMargin = myTemplate.HorLabelJoinMargin * 100
      verLabelJoinMargin = myTemplate.VerLabelJoinMargin * 100
    Else

      nAcross = myTemplate.NumLabelsDown
      nDown = myTemplate.NumLabelsAcross
      intX = (myTemplate.TopMargin + topAdj) * 100
      intY = (myTemplate.LeftMargin + leftAdj) * 100
      labelWidth = myTemplate.TempHeight * 100
      labelHeight = myTemplate.TempWidth * 100

      horLabelJoinMargin = myTemplate.VerLabelJoinMargin * 100
      verLabelJoinMargin = myTemplate.HorLabelJoinMargin * 100

    End If

    labelPos = PrinterBounds(e, intX, intY)

    intX = labelPos.Left

    For row As Integer = 1 To nDown

      If row = 1 Then
        labelPos.X = labelPos.Left
      Else
        ' Rows after the first move down by one label height plus the horizontal join margin, and
        ' X returns to the left start for each row.
        labelPos.Y = labelPos.Y + (labelHeight + horLabelJoinMargin)
      End If

      labelPos.X = intX

      For col As Integer = 1 To nAcross
        With Me.Label

          If bIsPreview Then
            lblPrint = New LabelsToPrint
            lblPrint.Print = True
          Else
            lblPrint = CType(fLab.LabelsPrint.Item((col - 1) * nDown + row - 1), LabelsToPrint)
          End If

          If lblPrint.Print Then

            If bIsPreview Then
              .ExportOptions = ExportFlags.mdHideBorder + ExportFlags.mdHideFillColor
            Else
              .ExportOptions = ExportFlags.mdHideBorder + ExportFlags.mdHideFillColor
            End If

            If bContinue Then
              If SetCounterText(nCnt, bReset) Then
                bReset = False
                nCnt += 1
                bContinue = True
              Else
                bContinue = False
              End If
            End If

            .ExportLeft = Me.HundredthInchToTwips(labelPos.X)
            .ExportTop = Me.HundredthInchToTwips(labelPos.Y)

            .Current = ObjHandle.mdBackground
            .ExportDC(g)

          End If

          ' Each label in a row moves right by one label width plus the vertical join margin.
          labelPos.X = labelPos.X + (labelWidth + verLabelJoinMargin)
          nPrintIndex += 1

        End With
      Next
    Next

    If bIsPreview Then bIsPreview = False

    If Not Labeler.Isregistered Then PrintWaterMark(g)

    If Not e.HasMorePages Then
      SetCounterText(0, True)
    End If

  End Function

  ''' <summary>
  ''' Tiles the demo text in light grey 20 point Arial. The loop bodies also add to their loop
  ''' variables, so x takes 0, 301 and 602 and y takes 0, 101 and so on up to 1010, giving three
  ''' columns of eleven rows in page units.
  ''' </summary>
  Private Sub PrintWaterMark(ByVal g As Drawing.Graphics)

    For x As Integer = 0 To 800
      For y As Integer = 0 To 1100
        g.DrawString("The Labeler Demo", New Font("Arial", 20), _
          New System.Drawing.SolidBrush(System.Drawing.Color.LightGray), CType(x, Single), CType(y, Single))
        y += 100
      Next
      x += 300
    Next

  End Sub

  ''' <summary>
  ''' There are 1440 twips to the inch, so each hundredth of an inch is 14.4 twips. Convert.ToInt32
  ''' rounds to the nearest even integer on a tie.
  ''' </summary>
  Private Function HundredthInchToTwips(ByVal n As Integer) As Integer
    Return Convert.ToInt32(n * 14.4)
  End Function

  ''' <summary>
  ''' Turns a position measured from the paper edge into one measured from the printable area by
  ''' subtracting the printer's hardware offsets. The returned rectangle has zero size; only X and Y
  ''' carry meaning.
  ''' </summary>
  Private Function PrinterBounds(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                  ByVal nLeft As Integer, _
                                  ByVal nTop As Integer) As Rectangle


    Dim offX As Integer, offY As Integer
    Dim dc As IntPtr
    Dim corner As Rectangle

    ' Obtain printer hardware page offsets
    dc = e.Graphics.GetHdc()
    offX = GetDeviceCaps(dc, 112)
    offY = GetDeviceCaps(dc, 113)
    e.Graphics.ReleaseHdc(dc)

    ' Convert the hardware offsets into 1/100th inch for to match the MetaDraw coordinates
    offX = CInt((offX * 100) / e.Graphics.DpiX)
    ' Example: an offset of 150 dots at 600 dpi is 25 hundredths of an inch.
    offY = CInt((offY * 100) / e.Graphics.DpiY)

    corner.X = nLeft
    corner.Y = nTop
    ' Offsetting by the negated offsets moves the corner up and left: nLeft 50 with offX 25
    ' becomes 25.
    corner.Offset(-offX, -offY)

    Return corner

  End Function

  ''' <summary>
  ''' Updates every object tagged Counter, walking from the last object back to the first. Text is
  ''' Start + Increment * nCnt; for example Start 1, Increment 5 and nCnt 3 give 16. Returns True if
  ''' at least one counter was updated. Returns False when there is no counter, or as soon as one
  ''' counter has run past its End. The number stands between the counter's Prefix and Suffix.
  ''' </summary>
  Private Function SetCounterText(ByVal nCnt As Integer, ByVal bReset As Boolean) As Boolean
    Dim bPrintCnt As Boolean = False

    With Me.Label
      'Loop through objects and print out the Counter object with the specified label
      'To reset the counters to the start value, pass bReset True.

      .Current = ObjHandle.mdTemplate
      ' Begins at the template object, jumps to the last object, then moves back one object at a
      ' time until Current falls below the first object handle. Example: Start 1, End 10,
      ' Increment 5 passes for nCnt 0 and 1 (values 1 and 6) and fails at nCnt 2, because 11 is
      ' past 10.
      .ObjMove(ObjMove.mdLast)       'Go to the last object in the template
      Do Until .Current < ObjHandle.mdFirst
        If .ObjTags("Counter") <> True Then
        Else              'It's a counter
          'Check the Start and End values before deciding whether to print this object
          If .ObjTags("End") < .ObjTags("Start") + (.ObjTags("Increment") * nCnt) Then
            ' Past its End the counter is blanked and the walk stops, so counters not yet visited
            ' keep their previous text.
            .Text = ""
            Return False
          End If
          ' The parameter nCnt hides the field of the same name, so the value passed in is used.
          ' nCnt 1 has its own branch but gives the same Start plus Increment as the general
          ' formula.
          If bReset Then
            .Text = .ObjTags("Prefix") & .ObjTags("Start") & .ObjTags("Suffix")
          Else
            If nCnt = 1 Then
              .Text = .ObjTags("Prefix") & (.ObjTags("Start") + .ObjTags("Increment")) & .ObjTags("Suffix")
            Else
              .Text = .ObjTags("Prefix") & (.ObjTags("Start") + (.ObjTags("Increment") * nCnt)) & .ObjTags("Suffix")
            End If
          End If

          bPrintCnt = True

        End If

        .ObjMove(ObjMove.mdPrevious)           ' Go to the previous object
      Loop

      Return bPrintCnt

    End With

  End Function

  ''' <summary>
  ''' A left click on empty space while in rotate mode returns to select mode. A right click
  ''' unselects the current object. Over an object it then selects the current object and opens
  ''' RightClickMenu; over empty space it disables Cut and Copy and opens RightClickMenuNO. The main
  ''' form is reached through the parent form's own parent.
  ''' </summary>
  Private Sub Label_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label.MouseUp

    With Me.Label
      If ((e.Button = MouseButtons.Left) And _
        (Me.Label.ObjectsHitTest(e.X, e.Y) = ObjHandle.mdNoObject) And _
        (Me.Label.EditMode = EditMode.mdRotate)) Then
        Me.Label.EditMode = EditMode.mdSelect

        '************************************************
        ' Make template object section with a right click
        ' if set to not look do anything by the system
        '************************************************
      ElseIf e.Button = MouseButtons.Right Then

        If CheckForCurrentObject() Then
          Me.Label.ObjSelected = False
        End If

        If Me.Label.ObjectsHitTest(e.X, e.Y) <> ObjHandle.mdNoObject Then

          Me.Label.ObjSelected = True

          Dim fMain As fMain = CType(Me.ParentForm.ParentForm, fMain)

          SetForRightClick()

          ' Tags are tested in order, so an object flagged as both counter and date shows only the
          ' counter properties item.
          If Me.Label.ObjTags("Counter") = True Then
            fMain.utmMain.Tools("CounterPropsRC").SharedProps.Visible = True
            fMain.utmMain.Tools("DatePropsRC").SharedProps.Visible = False
            fMain.utmMain.Tools("BarcodePropsRC").SharedProps.Visible = False
          ElseIf Me.Label.ObjTags("Date") = True Then
            fMain.utmMain.Tools("DatePropsRC").SharedProps.Visible = True
            fMain.utmMain.Tools("CounterPropsRC").SharedProps.Visible = False
            fMain.utmMain.Tools("BarcodePropsRC").SharedProps.Visible = False
          ElseIf Me.Label.ObjTags("Barcode") = True Then
            fMain.utmMain.Tools("BarcodePropsRC").SharedProps.Visible = True
            fMain.utmMain.Tools("DatePropsRC").SharedProps.Visible = False
            fMain.utmMain.Tools("CounterPropsRC").SharedProps.Visible = False
          Else
            fMain.utmMain.Tools("CounterPropsRC").SharedProps.Visible = False
            fMain.utmMain.Tools("DatePropsRC").SharedProps.Visible = False
            fMain.utmMain.Tools("BarcodePropsRC").SharedProps.Visible = False
          End If

          fMain.utmMain.ShowPopup("RightClickMenu")

        Else
          Dim fMDI As fMain = CType(Me.ParentForm.ParentForm, fMain)
          fMDI.utmMain.Tools("Cut").SharedProps.Enabled = False
          fMDI.utmMain.Tools("Copy").SharedProps.Enabled = False
          fMDI.utmMain.ShowPopup("RightClickMenuNO")
        End If
      End If
    End With

  End Sub

  ''' <summary>
  ''' Returns how far the current object must move vertically for its centre to reach the centre of
  ''' the control's client area, in logical units. With no current object the function ends without
  ''' a Return and gives 0. Example: a client centre at logical 500 and an object with top 100 and
  ''' bottom 300 give 500 - 200 = 300.
  ''' </summary>
  Private Function LabelVerticalCentre() As Single

    If CheckForCurrentObject() Then

      Dim offsetY As Integer
      Dim centreY As Integer

      With Me.Label
        centreY = .ClientToLogicY(.ClientHeight(ClientFlags.mdClientThisControl) / 2)
        offsetY = centreY - ((.ObjTop + .ObjBottom) / 2)
      End With

      Return offsetY

    End If

  End Function

  ''' <summary>
  ''' Horizontal counterpart of LabelVerticalCentre, using the object's left and right edges and the
  ''' client width.
  ''' </summary>
  Private Function LabelHorizontalCentre() As Single

    If CheckForCurrentObject() Then

      Dim offsetX As Integer
      Dim centreX As Integer

      With Me.Label
        centreX = .ClientToLogicX(.ClientWidth(ClientFlags.mdClientThisControl) / 2)
        offsetX = centreX - ((.ObjLeft + .ObjRight) / 2)
      End With

      Return offsetX

    End If

  End Function

  ''' <summary>
  ''' Moves the current object, usually the one just pasted, 10 logical units right and 10 down.
  ''' </summary>
  Private Sub MoveCopiedObject()

    Dim newRect As New Rectangle()

    With Me.Label

      newRect = .ObjGetBounds(CoordType.mdLogical)
      newRect.X += 10
      newRect.Y += 10
      .ObjSetBounds(newRect, CoordType.mdLogical)

    End With

  End Sub

#End Region

#Region " Change Event Handling "

  ''' <summary>
  ''' Reacts to every change the control reports. Moves, resizes, locks and shape changes mark the
  ''' label dirty and enable Undo. A new text object sets bIsNewText until its edit finishes, and a
  ''' finished edit refreshes the toolbars and returns to select mode. A selection change updates
  ''' the toolbars and groups a multi-object selection under a new GroupCount tag; when nothing is
  ''' current any more, those tagged groups are ungrouped. Does nothing when the control has no
  ''' parent form.
  ''' </summary>
  Private Sub Label_Change(ByVal sender As Object, ByVal e As BTIS.MetaDraw.ChangeEventArgs) Handles Label.Change

    If Me.ParentForm Is Nothing Then Exit Sub

    Dim fMDI As fMain = Labeler.MainForm

    If e.Type = ChangeType.mdChangeObjPosition Or _
       e.Type = ChangeType.mdChangeObjLocked Or _
       e.Type = ChangeType.mdChangeObjSize Or _
       e.Type = ChangeType.mdChangeObjSizePoints Or _
       e.Type = ChangeType.mdChangeObjOutline Or _
       e.Type = ChangeType.mdChangeObjShapeModified Then

      'Label is dirty
      Me.bIsDirty = True
      Try
        fMDI.SetButtonState(True, "Undo")
      Catch ex As Exception
        MessageBox.Show("Error occured performing the requested action: " + ex.Message)
      End Try

    End If

    If e.Type = ChangeType.mdChangeObjNew Then
      If Me.Label.ObjType = ObjectTypes.mdText Then
        'Afterwards set bIsNewText to false if ENTER is pressed
        Me.bIsNewText = True
      End If
    End If

    If e.Type = ChangeType.mdChangeFinishedEdit Then
      Me.bIsNewText = False
      If Me.Label.ObjType = ObjectTypes.mdText Then
        Try
          fMDI.SetTextTools(True)
          Call SetTextToolProps()
          Me.bIsNewText = False
        Catch ex As Exception
          MessageBox.Show("Error occured performing the requested action: " + ex.Message)
        End Try
      End If
      Try
        fMDI.SetButtonState(True, "Select")
        Call SetToolProps()
      Catch ex As Exception
        MessageBox.Show("Error occured performing the requested action: " + ex.Message)
      End Try
      Call SetEditTool()
    End If

    If e.Type = ChangeType.mdChangeObjSelected Then

      If Me.CheckForCurrentObject() Then

        If Me.Label.ObjType = ObjectTypes.mdText Then
          Try
            fMDI.SetTextTools(True)
            Call SetTextToolProps()
          Catch ex As Exception
            MessageBox.Show("Error occured performing the requested action: " + ex.Message)
          End Try
        Else
          Try
            fMDI.SetTextTools(False)
          Catch ex As Exception
            MessageBox.Show("Error occured performing the requested action: " + ex.Message)
          End Try
        End If
        fMDI.SetButtonState(True, "Select")
        Call SetToolProps()

        If Me.Label.ObjCount(ObjHandle.mdSelection) > 1 Then
          With Me.Label
            .Current = ObjHandle.mdSelection
            ' A selection of several objects becomes one group tagged with the next group number.
            ' UngroupGroups later breaks up only groups that carry such a tag.
            .Action(Actions.mdGroup)
            .ObjTags("GroupCount") = "Group" + Me.groupCounter.ToString()
            Me.groupCounter += 1
          End With
        End If

        ' In rotate mode the object is unselected and selected again once. The flag stops a nested
        ' repeat while those two assignments run.
        If Me.Label.EditMode = EditMode.mdRotate Then
          With Me.Label
            If Not bIsReselecting Then
              bIsReselecting = True
              .ObjSelected = False
              .ObjSelected = True
              bIsReselecting = False
            End If
          End With
        End If

      Else

        Try
          fMDI.SetButtonState(False, "Select")
          fMDI.SetTextTools(False)
        Catch ex As Exception
          MessageBox.Show("Error occured performing the requested action: " + ex.Message)
        End Try
        ' With nothing current, groups made from earlier multi-object selections are dissolved.
        Call UngroupGroups()

      End If
    End If

    ' Shape changes to a text object, such as a resize, refresh the text toolbar.
    If e.Type = ChangeType.mdChangeObjShapeModified Then
      If Me.Label.Current <> ObjHandle.mdNone Then
        If Me.Label.ObjType = ObjectTypes.mdText Then
          Try
            Call SetTextToolProps()
          Catch ex As Exception
            MessageBox.Show("Error occured performing the requested action: " + ex.Message)
          End Try
        End If
      End If
    End If

  End Sub

  Private Function StripControlChars(text As String) As String
    Return text.Replace(ChrW(17), String.Empty)
  End Function

  ''' <summary>
  ''' Opens the parent group of the current position and walks its members, unselecting each and
  ''' using mdUnnest at an end marker. After each step it returns to the stored handle and continues
  ''' with mdClosed. A member with a non-empty GroupCount tag has the tag cleared and is ungrouped,
  ''' so groups without that tag stay intact.
  ''' </summary>
  Private Sub UngroupGroups()

    With Me.Label
      Dim objCur As ObjHandle

      .ObjMove(ObjMove.mdParent)            '  Up to the parent group.

      objCur = .Current                     '  Store parent object handle.
      .ObjOpened = True                     '  Open group.


      ' The .Current property has reset to original parent handle and the object's opened
      ' status is True, so change current to first object in group and move up or down.
      ' The first .ObjMove call below moves from nothing-current to first object and also
      ' updates the status of the object.
      .ObjMove(ObjMove.mdNext)
      Do While .Current >= ObjHandle.mdFirst
        objCur = .Current
        If .ObjType = ObjectTypes.mdEnd Then
          .ObjMove(ObjMove.mdUnnest)
        Else
          .ObjSelected = False
          .ObjMove(ObjMove.mdNext)
        End If

        ' Restore current to parent object and move back to next object in group.
        .Current = objCur
        .ObjMove(ObjMove.mdClosed)            '  Move back to next object in group

        If .Current >= ObjHandle.mdFirst Then
          If .ObjTags("GroupCount") <> "" Then
            .ObjTags("GroupCount") = ""
            .Action(Actions.mdUngroup)
          End If
          objCur = .Current
          .ObjMove(ObjMove.mdNext)

          ' Object was grouped so exit the Do While and obtain next parent group object
        End If
      Loop
    End With

  End Sub


  ''' <summary>
  ''' Copies the current text object's font name, size, style and alignment into the main toolbar,
  ''' and its text colour into the FontColour picker. Font size is rounded for display with banker's
  ''' rounding, so 10.5 shows as 10 and 11.5 as 12. Alignment buttons are only checked here, never
  ''' unchecked.
  ''' </summary>
  Private Sub SetTextToolProps()

    If Not CheckForCurrentObject() Then Exit Sub

    Dim tb As Infragistics.Win.UltraWinToolbars.StateButtonTool
    Dim cw As Infragistics.Win.UltraWinToolbars.PopupColorPickerTool
    Dim fMain As fMain = Labeler.MainForm

    With Me.Label


      fMain.cboFontName.Text = .FontName
      fMain.cboFontSize.Text = CStr(Math.Round(.FontSize))

      If .FontBold Then
        tb = fMain.utmMain.Tools("Bold")
        tb.Checked = True
      Else
        tb = fMain.utmMain.Tools("Bold")
        tb.Checked = False
      End If
      If .FontItalic Then
        tb = fMain.utmMain.Tools("Italic")
        tb.Checked = True
      Else
        tb = fMain.utmMain.Tools("Italic")
        tb.Checked = False
      End If
      If .FontUnderline Then
        tb = fMain.utmMain.Tools("Underline")
        tb.Checked = True
      Else
        tb = fMain.utmMain.Tools("Underline")
        tb.Checked = False
      End If
      If .TextHAlign = TextHAlign.mdAlignLeft Then
        tb = fMain.utmMain.Tools("AlignLeft")
        tb.Checked = True
      End If
      If .TextHAlign = TextHAlign.mdAlignCentre Then
        tb = fMain.utmMain.Tools("AlignCentre")
        tb.Checked = True
      End If
      If .TextHAlign = TextHAlign.mdAlignRight Then
        tb = fMain.utmMain.Tools("AlignRight")
        tb.Checked = True
      End If
      If .TextVAlign = TextVAlign.mdAlignTop Then
        tb = fMain.utmMain.Tools("AlignTop")
        tb.Checked = True
      End If
      If .TextVAlign = TextVAlign.mdAlignCentre Then
        tb = fMain.utmMain.Tools("AlignMiddle")
        tb.Checked = True
      End If
      If .TextVAlign = TextVAlign.mdAlignBottom Then
        tb = fMain.utmMain.Tools("AlignBottom")
        tb.Checked = True
      End If
      cw = fMain.utmMain.Tools("FontColour")
      cw.SelectedColor = .TextColor

    End With

  End Sub

  ''' <summary>
  ''' Shows the current object's fill and line colours in the toolbar pickers. ProcessToolClick is
  ''' off while the pickers are set, so the main form can tell these updates from user choices.
  ''' </summary>
  Private Sub SetToolProps()

    If Not CheckForCurrentObject() Then Exit Sub

    Dim cw As Infragistics.Win.UltraWinToolbars.PopupColorPickerTool
    Dim fMDI As fMain = Labeler.MainForm

    fMDI.ProcessToolClick = False

    cw = fMDI.utmMain.Tools("FillColour")
    cw.SelectedColor = Me.Label.FillColor

    cw = fMDI.utmMain.Tools("LineColour")
    cw.SelectedColor = Me.Label.LineColor

    fMDI.ProcessToolClick = True

  End Sub

  ''' <summary>
  ''' Returns the control to select mode, checks the Select button and keeps the current object
  ''' selected. It runs after each insert and each finished edit, so the next click selects instead
  ''' of drawing.
  ''' </summary>
  Private Sub SetEditTool()

    If Me.ParentForm Is Nothing Then Exit Sub

    Dim fMDI As fMain = Labeler.MainForm

    With Me.Label
      .EditMode = EditMode.mdSelect

      Dim tb As Infragistics.Win.UltraWinToolbars.StateButtonTool

      tb = fMDI.utmMain.Tools("Select")
      tb.Checked = True

      Try
        If Me.CheckForCurrentObject() Then
          .ObjSelected = True
        End If
      Catch ex As Exception
        MessageBox.Show("Error occured performing the requested action: " + ex.Message)
      End Try

    End With

  End Sub

  ''' <summary>
  ''' Handles keys while an object is current. Ctrl+V on a text object appends clipboard text, and a
  ''' Nothing result from GetClipboardText appends nothing. Arrow keys move a closed object, text
  ''' included, by 2 client-area units; an open object, or one of type nothing, is not moved.
  ''' </summary>
  Private Sub Label_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Label.KeyDown

    If Not CheckForCurrentObject() Then Exit Sub

    Dim bounds As New Rectangle

    With Me.Label
      If .ObjType = ObjectTypes.mdText AndAlso _
         e.KeyCode = Keys.V AndAlso _
         e.Control Then
        .Text = .Text + Me.GetClipboardText()
        Me.bPastedText = True
      Else
        If .ObjType = ObjectTypes.mdNothing Then
          Exit Sub
        Else

          If .ObjOpened = True Then
            Exit Sub
          Else
            bounds = .ObjGetBounds(CoordType.mdClientArea)

            If e.KeyCode = Keys.Right Then
              bounds.X += 2
              .ObjSetBounds(bounds, CoordType.mdClientArea)

            ElseIf e.KeyCode = Keys.Left Then

              bounds.X -= 2
              .ObjSetBounds(bounds, CoordType.mdClientArea)

            ElseIf e.KeyCode = Keys.Up Then

              bounds.Y -= 2
              .ObjSetBounds(bounds, CoordType.mdClientArea)

            ElseIf e.KeyCode = Keys.Down Then

              bounds.Y += 2
              .ObjSetBounds(bounds, CoordType.mdClientArea)

            End If

          End If
        End If
      End If

    End With

  End Sub

  ''' <summary>
  ''' Returns the clipboard text, or Nothing when the clipboard cannot be read or holds no text. In
  ''' the last case the function ends without a Return, which gives Nothing.
  ''' </summary>
  Public Function GetClipboardText() As String

    Dim iData As IDataObject
    Try
      iData = Clipboard.GetDataObject()
    Catch vEx As Exception
      ' Mono throws while it reads a picture that another program holds on the clipboard.
      Return Nothing
    End Try
    If iData Is Nothing Then Return Nothing

    With iData
      If .GetDataPresent(DataFormats.Text) Then
        Return CType(.GetData(DataFormats.Text), String)
      End If
    End With

  End Function

#End Region

#Region " Input Method Editor Functions "

  ''' <summary>
  ''' A left press on empty space closes open text objects before the control handles the click.
  ''' </summary>
  Private Sub Label_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label.MouseDown
    With Me.Label
      If (e.Button = MouseButtons.Left) AndAlso _
         (.ObjectsHitTest(e.X, e.Y) = ObjHandle.mdNoObject) Then
        Call Me.CheckForOpenObjects(False)
      End If
    End With
  End Sub

  ''' <summary>
  ''' Walks from the last object back to the first and closes each open text object. While
  ''' bIsNewText is set it stops at the first text object it meets and closes nothing, so text still
  ''' being typed stays open.
  ''' </summary>
  Private Sub CheckForOpenObjects(ByVal bIsMultiKeyEnter As Boolean)

    With Me.Label
      .Current = ObjHandle.mdBackground
      .ObjMove(ObjMove.mdLast)

      Do Until .Current < ObjHandle.mdFirst
        If .ObjType = ObjectTypes.mdText Then
          If Me.bIsNewText Then
            Exit Sub
          Else
            If .ObjOpened Then
              .ObjOpened = False
            End If
          End If
        End If
        .ObjMove(ObjMove.mdPrevious)
      Loop

    End With

  End Sub

#End Region

#Region " RightClick Menu Onclick "

  ''' <summary>
  ''' Sets the toolbars for a right-clicked object: text tools are enabled and filled in for text
  ''' and disabled otherwise, then the Select state and colour pickers are updated. Needs a parent
  ''' form.
  ''' </summary>
  Private Sub SetForRightClick()

    If Me.ParentForm Is Nothing Then Exit Sub

    Dim fMDI As fMain = Labeler.MainForm
    If Me.Label.ObjType = ObjectTypes.mdText Then
      Try
        fMDI.SetTextTools(True)
        Call SetTextToolProps()
      Catch ex As Exception
        MessageBox.Show("Error occured performing the requested action: " + ex.Message)
      End Try
    Else
      Try
        fMDI.SetTextTools(False)
      Catch ex As Exception
        MessageBox.Show("Error occured performing the requested action: " + ex.Message)
      End Try
    End If
    fMDI.SetButtonState(True, "Select")
    Call SetToolProps()

  End Sub


#End Region

End Class
