' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.
Namespace Microsoft.VisualBasic.PowerPacks.Printing
    ''' <summary>
    ''' Prints a picture of a form on the printer of PrinterSettings, as one page scaled to fit the
    ''' page's margins.
    ''' </summary>
    Public Class PrintForm
        Inherits System.ComponentModel.Component
        Public Enum PrintOption
            ClientAreaOnly
        End Enum
        Public Property PrinterSettings() As New System.Drawing.Printing.PrinterSettings

        ''' <summary>
        ''' Draws the form's client area into a bitmap and prints it, keeping its proportions; the
        ''' page is landscape when PrinterSettings.DefaultPageSettings.Landscape says so.
        ''' </summary>
        Public Sub Print(ByVal TheForm As Form, ByVal PrintOption As PrintOption)
            Dim ptClient As Point = TheForm.PointToScreen(Point.Empty)
            ptClient.Offset(-TheForm.Left, -TheForm.Top)
            Dim oImage As Bitmap
            Using oWindow As New Bitmap(TheForm.Width, TheForm.Height)
                TheForm.DrawToBitmap(oWindow, New Rectangle(Point.Empty, TheForm.Size))
                DrawChildren(TheForm, TheForm, ptClient, oWindow)
                oImage = oWindow.Clone(New Rectangle(ptClient, TheForm.ClientSize), oWindow.PixelFormat)
            End Using
            Using oDocument As New System.Drawing.Printing.PrintDocument()
                oDocument.PrinterSettings = Me.PrinterSettings
                oDocument.DefaultPageSettings = Me.PrinterSettings.DefaultPageSettings
                oDocument.DocumentName = TheForm.Text
                AddHandler oDocument.PrintPage,
                    Sub(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
                        Dim rectMargins As Rectangle = e.MarginBounds
                        Dim sScale As Single = Math.Min(CSng(rectMargins.Width / oImage.Width), CSng(rectMargins.Height / oImage.Height))
                        e.Graphics.DrawImage(oImage, rectMargins.X, rectMargins.Y, oImage.Width * sScale, oImage.Height * sScale)
                    End Sub
                oDocument.Print()
            End Using
            oImage.Dispose()
        End Sub

        ''' <summary>
        ''' Draws the visible controls inside oParent, back to front and each one's own controls
        ''' over it, at their places in the window picture: a form's DrawToBitmap leaves them out on
        ''' some runtimes.
        ''' </summary>
        Private Shared Sub DrawChildren(ByVal TheForm As Form, ByVal oParent As Control, ByVal ptClient As Point, ByVal oWindow As Bitmap)
            For i As Integer = oParent.Controls.Count - 1 To 0 Step -1
                Dim oChild As Control = oParent.Controls(i)
                If oChild.Visible Then
                    Dim rectChild As Rectangle = TheForm.RectangleToClient(oParent.RectangleToScreen(oChild.Bounds))
                    rectChild.Offset(ptClient)
                    oChild.DrawToBitmap(oWindow, rectChild)
                    DrawChildren(TheForm, oChild, ptClient, oWindow)
                End If
            Next
        End Sub
    End Class
End Namespace
