Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

''' <summary>
''' Defines the constants for the system colors
''' </summary>
''' <remarks>
''' The system colors can be used with the Color property.
'''
''' In the Windows 95 operating system, the 3-D and Button system colors are intended to be the same.
'''
''' Note: The system colors are subject to change and are taken from the Control Panel settings.
''' </remarks>
Friend Module SystemColorConstants
    ''' <summary> Scroll bar color </summary>
    Public Const vbScrollBars As Integer = &H80000000

    ''' <summary> Desktop color </summary>
    Public Const vbDesktop As Integer = &H80000001

    ''' <summary> Color of the title bar for the active window </summary>
    Public Const vbActiveTitleBar As Integer = &H80000002

    ''' <summary> Color of the title bar for the inactive window </summary>
    Public Const vbInactiveTitleBar As Integer = &H80000003

    ''' <summary> Menu background color </summary>
    Public Const vbMenuBar As Integer = &H80000004

    ''' <summary> Window background color </summary>
    Public Const vbWindowBackground As Integer = &H80000005

    ''' <summary> Window frame color </summary>
    Public Const vbWindowFrame As Integer = &H80000006

    ''' <summary> Color of text on menus </summary>
    Public Const vbMenuText As Integer = &H80000007

    ''' <summary> Color of text in windows </summary>
    Public Const vbWindowText As Integer = &H80000008

    ''' <summary> Color of text in caption, size box, and scroll bar arrow box </summary>
    Public Const vbActiveTitleBarText As Integer = &H80000009

    ''' <summary> Obsolete. Retained only to support migrated code. Use vbActiveTitleBarText instead </summary>
    Public Const vbTitleBarText As Integer = &H80000009

    ''' <summary> Border color of active window </summary>
    Public Const vbActiveBorder As Integer = &H8000000A

    ''' <summary> Border color of inactive window </summary>
    Public Const vbInactiveBorder As Integer = &H8000000B

    ''' <summary> Background color of multiple-document interface (MDI) applications </summary>
    Public Const vbApplicationWorkspace As Integer = &H8000000C

    ''' <summary> Background color of selected items </summary>
    Public Const vbHighlight As Integer = &H8000000D

    ''' <summary> Text color of selected items </summary>
    Public Const vbHighlightText As Integer = &H8000000E

    ''' <summary> Face shading on push buttons </summary>
    Public Const vbButtonFace As Integer = &H8000000F

    ''' <summary> 3-D Face shading (same as vbButtonFace) </summary>
    Public Const vb3DFace As Integer = &H8000000F

    ''' <summary> 3-D shadow color (same as vbButtonShadow) </summary>
    Public Const vb3DShadow As Integer = &H80000010

    ''' <summary> Edge shading on push buttons </summary>
    Public Const vbButtonShadow As Integer = &H80000010

    ''' <summary> Grayed (disabled) text </summary>
    Public Const vbGrayText As Integer = &H80000011

    ''' <summary> Text color on push buttons </summary>
    Public Const vbButtonText As Integer = &H80000012

    ''' <summary> Color of text in inactive captions </summary>
    Public Const vbInactiveCaptionText As Integer = &H80000013

    ''' <summary> Obsolete. Retained only to support migrated code. Use vbInactiveCaptionText instead </summary>
    Public Const vbInactiveTitleBarText As Integer = &H80000013


    ''' <summary> Highlight color for 3-D display elements </summary>
    Public Const vb3DHighlight As Integer = &H80000014

    ''' <summary> Darkest shadow color for 3-D display elements </summary>
    Public Const vb3DDKShadow As Integer = &H80000015

    ''' <summary> Second lightest of the 3-D colors after vb3DHighlight </summary>
    Public Const vb3DLight As Integer = &H80000016

    ''' <summary> Color of text in ToolTips </summary>
    Public Const vbInfoText As Integer = &H80000017

    ''' <summary> Background color of ToolTips </summary>
    Public Const vbInfoBackground As Integer = &H80000018

End Module
End Namespace
