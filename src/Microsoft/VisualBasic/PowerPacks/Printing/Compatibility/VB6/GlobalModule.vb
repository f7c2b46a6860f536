Option Strict On
Option Explicit On

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Friend Module GlobalModule

    ' Represents a collection of available printers
    Private g_printerCollection As PrinterCollection

    Private g_resourceManager As System.Resources.ResourceManager

    ''' <summary>
    ''' Created on first access and reused by every later call.
    ''' </summary>
    Public ReadOnly Property Printers() As PrinterCollection
        Get
            If g_printerCollection Is Nothing Then
                g_printerCollection = New PrinterCollection()
            End If
            Return g_printerCollection
        End Get
    End Property

    Friend ReadOnly Property SR() As System.Resources.ResourceManager
        Get
            If g_resourceManager Is Nothing Then
                g_resourceManager = New System.Resources.ResourceManager("Microsoft.VisualBasic.PowerPacks", GetType(Printer).Assembly)
            End If
            Return g_resourceManager
        End Get
    End Property

#Region " Default Values "

    ''' <summary>
    ''' These values mark an argument that was not supplied. ScaleX and ScaleY take a toScale of -1
    ''' as the current ScaleMode.
    ''' </summary>
    Friend Const DefaultIntegerValue As Integer = -1
    Friend Const DefaultShortValue As Short = -1
    Friend Const DefaultSingleValue As Single = Single.NaN

#End Region


#Region " Error Handling "

    ' These error codes are equivalent to the VB6 codes, so that we can process
    '  those that are simply propagations of underlying system errors.

    Friend Enum ErrorCode
        InvalidProcedureCall = 5

        ''' <summary>
        ''' ScaleX and ScaleY raise the literal 5, which is the same code as InvalidProcedureCall.
        ''' </summary>
        Overflow = 6
        ObjectVariableNotSet = 91
        InvalidPropertyValue = 380
        PropertyCannotBeSetWithinPage = 396     ' The named property can only be set outside of a page.
        DoesNotSupportThisPropertyOrMethod = 438 ' The printer does not support the desired property or method call.
        NamedArgumentNotFound = 448     ' A method was called with a named argument that does not exist.
        PrinterError = 482              ' A Win32 method or structure returned a failure message.
    End Enum


#End Region

End Module
End Namespace
