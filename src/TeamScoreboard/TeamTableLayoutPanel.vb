Imports System.Windows.Forms

Namespace TeamScoreboard
''' <summary>
''' Double buffered version of the TableLayoutPanel
''' </summary>
Public Class TeamTableLayoutPanel
    Inherits TableLayoutPanel

    Public Sub New()
        MyBase.New()
        ' Painting to an off-screen buffer first stops flicker when the team cells redraw.
        Me.DoubleBuffered = True
    End Sub

End Class
End Namespace
