' Shared enumerations for the label designer and the barcode property page: canvas action kinds,
' orientation, linked-value modes, print ordering and ranges, justification, rotation, shapes,
' ruler and measurement units, and metafile drawing targets. LayeredAtomView is a small node type
' that chains AtomView instances together.
Imports Welbetor.BarcodeLabel
Imports Welbetor.Windows.Forms
Imports Microsoft.VisualBasic.FileIO

Public Enum actionTypes
    canvasAddAtomView
    canvasChangeAtomViewState
    canvasRemoveAtomView
End Enum

''' <summary>
''' Holds one AtomView and a reference to the following node, so instances can be chained into a
''' singly linked list.
''' </summary>
Public Class LayeredAtomView
    Public component As AtomView
    Public nextComponent As LayeredAtomView
End Class

Public Enum asrOrientationConstants
    asrHorizontal
    asrVertical
End Enum

''' <summary>
''' Numeric values are not in declaration order (formula is 1), so code should compare by name or
''' value, never by position.
''' </summary>
Public Enum linkedValueTypes
    standard = 0
    linked = 2
    incremented = 3
    formula = 1
End Enum

Public Enum printOrderingTypes
    horizontal
    vertical
End Enum

Public Enum printRangeTypes
    all
    current
    range
End Enum

Public Enum TextJustificationTypes
    Left
    Center
    Right
End Enum

''' <summary>
''' Each value equals its angle in degrees, so converting to Integer yields 0, 90, 180 or 270
''' directly.
''' </summary>
Public Enum RotationAngles
    _0 = 0
    _90 = 90
    _180 = 180
    _270 = 270
End Enum

Public Enum EnumShapes
    Rectangle = 0
    Ellipse = 1
End Enum

Public Enum RulerModeConst
    Millimeters = 0
    Inch = 1
End Enum

''' <summary>
''' Same members and values as Welbetor.Windows.Forms.supportedUnits; keep both in step.
''' </summary>
Public Enum supportedUnits
    cm = 0
    inch = 1
    display = 2
End Enum

Namespace Global.Welbetor.Windows.Forms
Public Enum supportedUnits
    cm = 0
    inch = 1
    display = 2
End Enum
End Namespace

''' <summary>
''' Where AtomBarcode.drawSymbology draws: into a metafile, or straight onto a Graphics.
''' </summary>
Public Enum eMetafileDraw
    toMetafile
    toGraphics
End Enum
