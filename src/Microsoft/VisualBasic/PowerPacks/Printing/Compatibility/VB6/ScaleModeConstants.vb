Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
''' <summary> 
''' Defines the constants for the ScaleMode property of the Printer object, indicating the type of 
''' unit of measurement.
''' </summary>
Friend Module ScaleModeConstants
    ''' <summary> Pseudo-unit defined by a form's ScaleLeft, ScaleTop, ScaleWidth, and ScaleHeight properties </summary>
    Public Const vbUser As Short = 0

    ''' <summary> Twip (1440 twips per logical inch; 567 twips per logical centimeter) </summary>
    Public Const vbTwips As Short = 1

    ''' <summary> Point (72 points per logical inch) </summary>
    Public Const vbPoints As Short = 2

    ''' <summary> Pixel </summary>
    Public Const vbPixels As Short = 3

    ''' <summary> Horizontal = 120 twips per unit; Vertical = 240 twips per unit </summary>
    Public Const vbCharacters As Short = 4

    ''' <summary> Inch (1 unit = 1 inch) </summary>
    Public Const vbInches As Short = 5

    ''' <summary> Millimeter (1 unit = 1 millimeter) </summary>
    Public Const vbMillimeters As Short = 6

    ''' <summary> Centimeter (1 unit = 1 centimeter) </summary>
    Public Const vbCentimeters As Short = 7

    ''' <summary> Himetric Units (2540 himetric units per logical inch; 1000 himetric units per logical centimeter) </summary>
    Public Const vbHimetric As Short = 8

End Module
End Namespace
