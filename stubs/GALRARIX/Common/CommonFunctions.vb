' Stand-in for the maker's library (GALRARIX.Common.CommonFunctions): shared helpers.
Namespace GALRARIX.Common
    Public Module CommonFunctions
        ''' <summary>A readable key name: "A", "5", "Space", "Left", "F5", "Ctrl+Z"; "" for None.</summary>
        Public Function KeyCodeToStr(ByVal TheKey As Keys) As String
            If TheKey = Keys.None Then Return ""
            Dim sPrefix As String = ""
            If (TheKey And Keys.Control) = Keys.Control Then sPrefix &= "Ctrl+"
            If (TheKey And Keys.Shift) = Keys.Shift Then sPrefix &= "Shift+"
            If (TheKey And Keys.Alt) = Keys.Alt Then sPrefix &= "Alt+"

            Dim eCode As Keys = TheKey And Keys.KeyCode
            Dim sName As String
            Select Case eCode
                Case Keys.D0 To Keys.D9
                    sName = CStr(eCode - Keys.D0)
                Case Keys.NumPad0 To Keys.NumPad9
                    sName = "NumPad " & CStr(eCode - Keys.NumPad0)
                Case Keys.Enter
                    sName = "Enter"
                Case Keys.PageUp
                    sName = "Page Up"
                Case Keys.PageDown
                    sName = "Page Down"
                Case Keys.Back
                    sName = "Backspace"
                Case Keys.Escape
                    sName = "Esc"
                Case Keys.CapsLock
                    sName = "Caps Lock"
                Case Keys.None
                    sName = ""
                Case Else
                    sName = eCode.ToString()
            End Select
            Return sPrefix & sName
        End Function
        ''' <summary>The largest size of ObjectSize's proportions that fits ContainerSize, and the
        ''' location that centres it there.</summary>
        Public Sub ZoomObjectInObject(ByVal ObjectSize As Size, ByVal ContainerSize As Size, ByRef BestSize As Size, ByRef BestLocation As Point)
            If ObjectSize.Width <= 0 OrElse ObjectSize.Height <= 0 OrElse _
                    ContainerSize.Width <= 0 OrElse ContainerSize.Height <= 0 Then
                BestSize = Size.Empty
                BestLocation = Point.Empty
                Exit Sub
            End If
            Dim dblScale As Double = Math.Min(ContainerSize.Width / ObjectSize.Width, ContainerSize.Height / ObjectSize.Height)
            BestSize = New Size(Math.Min(ContainerSize.Width, CInt(ObjectSize.Width * dblScale)), _
                                Math.Min(ContainerSize.Height, CInt(ObjectSize.Height * dblScale)))
            BestLocation = New Point((ContainerSize.Width - BestSize.Width) \ 2, (ContainerSize.Height - BestSize.Height) \ 2)
        End Sub
    End Module
End Namespace
