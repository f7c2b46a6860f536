Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
''' <summary>
''' Defines the constants for the FillStyle property of the Printer object.
''' </summary>
Friend Module FillStyleConstants
    ''' <summary> 
    ''' Solid fill
    ''' </summary>
    Public Const vbFSSolid As Short = 0

    ''' <summary> 
    ''' Transparent (this is the default) 
    ''' </summary>
    Public Const vbFSTransparent As Short = 1

    ''' <summary>
    ''' Values 2 through 7 select hatch patterns. Only 0 fills solidly, and 1 leaves the interior
    ''' unpainted.
    ''' </summary>
    Public Const vbHorizontalLine As Short = 2      'Horizontal line
    
    Public Const vbVerticalLine As Short = 3        'Vertical line
    
    Public Const vbUpwardDiagonal As Short = 4      'Upward diagonal
    
    Public Const vbDownwardDiagonal As Short = 5    'Downward diagonal
    
    Public Const vbCross As Short = 6               'Cross
    
    Public Const vbDiagonalCross As Short = 7       'Diagonal cross
End Module
End Namespace
