' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.
Namespace Microsoft.VisualBasic.PowerPacks.Printing
    Public Class PrintForm
        Inherits System.ComponentModel.Component
        Public Enum PrintOption
            ClientAreaOnly
        End Enum
        Public Property PrinterSettings() As System.Drawing.Printing.PrinterSettings
        Public Sub Print(ByVal TheForm As Form, ByVal PrintOption As PrintOption)
        End Sub
    End Class
End Namespace
