' Stand-in for the maker's library (GALRARIX.Common.CommonFunctions): shared helpers.
Namespace GALRARIX.Common
    Public Module CommonFunctions
        ''' <summary>A readable key name: "A", "5", "Space", "Left", "F5", "Ctrl+Z"; "" for None.</summary>
        Public Function KeyCodeToStr(ByVal TheKey As Keys) As String
            Return ""
        End Function
        ''' <summary>The largest size of ObjectSize's proportions that fits ContainerSize, and the
        ''' location that centres it there.</summary>
        Public Sub ZoomObjectInObject(ByVal ObjectSize As Size, ByVal ContainerSize As Size, ByRef BestSize As Size, ByRef BestLocation As Point)
        End Sub
    End Module
End Namespace
