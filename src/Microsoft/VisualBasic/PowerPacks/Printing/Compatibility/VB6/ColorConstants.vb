Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
''' <summary>
''' Defines the constants for the Color property of the Printer object.
''' </summary>
''' <remarks>
''' If the DrawMode property is set to vbBlackness, vbWhiteness, vbInvert, vbMergePenNot, 
''' vbMaskPenNot, vbMaskNotPen, vbMergeNotPen, or vbNotXorPen, the Color property will have no 
''' effect.
''' </remarks>
Friend Module ColorConstants
    ''' <summary> The color is black </summary>
    Public Const vbBlack As Integer = &H0

    ''' <summary> The color is red </summary>
    Public Const vbRed As Integer = &HFF

    ''' <summary> The color is green </summary>
    Public Const vbGreen As Integer = &HFF00
    ''' <summary> The color is yellow </summary>
    Public Const vbYellow As Integer = &HFFFF

    ''' <summary> The color is blue </summary>
    Public Const vbBlue As Integer = &HFF0000

    ''' <summary> The color is magenta </summary>
    Public Const vbMagenta As Integer = &HFF00FF

    ''' <summary> The color is cyan </summary>
    Public Const vbCyan As Integer = &HFFFF00

    ''' <summary> The color is white </summary>
    Public Const vbWhite As Integer = &HFFFFFF

End Module
End Namespace
