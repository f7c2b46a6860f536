' Stand-in for the PowerPacks' VB6 printing types, named by the program's VB6 printing files; no
' job uses them, so they hold nothing.
Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
    Public Class Printer
    End Class
    Public Class PrinterCollection
    End Class
End Namespace
