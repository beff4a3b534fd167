// Stand-in for the commercial BTIS.MetaDraw vector drawing control: its enums, exception and
// change-event arguments, as the label designer's Template uses them.
using System;

namespace BTIS.MetaDraw
{
  public enum EditMode { mdSelect, mdRotate, mdRectangle, mdRoundedRectangle, mdEllipse, mdPie, mdLine, mdPolygon, mdText }
  // Real objects get handles from mdFirst up; the special handles lie below it.
  public enum ObjHandle { mdNoObject = -5, mdParent, mdSelection, mdBackground, mdTemplate, mdNone, mdFirst }
  public enum ObjMove { mdNext, mdPrevious, mdNextBack, mdLast, mdParent, mdUnnest, mdClosed }
  public enum ObjectTypes { mdNothing, mdRectangle, mdRoundedRectangle, mdEllipse, mdPie, mdLine, mdPolygon, mdText, mdPicture, mdGroup, mdEnd }
  public enum BackStyle { mdNoBack, mdOpaque }
  public enum FillStyle { mdFilled, mdTransparent, mdHorizontalLine, mdVerticalLine, mdUpwardDiagonal, mdDownwardDiagonal, mdCross, mdDiagonalCross }
  public enum LineStyle { mdSolidLine, mdNoLine }
  public enum TextStyle { mdGeneral, mdMultiLine, mdBoxedText, mdBoundedText }
  public enum TextHAlign { mdAlignLeft, mdAlignCentre, mdAlignRight }
  public enum TextVAlign { mdAlignTop, mdAlignCentre, mdAlignBottom }
  public enum ScaleUnits { mdTwips = 1, mdInches = 5 }
  public enum CoordType { mdLogical, mdClientArea }
  [Flags] public enum SetParamsFlags { mdSetX = 1 }
  public enum ClipboardFormat { mdFormatObjects }
  public enum PictureSource { mdGraphic }
  public enum PictureType { mdAutoDetect, mdFromControl }
  public enum Actions { mdGroup, mdUngroup, mdToFront, mdToBack, mdUp, mdDown, mdFlipHor, mdFlipVer, mdRotateLeft, mdRotateRight }
  [Flags] public enum MoveFlags { mdDontMoveClosedParentChildObjects = 1, mdDontMoveOpenedParentChildObjects = 2 }
  public enum GridView { mdShowNothing, mdShowLines }
  [Flags] public enum ExportFlags { mdHideBorder = 1, mdHideFillColor = 2 }
  public enum ClientFlags { mdClientThisControl }
  public enum ObjStatus { mdNoStatus, mdLocked }
  public enum ChangeType { mdChangeObjNew, mdChangeObjSelected, mdChangeObjPosition, mdChangeObjSize, mdChangeObjSizePoints, mdChangeObjLocked, mdChangeObjOutline, mdChangeObjShapeModified, mdChangeFinishedEdit }
  public enum BackPictureAlignments { mdImageMiddleCenter }

  public class CMetaDrawException : Exception
  {
    public CMetaDrawException(string message, Exception inner = null) : base(message, inner) { }
  }

  public class ChangeEventArgs : EventArgs
  {
    public ChangeEventArgs(ChangeType type) { Type = type; }
    public ChangeType Type { get; }
  }
}
