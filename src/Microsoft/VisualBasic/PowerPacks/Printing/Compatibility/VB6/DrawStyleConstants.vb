Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
''' <summary>
''' Defines the constants for the DrawStyle property of the Printer object.
''' </summary>
Friend Module DrawStyleConstants
    ''' <summary> 
    ''' The line is a solid line (this is the default)
    ''' </summary>
    Public Const vbSolid As Short = 0
    
    ''' <summary> The line is a dashed line </summary>
    Public Const vbDash As Short = 1
    
    ''' <summary> The line is a dotted line </summary>
    Public Const vbDot As Short = 2
    
    ''' <summary> The line is a mixture of dashes and dots </summary>
    Public Const vbDashDot As Short = 3
    
    ''' <summary> The line is a mixture of dashes and double dots </summary>
    Public Const vbDashDotDot As Short = 4
End Module
End Namespace
